<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HardwareBuildForm_N4
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.IdentityGroupBox = New System.Windows.Forms.GroupBox()
        Me.SerialNumberLabel = New System.Windows.Forms.Label()
        Me.SerialNumberNUD = New System.Windows.Forms.NumericUpDown()
        Me.SecondsOffsetLabel = New System.Windows.Forms.Label()
        Me.SecondsOffsetNUD = New System.Windows.Forms.NumericUpDown()
        Me.ModemTypeLabel = New System.Windows.Forms.Label()
        Me.ModemTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.IMEILabel = New System.Windows.Forms.Label()
        Me.IMEITextBox = New System.Windows.Forms.TextBox()
        Me.BrokerURLLabel = New System.Windows.Forms.Label()
        Me.BrokerURLTextBox = New System.Windows.Forms.TextBox()
        Me.BrokerPortLabel = New System.Windows.Forms.Label()
        Me.BrokerPortTextBox = New System.Windows.Forms.TextBox()
        Me.BrokerUserNameLabel = New System.Windows.Forms.Label()
        Me.BrokerUserNameTextBox = New System.Windows.Forms.TextBox()
        Me.BrokerPasswordLabel = New System.Windows.Forms.Label()
        Me.BrokerPasswordTextBox = New System.Windows.Forms.TextBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.IdentityGroupBox.SuspendLayout()
        CType(Me.SerialNumberNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecondsOffsetNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IdentityGroupBox
        '
        Me.IdentityGroupBox.Controls.Add(Me.SerialNumberLabel)
        Me.IdentityGroupBox.Controls.Add(Me.SerialNumberNUD)
        Me.IdentityGroupBox.Controls.Add(Me.SecondsOffsetLabel)
        Me.IdentityGroupBox.Controls.Add(Me.SecondsOffsetNUD)
        Me.IdentityGroupBox.Controls.Add(Me.ModemTypeLabel)
        Me.IdentityGroupBox.Controls.Add(Me.ModemTypeComboBox)
        Me.IdentityGroupBox.Controls.Add(Me.IMEILabel)
        Me.IdentityGroupBox.Controls.Add(Me.IMEITextBox)
        Me.IdentityGroupBox.Controls.Add(Me.BrokerURLLabel)
        Me.IdentityGroupBox.Controls.Add(Me.BrokerURLTextBox)
        Me.IdentityGroupBox.Controls.Add(Me.BrokerPortLabel)
        Me.IdentityGroupBox.Controls.Add(Me.BrokerPortTextBox)
        Me.IdentityGroupBox.Controls.Add(Me.BrokerUserNameLabel)
        Me.IdentityGroupBox.Controls.Add(Me.BrokerUserNameTextBox)
        Me.IdentityGroupBox.Controls.Add(Me.BrokerPasswordLabel)
        Me.IdentityGroupBox.Controls.Add(Me.BrokerPasswordTextBox)
        Me.IdentityGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.IdentityGroupBox.Size = New System.Drawing.Size(390, 242)
        Me.IdentityGroupBox.Text = "EM identity"
        Me.IdentityGroupBox.Name = "IdentityGroupBox"
        '
        'SerialNumberLabel
        '
        Me.SerialNumberLabel.Location = New System.Drawing.Point(10, 25)
        Me.SerialNumberLabel.Size = New System.Drawing.Size(110, 16)
        Me.SerialNumberLabel.Text = "Serial number:"
        Me.SerialNumberLabel.Name = "SerialNumberLabel"
        '
        'SerialNumberNUD
        '
        Me.SerialNumberNUD.Location = New System.Drawing.Point(124, 22)
        Me.SerialNumberNUD.Size = New System.Drawing.Size(110, 20)
        Me.SerialNumberNUD.TabIndex = 0
        Me.SerialNumberNUD.Name = "SerialNumberNUD"
        Me.SerialNumberNUD.Maximum = 4294967295D
        '
        'SecondsOffsetLabel
        '
        Me.SecondsOffsetLabel.Location = New System.Drawing.Point(10, 52)
        Me.SecondsOffsetLabel.Size = New System.Drawing.Size(110, 16)
        Me.SecondsOffsetLabel.Text = "Seconds offset:"
        Me.SecondsOffsetLabel.Name = "SecondsOffsetLabel"
        '
        'SecondsOffsetNUD
        '
        Me.SecondsOffsetNUD.Location = New System.Drawing.Point(124, 49)
        Me.SecondsOffsetNUD.Size = New System.Drawing.Size(110, 20)
        Me.SecondsOffsetNUD.TabIndex = 1
        Me.SecondsOffsetNUD.Name = "SecondsOffsetNUD"
        Me.SecondsOffsetNUD.Maximum = 255
        '
        'ModemTypeLabel
        '
        Me.ModemTypeLabel.Location = New System.Drawing.Point(10, 79)
        Me.ModemTypeLabel.Size = New System.Drawing.Size(110, 16)
        Me.ModemTypeLabel.Text = "Modem type:"
        Me.ModemTypeLabel.Name = "ModemTypeLabel"
        '
        'ModemTypeComboBox
        '
        Me.ModemTypeComboBox.Location = New System.Drawing.Point(124, 76)
        Me.ModemTypeComboBox.Size = New System.Drawing.Size(200, 20)
        Me.ModemTypeComboBox.TabIndex = 2
        Me.ModemTypeComboBox.Name = "ModemTypeComboBox"
        Me.ModemTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        '
        'IMEILabel
        '
        Me.IMEILabel.Location = New System.Drawing.Point(10, 106)
        Me.IMEILabel.Size = New System.Drawing.Size(110, 16)
        Me.IMEILabel.Text = "IMEI:"
        Me.IMEILabel.Name = "IMEILabel"
        '
        'IMEITextBox
        '
        Me.IMEITextBox.Location = New System.Drawing.Point(124, 103)
        Me.IMEITextBox.Size = New System.Drawing.Size(250, 20)
        Me.IMEITextBox.TabIndex = 3
        Me.IMEITextBox.Name = "IMEITextBox"
        Me.IMEITextBox.MaxLength = 16
        '
        'BrokerURLLabel
        '
        Me.BrokerURLLabel.Location = New System.Drawing.Point(10, 133)
        Me.BrokerURLLabel.Size = New System.Drawing.Size(110, 16)
        Me.BrokerURLLabel.Text = "MQTT broker URL:"
        Me.BrokerURLLabel.Name = "BrokerURLLabel"
        '
        'BrokerURLTextBox
        '
        Me.BrokerURLTextBox.Location = New System.Drawing.Point(124, 130)
        Me.BrokerURLTextBox.Size = New System.Drawing.Size(250, 20)
        Me.BrokerURLTextBox.TabIndex = 4
        Me.BrokerURLTextBox.Name = "BrokerURLTextBox"
        Me.BrokerURLTextBox.MaxLength = 40
        '
        'BrokerPortLabel
        '
        Me.BrokerPortLabel.Location = New System.Drawing.Point(10, 160)
        Me.BrokerPortLabel.Size = New System.Drawing.Size(110, 16)
        Me.BrokerPortLabel.Text = "MQTT broker port:"
        Me.BrokerPortLabel.Name = "BrokerPortLabel"
        '
        'BrokerPortTextBox
        '
        Me.BrokerPortTextBox.Location = New System.Drawing.Point(124, 157)
        Me.BrokerPortTextBox.Size = New System.Drawing.Size(250, 20)
        Me.BrokerPortTextBox.TabIndex = 5
        Me.BrokerPortTextBox.Name = "BrokerPortTextBox"
        Me.BrokerPortTextBox.MaxLength = 5
        '
        'BrokerUserNameLabel
        '
        Me.BrokerUserNameLabel.Location = New System.Drawing.Point(10, 187)
        Me.BrokerUserNameLabel.Size = New System.Drawing.Size(110, 16)
        Me.BrokerUserNameLabel.Text = "MQTT user name:"
        Me.BrokerUserNameLabel.Name = "BrokerUserNameLabel"
        '
        'BrokerUserNameTextBox
        '
        Me.BrokerUserNameTextBox.Location = New System.Drawing.Point(124, 184)
        Me.BrokerUserNameTextBox.Size = New System.Drawing.Size(250, 20)
        Me.BrokerUserNameTextBox.TabIndex = 6
        Me.BrokerUserNameTextBox.Name = "BrokerUserNameTextBox"
        Me.BrokerUserNameTextBox.MaxLength = 16
        '
        'BrokerPasswordLabel
        '
        Me.BrokerPasswordLabel.Location = New System.Drawing.Point(10, 214)
        Me.BrokerPasswordLabel.Size = New System.Drawing.Size(110, 16)
        Me.BrokerPasswordLabel.Text = "MQTT password:"
        Me.BrokerPasswordLabel.Name = "BrokerPasswordLabel"
        '
        'BrokerPasswordTextBox
        '
        Me.BrokerPasswordTextBox.Location = New System.Drawing.Point(124, 211)
        Me.BrokerPasswordTextBox.Size = New System.Drawing.Size(250, 20)
        Me.BrokerPasswordTextBox.TabIndex = 7
        Me.BrokerPasswordTextBox.Name = "BrokerPasswordTextBox"
        Me.BrokerPasswordTextBox.MaxLength = 16
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(12, 264)
        Me.StatusLabel.Size = New System.Drawing.Size(228, 30)
        Me.StatusLabel.Name = "StatusLabel"
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(246, 261)
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 1
        Me.SaveButton.Text = "&Save"
        Me.SaveButton.Name = "SaveButton"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(327, 261)
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 2
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'HardwareBuildForm_N4
        '
        Me.CancelButton = Me.Cancel_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(414, 296)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.IdentityGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "HardwareBuildForm_N4"
        Me.Text = "Hardware Build (EM)"
        CType(Me.SerialNumberNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecondsOffsetNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.IdentityGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents IdentityGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SerialNumberLabel As System.Windows.Forms.Label
    Friend WithEvents SerialNumberNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents SecondsOffsetLabel As System.Windows.Forms.Label
    Friend WithEvents SecondsOffsetNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents ModemTypeLabel As System.Windows.Forms.Label
    Friend WithEvents ModemTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents IMEILabel As System.Windows.Forms.Label
    Friend WithEvents IMEITextBox As System.Windows.Forms.TextBox
    Friend WithEvents BrokerURLLabel As System.Windows.Forms.Label
    Friend WithEvents BrokerURLTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BrokerPortLabel As System.Windows.Forms.Label
    Friend WithEvents BrokerPortTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BrokerUserNameLabel As System.Windows.Forms.Label
    Friend WithEvents BrokerUserNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BrokerPasswordLabel As System.Windows.Forms.Label
    Friend WithEvents BrokerPasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
