<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditTransientSettingsForm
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
        Me.ChannelLabel = New System.Windows.Forms.Label()
        Me.RateLabel = New System.Windows.Forms.Label()
        Me.RateNUD = New System.Windows.Forms.NumericUpDown()
        Me.WindowLabel = New System.Windows.Forms.Label()
        Me.WindowStartDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.WindowEndDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.AllDayLabel = New System.Windows.Forms.Label()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        CType(Me.RateNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChannelLabel
        '
        Me.ChannelLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ChannelLabel.Location = New System.Drawing.Point(12, 9)
        Me.ChannelLabel.Size = New System.Drawing.Size(306, 18)
        Me.ChannelLabel.Name = "ChannelLabel"
        Me.ChannelLabel.TabIndex = 0
        '
        'RateLabel
        '
        Me.RateLabel.AutoSize = True
        Me.RateLabel.Location = New System.Drawing.Point(12, 38)
        Me.RateLabel.Text = "Samples per second (0 = off):"
        Me.RateLabel.Name = "RateLabel"
        Me.RateLabel.TabIndex = 1
        '
        'RateNUD
        '
        Me.RateNUD.Location = New System.Drawing.Point(200, 36)
        Me.RateNUD.Size = New System.Drawing.Size(55, 20)
        Me.RateNUD.Maximum = New Decimal(New Integer() {254, 0, 0, 0})
        Me.RateNUD.Name = "RateNUD"
        Me.RateNUD.TabIndex = 2
        '
        'WindowLabel
        '
        Me.WindowLabel.AutoSize = True
        Me.WindowLabel.Location = New System.Drawing.Point(12, 66)
        Me.WindowLabel.Text = "Daily window from / to:"
        Me.WindowLabel.Name = "WindowLabel"
        Me.WindowLabel.TabIndex = 3
        '
        'WindowStartDateTimePicker
        '
        Me.WindowStartDateTimePicker.CustomFormat = "HH:mm"
        Me.WindowStartDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.WindowStartDateTimePicker.ShowUpDown = True
        Me.WindowStartDateTimePicker.Location = New System.Drawing.Point(150, 62)
        Me.WindowStartDateTimePicker.Size = New System.Drawing.Size(60, 20)
        Me.WindowStartDateTimePicker.Name = "WindowStartDateTimePicker"
        Me.WindowStartDateTimePicker.TabIndex = 4
        '
        'WindowEndDateTimePicker
        '
        Me.WindowEndDateTimePicker.CustomFormat = "HH:mm"
        Me.WindowEndDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.WindowEndDateTimePicker.ShowUpDown = True
        Me.WindowEndDateTimePicker.Location = New System.Drawing.Point(220, 62)
        Me.WindowEndDateTimePicker.Size = New System.Drawing.Size(60, 20)
        Me.WindowEndDateTimePicker.Name = "WindowEndDateTimePicker"
        Me.WindowEndDateTimePicker.TabIndex = 5
        '
        'AllDayLabel
        '
        Me.AllDayLabel.AutoSize = True
        Me.AllDayLabel.Location = New System.Drawing.Point(150, 88)
        Me.AllDayLabel.Name = "AllDayLabel"
        Me.AllDayLabel.TabIndex = 6
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(162, 115)
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.Text = "OK"
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.TabIndex = 7
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(243, 115)
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.TabIndex = 8
        '
        'EditTransientSettingsForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(330, 150)
        Me.Controls.Add(Me.ChannelLabel)
        Me.Controls.Add(Me.RateLabel)
        Me.Controls.Add(Me.RateNUD)
        Me.Controls.Add(Me.WindowLabel)
        Me.Controls.Add(Me.WindowStartDateTimePicker)
        Me.Controls.Add(Me.WindowEndDateTimePicker)
        Me.Controls.Add(Me.AllDayLabel)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "EditTransientSettingsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Transient Settings"
        CType(Me.RateNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ChannelLabel As System.Windows.Forms.Label
    Friend WithEvents RateLabel As System.Windows.Forms.Label
    Friend WithEvents RateNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents WindowLabel As System.Windows.Forms.Label
    Friend WithEvents WindowStartDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents WindowEndDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents AllDayLabel As System.Windows.Forms.Label
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
