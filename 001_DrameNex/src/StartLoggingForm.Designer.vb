<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StartLoggingForm
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PresetCheckBox = New System.Windows.Forms.CheckBox()
        Me.PresetDayLabel = New System.Windows.Forms.Label()
        Me.PresetDayNUD = New System.Windows.Forms.NumericUpDown()
        Me.PresetHourLabel = New System.Windows.Forms.Label()
        Me.PresetHourNUD = New System.Windows.Forms.NumericUpDown()
        Me.SendSettingsCheckBox = New System.Windows.Forms.CheckBox()
        Me.ModemCommsCheckBox = New System.Windows.Forms.CheckBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        CType(Me.PresetDayNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PresetHourNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PresetCheckBox
        '
        Me.PresetCheckBox.AutoSize = True
        Me.PresetCheckBox.Location = New System.Drawing.Point(12, 12)
        Me.PresetCheckBox.Name = "PresetCheckBox"
        Me.PresetCheckBox.TabIndex = 0
        Me.PresetCheckBox.Text = "Start recording at a preset time"
        '
        'PresetDayLabel
        '
        Me.PresetDayLabel.AutoSize = True
        Me.PresetDayLabel.Location = New System.Drawing.Point(30, 40)
        Me.PresetDayLabel.Name = "PresetDayLabel"
        Me.PresetDayLabel.Text = "Day of month:"
        '
        'PresetDayNUD
        '
        Me.PresetDayNUD.Location = New System.Drawing.Point(130, 38)
        Me.PresetDayNUD.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.PresetDayNUD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PresetDayNUD.Name = "PresetDayNUD"
        Me.PresetDayNUD.Size = New System.Drawing.Size(50, 20)
        Me.PresetDayNUD.TabIndex = 1
        Me.PresetDayNUD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'PresetHourLabel
        '
        Me.PresetHourLabel.AutoSize = True
        Me.PresetHourLabel.Location = New System.Drawing.Point(30, 66)
        Me.PresetHourLabel.Name = "PresetHourLabel"
        Me.PresetHourLabel.Text = "Hour (0-23):"
        '
        'PresetHourNUD
        '
        Me.PresetHourNUD.Location = New System.Drawing.Point(130, 64)
        Me.PresetHourNUD.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.PresetHourNUD.Name = "PresetHourNUD"
        Me.PresetHourNUD.Size = New System.Drawing.Size(50, 20)
        Me.PresetHourNUD.TabIndex = 2
        '
        'SendSettingsCheckBox
        '
        Me.SendSettingsCheckBox.AutoSize = True
        Me.SendSettingsCheckBox.Location = New System.Drawing.Point(12, 96)
        Me.SendSettingsCheckBox.Name = "SendSettingsCheckBox"
        Me.SendSettingsCheckBox.TabIndex = 3
        Me.SendSettingsCheckBox.Text = "Send settings by modem when recording starts"
        '
        'ModemCommsCheckBox
        '
        Me.ModemCommsCheckBox.AutoSize = True
        Me.ModemCommsCheckBox.Location = New System.Drawing.Point(30, 120)
        Me.ModemCommsCheckBox.Name = "ModemCommsCheckBox"
        Me.ModemCommsCheckBox.TabIndex = 4
        Me.ModemCommsCheckBox.Text = "Monitor the modem comms"
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(146, 154)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 5
        Me.OK_Button.Text = "Start"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(227, 154)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 6
        Me.Cancel_Button.Text = "Cancel"
        '
        'StartLoggingForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(314, 189)
        Me.Controls.Add(Me.PresetCheckBox)
        Me.Controls.Add(Me.PresetDayLabel)
        Me.Controls.Add(Me.PresetDayNUD)
        Me.Controls.Add(Me.PresetHourLabel)
        Me.Controls.Add(Me.PresetHourNUD)
        Me.Controls.Add(Me.SendSettingsCheckBox)
        Me.Controls.Add(Me.ModemCommsCheckBox)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "StartLoggingForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Start Recording"
        CType(Me.PresetDayNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PresetHourNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents PresetCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PresetDayLabel As System.Windows.Forms.Label
    Friend WithEvents PresetDayNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents PresetHourLabel As System.Windows.Forms.Label
    Friend WithEvents PresetHourNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents SendSettingsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ModemCommsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
