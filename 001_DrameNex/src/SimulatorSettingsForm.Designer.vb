<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SimulatorSettingsForm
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
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CommsRateComboBox = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.VersionTextBox = New System.Windows.Forms.TextBox()
        Me.VersionInfoLabel = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ExpansionComboBox = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.C4SModeComboBox = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Channel1ComboBox = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MemorySizeNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.PremiumFeaturesCheckBox = New System.Windows.Forms.CheckBox()
        Me.Transducer1CheckBox = New System.Windows.Forms.CheckBox()
        Me.Transducer2CheckBox = New System.Windows.Forms.CheckBox()
        Me.GPRSCheckBox = New System.Windows.Forms.CheckBox()
        Me.WITSCheckBox = New System.Windows.Forms.CheckBox()
        Me.ModemAlwaysOnCheckBox = New System.Windows.Forms.CheckBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        CType(Me.MemorySizeNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Comms rate"
        '
        'CommsRateComboBox
        '
        Me.CommsRateComboBox.Name = "CommsRateComboBox"
        Me.CommsRateComboBox.Location = New System.Drawing.Point(150, 12)
        Me.CommsRateComboBox.TabIndex = 1
        Me.CommsRateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CommsRateComboBox.Size = New System.Drawing.Size(150, 21)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Version"
        '
        'VersionTextBox
        '
        Me.VersionTextBox.Name = "VersionTextBox"
        Me.VersionTextBox.Location = New System.Drawing.Point(150, 39)
        Me.VersionTextBox.TabIndex = 3
        Me.VersionTextBox.Size = New System.Drawing.Size(60, 20)
        Me.VersionTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.VersionTextBox.MaxLength = 4
        '
        'VersionInfoLabel
        '
        Me.VersionInfoLabel.Name = "VersionInfoLabel"
        Me.VersionInfoLabel.AutoSize = True
        Me.VersionInfoLabel.Location = New System.Drawing.Point(215, 42)
        Me.VersionInfoLabel.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 69)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Expansion"
        '
        'ExpansionComboBox
        '
        Me.ExpansionComboBox.Name = "ExpansionComboBox"
        Me.ExpansionComboBox.Location = New System.Drawing.Point(150, 66)
        Me.ExpansionComboBox.TabIndex = 6
        Me.ExpansionComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ExpansionComboBox.Size = New System.Drawing.Size(150, 21)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 96)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "C4S mode"
        '
        'C4SModeComboBox
        '
        Me.C4SModeComboBox.Name = "C4SModeComboBox"
        Me.C4SModeComboBox.Location = New System.Drawing.Point(150, 93)
        Me.C4SModeComboBox.TabIndex = 8
        Me.C4SModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C4SModeComboBox.Size = New System.Drawing.Size(150, 21)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 123)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Channel 1"
        '
        'Channel1ComboBox
        '
        Me.Channel1ComboBox.Name = "Channel1ComboBox"
        Me.Channel1ComboBox.Location = New System.Drawing.Point(150, 120)
        Me.Channel1ComboBox.TabIndex = 10
        Me.Channel1ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Channel1ComboBox.Size = New System.Drawing.Size(150, 21)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 150)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Memory banks (64 KiB)"
        '
        'MemorySizeNumericUpDown
        '
        Me.MemorySizeNumericUpDown.Name = "MemorySizeNumericUpDown"
        Me.MemorySizeNumericUpDown.Location = New System.Drawing.Point(150, 147)
        Me.MemorySizeNumericUpDown.TabIndex = 12
        Me.MemorySizeNumericUpDown.Size = New System.Drawing.Size(60, 20)
        Me.MemorySizeNumericUpDown.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'PremiumFeaturesCheckBox
        '
        Me.PremiumFeaturesCheckBox.Name = "PremiumFeaturesCheckBox"
        Me.PremiumFeaturesCheckBox.AutoSize = True
        Me.PremiumFeaturesCheckBox.Location = New System.Drawing.Point(12, 174)
        Me.PremiumFeaturesCheckBox.TabIndex = 13
        Me.PremiumFeaturesCheckBox.Text = "Premium features"
        '
        'Transducer1CheckBox
        '
        Me.Transducer1CheckBox.Name = "Transducer1CheckBox"
        Me.Transducer1CheckBox.AutoSize = True
        Me.Transducer1CheckBox.Location = New System.Drawing.Point(177, 174)
        Me.Transducer1CheckBox.TabIndex = 14
        Me.Transducer1CheckBox.Text = "Pressure transducer 1"
        '
        'Transducer2CheckBox
        '
        Me.Transducer2CheckBox.Name = "Transducer2CheckBox"
        Me.Transducer2CheckBox.AutoSize = True
        Me.Transducer2CheckBox.Location = New System.Drawing.Point(12, 197)
        Me.Transducer2CheckBox.TabIndex = 15
        Me.Transducer2CheckBox.Text = "Pressure transducer 2"
        '
        'GPRSCheckBox
        '
        Me.GPRSCheckBox.Name = "GPRSCheckBox"
        Me.GPRSCheckBox.AutoSize = True
        Me.GPRSCheckBox.Location = New System.Drawing.Point(177, 197)
        Me.GPRSCheckBox.TabIndex = 16
        Me.GPRSCheckBox.Text = "Modem: GPRS"
        '
        'WITSCheckBox
        '
        Me.WITSCheckBox.Name = "WITSCheckBox"
        Me.WITSCheckBox.AutoSize = True
        Me.WITSCheckBox.Location = New System.Drawing.Point(12, 220)
        Me.WITSCheckBox.TabIndex = 17
        Me.WITSCheckBox.Text = "Modem: WITS"
        '
        'ModemAlwaysOnCheckBox
        '
        Me.ModemAlwaysOnCheckBox.Name = "ModemAlwaysOnCheckBox"
        Me.ModemAlwaysOnCheckBox.AutoSize = True
        Me.ModemAlwaysOnCheckBox.Location = New System.Drawing.Point(177, 220)
        Me.ModemAlwaysOnCheckBox.TabIndex = 18
        Me.ModemAlwaysOnCheckBox.Text = "Modem always on"
        '
        'OK_Button
        '
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Location = New System.Drawing.Point(152, 253)
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 19
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Location = New System.Drawing.Point(233, 253)
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 20
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'SimulatorSettingsForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(320, 288)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Simulator Settings"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CommsRateComboBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.VersionTextBox)
        Me.Controls.Add(Me.VersionInfoLabel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ExpansionComboBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.C4SModeComboBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Channel1ComboBox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.MemorySizeNumericUpDown)
        Me.Controls.Add(Me.PremiumFeaturesCheckBox)
        Me.Controls.Add(Me.Transducer1CheckBox)
        Me.Controls.Add(Me.Transducer2CheckBox)
        Me.Controls.Add(Me.GPRSCheckBox)
        Me.Controls.Add(Me.WITSCheckBox)
        Me.Controls.Add(Me.ModemAlwaysOnCheckBox)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Name = "SimulatorSettingsForm"
        CType(Me.MemorySizeNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CommsRateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents VersionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents VersionInfoLabel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ExpansionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents C4SModeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Channel1ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MemorySizeNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents PremiumFeaturesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Transducer1CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Transducer2CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GPRSCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents WITSCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ModemAlwaysOnCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
