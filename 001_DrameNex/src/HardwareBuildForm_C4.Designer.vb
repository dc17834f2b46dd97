Partial Class HardwareBuildForm_C4
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HardwareBuildForm_C4))
        Me.VoltageCalLabel = New System.Windows.Forms.Label()
        Me.CurrentCalLabel = New System.Windows.Forms.Label()
        Me.CancelButton1 = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.VoltageCalNUD = New System.Windows.Forms.NumericUpDown()
        Me.CurrentCalNUD = New System.Windows.Forms.NumericUpDown()
        Me.ClockCalNUD = New System.Windows.Forms.NumericUpDown()
        Me.ClockCalLabel = New System.Windows.Forms.Label()
        Me.WiFiLabel = New System.Windows.Forms.Label()
        Me.WiFiComboBox = New System.Windows.Forms.ComboBox()
        Me.GSMModemComboBox = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.AccelerometerComboBox = New System.Windows.Forms.ComboBox()
        Me.AccelerometerLabel = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SerialNoTextBox = New System.Windows.Forms.TextBox()
        Me.ModemIMEITextBox = New System.Windows.Forms.TextBox()
        Me.NFCComboBox = New System.Windows.Forms.ComboBox()
        Me.NFCLabel = New System.Windows.Forms.Label()
        Me.FormPanel = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MCRBypassTextBox = New System.Windows.Forms.TextBox()
        Me.MCRBypassContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CreateMCRLicenceKeyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ModemConnectivityCheckedComboBox = New DrameNex.CheckedComboBox()
        Me.BackupCellLabel = New System.Windows.Forms.Label()
        Me.BackupCellComboBox = New System.Windows.Forms.ComboBox()
        Me.ClockCalUnitsLabel = New System.Windows.Forms.Label()
        Me.AlkalineTableGroupBox = New System.Windows.Forms.GroupBox()
        Me.AlkalineTableParametersLabel = New System.Windows.Forms.Label()
        Me.AlkalineTableNameLabel = New System.Windows.Forms.Label()
        Me.LithiumTableGroupBox = New System.Windows.Forms.GroupBox()
        Me.LithiumTableParametersLabel = New System.Windows.Forms.Label()
        Me.LithiumTableNameLabel = New System.Windows.Forms.Label()
        Me.ExpansionPanel = New System.Windows.Forms.Panel()
        Me.ExpansionSignalsLevelWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.ExpansionSignalsDirWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.AnalogInputLevelWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.AnalogInputDirWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.DigitalInputLevelWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.DigitalInputDirWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.CompensateVoltageEnableWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.CompensateVoltageEnableTextBox = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Channel1ComboBox = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.DigitalInputDirTextBox = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.DigitalInputLevelTextBox = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.AnalogInputDirTextBox = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.AnalogInputLevelTextBox = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ExpansionSignalsDirTextBox = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ExpansionSignalsLevelTextBox = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.ExpansionBoardComboBox = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TransducerPanel = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Transducer1ComboBox = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Transducer2ComboBox = New System.Windows.Forms.ComboBox()
        Me.Transducer1CalNUD = New System.Windows.Forms.NumericUpDown()
        Me.Transducer2CalNUD = New System.Windows.Forms.NumericUpDown()
        Me.Range1Label = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Range2Label = New System.Windows.Forms.Label()
        Me.Transducer2RangeComboBox = New System.Windows.Forms.ComboBox()
        Me.Transducer1RangeComboBox = New System.Windows.Forms.ComboBox()
        Me.CurrentCalUnitsLabel = New System.Windows.Forms.Label()
        Me.SwitchingConverterLabel = New System.Windows.Forms.Label()
        Me.SwitchingConverterComboBox = New System.Windows.Forms.ComboBox()
        Me.CPLDPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.WITSComboBox = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.VrefLiveUpdateCheckBox = New System.Windows.Forms.CheckBox()
        Me.InternalAntComboBox = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.OptionsCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.DisplayComboBox = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.InternalTempComboBox = New System.Windows.Forms.ComboBox()
        Me.InternalTempLabel = New System.Windows.Forms.Label()
        Me.ExternalAntComboBox = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LocalCommsComboBox = New System.Windows.Forms.ComboBox()
        Me.LocalCommsLabel = New System.Windows.Forms.Label()
        Me.MagneticSensorComboBox = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ReguloGroupBox = New System.Windows.Forms.GroupBox()
        Me.ReguloOptionsPanel = New System.Windows.Forms.Panel()
        Me.ReguloOptionsCheckedComboBox = New DrameNex.CheckedComboBox()
        Me.ReguloOptionsContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CreateReguloLicenceKeyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReguloModeComboBox = New System.Windows.Forms.ComboBox()
        Me.ReguloModeLabel = New System.Windows.Forms.Label()
        Me.ReguloOptionsLabel = New System.Windows.Forms.Label()
        Me.Transducer3Panel = New System.Windows.Forms.Panel()
        Me.Transducer3ComboBox = New System.Windows.Forms.ComboBox()
        Me.Transducer3CalNUD = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Transducer3RangeComboBox = New System.Windows.Forms.ComboBox()
        Me.Range3Label = New System.Windows.Forms.Label()
        Me.MSFMGroupBox = New System.Windows.Forms.GroupBox()
        Me.MSFMModeComboBox = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.HiResVoltageGroupBox = New System.Windows.Forms.GroupBox()
        Me.CalibrateU8CEBButton = New System.Windows.Forms.Button()
        Me.Exp8ChCalLiveUpdateCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Exp8ChOffsetCalNUD = New System.Windows.Forms.NumericUpDown()
        Me.Exp8ChVoltageCalNUD = New System.Windows.Forms.NumericUpDown()
        CType(Me.VoltageCalNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CurrentCalNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClockCalNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FormPanel.SuspendLayout()
        Me.MCRBypassContextMenuStrip.SuspendLayout()
        Me.AlkalineTableGroupBox.SuspendLayout()
        Me.LithiumTableGroupBox.SuspendLayout()
        Me.ExpansionPanel.SuspendLayout()
        CType(Me.ExpansionSignalsLevelWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExpansionSignalsDirWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnalogInputLevelWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnalogInputDirWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DigitalInputLevelWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DigitalInputDirWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CompensateVoltageEnableWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TransducerPanel.SuspendLayout()
        CType(Me.Transducer1CalNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Transducer2CalNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ReguloGroupBox.SuspendLayout()
        Me.ReguloOptionsPanel.SuspendLayout()
        Me.ReguloOptionsContextMenuStrip.SuspendLayout()
        Me.Transducer3Panel.SuspendLayout()
        CType(Me.Transducer3CalNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MSFMGroupBox.SuspendLayout()
        Me.HiResVoltageGroupBox.SuspendLayout()
        CType(Me.Exp8ChOffsetCalNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Exp8ChVoltageCalNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'VoltageCalLabel
        '
        Me.VoltageCalLabel.AutoSize = True
        Me.VoltageCalLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.VoltageCalLabel.Location = New System.Drawing.Point(16, 41)
        Me.VoltageCalLabel.Name = "VoltageCalLabel"
        Me.VoltageCalLabel.Size = New System.Drawing.Size(97, 13)
        Me.VoltageCalLabel.TabIndex = 2
        Me.VoltageCalLabel.Text = "Voltage calibration:"
        '
        'CurrentCalLabel
        '
        Me.CurrentCalLabel.AutoSize = True
        Me.CurrentCalLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CurrentCalLabel.Location = New System.Drawing.Point(16, 65)
        Me.CurrentCalLabel.Name = "CurrentCalLabel"
        Me.CurrentCalLabel.Size = New System.Drawing.Size(95, 13)
        Me.CurrentCalLabel.TabIndex = 5
        Me.CurrentCalLabel.Text = "Current calibration:"
        '
        'CancelButton1
        '
        Me.CancelButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton1.Location = New System.Drawing.Point(598, 631)
        Me.CancelButton1.Name = "CancelButton1"
        Me.CancelButton1.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton1.TabIndex = 56
        Me.CancelButton1.Text = "Cancel"
        Me.CancelButton1.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.Location = New System.Drawing.Point(517, 631)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 55
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'VoltageCalNUD
        '
        Me.VoltageCalNUD.Location = New System.Drawing.Point(153, 39)
        Me.VoltageCalNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.VoltageCalNUD.Name = "VoltageCalNUD"
        Me.VoltageCalNUD.Size = New System.Drawing.Size(46, 20)
        Me.VoltageCalNUD.TabIndex = 3
        Me.VoltageCalNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CurrentCalNUD
        '
        Me.CurrentCalNUD.DecimalPlaces = 1
        Me.CurrentCalNUD.Location = New System.Drawing.Point(153, 63)
        Me.CurrentCalNUD.Maximum = New Decimal(New Integer() {65535, 0, 0, 65536})
        Me.CurrentCalNUD.Name = "CurrentCalNUD"
        Me.CurrentCalNUD.Size = New System.Drawing.Size(58, 20)
        Me.CurrentCalNUD.TabIndex = 6
        Me.CurrentCalNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ClockCalNUD
        '
        Me.ClockCalNUD.Location = New System.Drawing.Point(153, 87)
        Me.ClockCalNUD.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.ClockCalNUD.Minimum = New Decimal(New Integer() {128, 0, 0, -2147483648})
        Me.ClockCalNUD.Name = "ClockCalNUD"
        Me.ClockCalNUD.Size = New System.Drawing.Size(46, 20)
        Me.ClockCalNUD.TabIndex = 9
        Me.ClockCalNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ClockCalLabel
        '
        Me.ClockCalLabel.AutoSize = True
        Me.ClockCalLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ClockCalLabel.Location = New System.Drawing.Point(16, 89)
        Me.ClockCalLabel.Name = "ClockCalLabel"
        Me.ClockCalLabel.Size = New System.Drawing.Size(88, 13)
        Me.ClockCalLabel.TabIndex = 8
        Me.ClockCalLabel.Text = "Clock calibration:"
        '
        'WiFiLabel
        '
        Me.WiFiLabel.AutoSize = True
        Me.WiFiLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WiFiLabel.Location = New System.Drawing.Point(16, 114)
        Me.WiFiLabel.Name = "WiFiLabel"
        Me.WiFiLabel.Size = New System.Drawing.Size(31, 13)
        Me.WiFiLabel.TabIndex = 11
        Me.WiFiLabel.Text = "WiFi:"
        '
        'WiFiComboBox
        '
        Me.WiFiComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WiFiComboBox.FormattingEnabled = True
        Me.WiFiComboBox.Location = New System.Drawing.Point(153, 111)
        Me.WiFiComboBox.Name = "WiFiComboBox"
        Me.WiFiComboBox.Size = New System.Drawing.Size(215, 21)
        Me.WiFiComboBox.TabIndex = 12
        '
        'GSMModemComboBox
        '
        Me.GSMModemComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GSMModemComboBox.FormattingEnabled = True
        Me.GSMModemComboBox.Location = New System.Drawing.Point(153, 135)
        Me.GSMModemComboBox.MaxDropDownItems = 12
        Me.GSMModemComboBox.Name = "GSMModemComboBox"
        Me.GSMModemComboBox.Size = New System.Drawing.Size(215, 21)
        Me.GSMModemComboBox.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "GSM Modem:"
        '
        'AccelerometerComboBox
        '
        Me.AccelerometerComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AccelerometerComboBox.FormattingEnabled = True
        Me.AccelerometerComboBox.Location = New System.Drawing.Point(153, 231)
        Me.AccelerometerComboBox.Name = "AccelerometerComboBox"
        Me.AccelerometerComboBox.Size = New System.Drawing.Size(215, 21)
        Me.AccelerometerComboBox.TabIndex = 22
        '
        'AccelerometerLabel
        '
        Me.AccelerometerLabel.AutoSize = True
        Me.AccelerometerLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AccelerometerLabel.Location = New System.Drawing.Point(16, 234)
        Me.AccelerometerLabel.Name = "AccelerometerLabel"
        Me.AccelerometerLabel.Size = New System.Drawing.Size(78, 13)
        Me.AccelerometerLabel.TabIndex = 21
        Me.AccelerometerLabel.Text = "Accelerometer:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(16, 186)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Modem IMEI:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(16, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Serial no. (yy ww nnnnn):"
        '
        'SerialNoTextBox
        '
        Me.SerialNoTextBox.Location = New System.Drawing.Point(153, 15)
        Me.SerialNoTextBox.MaxLength = 11
        Me.SerialNoTextBox.Name = "SerialNoTextBox"
        Me.SerialNoTextBox.Size = New System.Drawing.Size(65, 20)
        Me.SerialNoTextBox.TabIndex = 1
        '
        'ModemIMEITextBox
        '
        Me.ModemIMEITextBox.Location = New System.Drawing.Point(153, 183)
        Me.ModemIMEITextBox.MaxLength = 15
        Me.ModemIMEITextBox.Name = "ModemIMEITextBox"
        Me.ModemIMEITextBox.Size = New System.Drawing.Size(108, 20)
        Me.ModemIMEITextBox.TabIndex = 18
        '
        'NFCComboBox
        '
        Me.NFCComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.NFCComboBox.FormattingEnabled = True
        Me.NFCComboBox.Location = New System.Drawing.Point(153, 255)
        Me.NFCComboBox.Name = "NFCComboBox"
        Me.NFCComboBox.Size = New System.Drawing.Size(215, 21)
        Me.NFCComboBox.TabIndex = 24
        '
        'NFCLabel
        '
        Me.NFCLabel.AutoSize = True
        Me.NFCLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NFCLabel.Location = New System.Drawing.Point(16, 258)
        Me.NFCLabel.Name = "NFCLabel"
        Me.NFCLabel.Size = New System.Drawing.Size(31, 13)
        Me.NFCLabel.TabIndex = 23
        Me.NFCLabel.Text = "NFC:"
        '
        'FormPanel
        '
        Me.FormPanel.Controls.Add(Me.Label4)
        Me.FormPanel.Controls.Add(Me.MCRBypassTextBox)
        Me.FormPanel.Controls.Add(Me.Label3)
        Me.FormPanel.Controls.Add(Me.ModemConnectivityCheckedComboBox)
        Me.FormPanel.Controls.Add(Me.BackupCellLabel)
        Me.FormPanel.Controls.Add(Me.BackupCellComboBox)
        Me.FormPanel.Controls.Add(Me.ClockCalUnitsLabel)
        Me.FormPanel.Controls.Add(Me.AlkalineTableGroupBox)
        Me.FormPanel.Controls.Add(Me.LithiumTableGroupBox)
        Me.FormPanel.Controls.Add(Me.ExpansionPanel)
        Me.FormPanel.Controls.Add(Me.TransducerPanel)
        Me.FormPanel.Controls.Add(Me.CurrentCalUnitsLabel)
        Me.FormPanel.Controls.Add(Me.SwitchingConverterLabel)
        Me.FormPanel.Controls.Add(Me.SwitchingConverterComboBox)
        Me.FormPanel.Controls.Add(Me.CPLDPowerCheckBox)
        Me.FormPanel.Controls.Add(Me.WITSComboBox)
        Me.FormPanel.Controls.Add(Me.Label42)
        Me.FormPanel.Controls.Add(Me.VrefLiveUpdateCheckBox)
        Me.FormPanel.Controls.Add(Me.InternalAntComboBox)
        Me.FormPanel.Controls.Add(Me.Label39)
        Me.FormPanel.Controls.Add(Me.OptionsCheckBox)
        Me.FormPanel.Controls.Add(Me.Label28)
        Me.FormPanel.Controls.Add(Me.DisplayComboBox)
        Me.FormPanel.Controls.Add(Me.Label14)
        Me.FormPanel.Controls.Add(Me.InternalTempComboBox)
        Me.FormPanel.Controls.Add(Me.InternalTempLabel)
        Me.FormPanel.Controls.Add(Me.ExternalAntComboBox)
        Me.FormPanel.Controls.Add(Me.Label12)
        Me.FormPanel.Controls.Add(Me.LocalCommsComboBox)
        Me.FormPanel.Controls.Add(Me.LocalCommsLabel)
        Me.FormPanel.Controls.Add(Me.MagneticSensorComboBox)
        Me.FormPanel.Controls.Add(Me.Label10)
        Me.FormPanel.Controls.Add(Me.Label8)
        Me.FormPanel.Controls.Add(Me.SaveButton)
        Me.FormPanel.Controls.Add(Me.NFCComboBox)
        Me.FormPanel.Controls.Add(Me.CancelButton1)
        Me.FormPanel.Controls.Add(Me.VoltageCalLabel)
        Me.FormPanel.Controls.Add(Me.NFCLabel)
        Me.FormPanel.Controls.Add(Me.CurrentCalLabel)
        Me.FormPanel.Controls.Add(Me.ModemIMEITextBox)
        Me.FormPanel.Controls.Add(Me.VoltageCalNUD)
        Me.FormPanel.Controls.Add(Me.SerialNoTextBox)
        Me.FormPanel.Controls.Add(Me.CurrentCalNUD)
        Me.FormPanel.Controls.Add(Me.ClockCalLabel)
        Me.FormPanel.Controls.Add(Me.Label7)
        Me.FormPanel.Controls.Add(Me.ClockCalNUD)
        Me.FormPanel.Controls.Add(Me.AccelerometerComboBox)
        Me.FormPanel.Controls.Add(Me.WiFiLabel)
        Me.FormPanel.Controls.Add(Me.AccelerometerLabel)
        Me.FormPanel.Controls.Add(Me.WiFiComboBox)
        Me.FormPanel.Controls.Add(Me.GSMModemComboBox)
        Me.FormPanel.Controls.Add(Me.Label5)
        Me.FormPanel.Controls.Add(Me.ReguloGroupBox)
        Me.FormPanel.Controls.Add(Me.MSFMGroupBox)
        Me.FormPanel.Controls.Add(Me.HiResVoltageGroupBox)
        Me.FormPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FormPanel.Location = New System.Drawing.Point(0, 0)
        Me.FormPanel.Name = "FormPanel"
        Me.FormPanel.Size = New System.Drawing.Size(685, 666)
        Me.FormPanel.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(213, 474)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(228, 13)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "(Only used with SL808x modems and 4.48+ fw)"
        '
        'MCRBypassTextBox
        '
        Me.MCRBypassTextBox.ContextMenuStrip = Me.MCRBypassContextMenuStrip
        Me.MCRBypassTextBox.Location = New System.Drawing.Point(153, 471)
        Me.MCRBypassTextBox.MaxLength = 6
        Me.MCRBypassTextBox.Name = "MCRBypassTextBox"
        Me.MCRBypassTextBox.Size = New System.Drawing.Size(54, 20)
        Me.MCRBypassTextBox.TabIndex = 44
        '
        'MCRBypassContextMenuStrip
        '
        Me.MCRBypassContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateMCRLicenceKeyToolStripMenuItem})
        Me.MCRBypassContextMenuStrip.Name = "MCRExcludeContextMenuStrip"
        Me.MCRBypassContextMenuStrip.ShowImageMargin = False
        Me.MCRBypassContextMenuStrip.Size = New System.Drawing.Size(149, 26)
        '
        'CreateMCRLicenceKeyToolStripMenuItem
        '
        Me.CreateMCRLicenceKeyToolStripMenuItem.Name = "CreateMCRLicenceKeyToolStripMenuItem"
        Me.CreateMCRLicenceKeyToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.CreateMCRLicenceKeyToolStripMenuItem.Text = "Create Licence Key"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 474)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 13)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = "MCR bypass MCC[MNC]:"
        '
        'ModemConnectivityCheckedComboBox
        '
        Me.ModemConnectivityCheckedComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ModemConnectivityCheckedComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ModemConnectivityCheckedComboBox.FormattingEnabled = True
        Me.ModemConnectivityCheckedComboBox.Location = New System.Drawing.Point(153, 159)
        Me.ModemConnectivityCheckedComboBox.Name = "ModemConnectivityCheckedComboBox"
        Me.ModemConnectivityCheckedComboBox.Size = New System.Drawing.Size(215, 21)
        Me.ModemConnectivityCheckedComboBox.TabIndex = 16
        '
        'BackupCellLabel
        '
        Me.BackupCellLabel.AutoSize = True
        Me.BackupCellLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BackupCellLabel.Location = New System.Drawing.Point(16, 378)
        Me.BackupCellLabel.Name = "BackupCellLabel"
        Me.BackupCellLabel.Size = New System.Drawing.Size(66, 13)
        Me.BackupCellLabel.TabIndex = 34
        Me.BackupCellLabel.Text = "Backup cell:"
        '
        'BackupCellComboBox
        '
        Me.BackupCellComboBox.Location = New System.Drawing.Point(153, 375)
        Me.BackupCellComboBox.Name = "BackupCellComboBox"
        Me.BackupCellComboBox.Size = New System.Drawing.Size(215, 21)
        Me.BackupCellComboBox.TabIndex = 35
        '
        'ClockCalUnitsLabel
        '
        Me.ClockCalUnitsLabel.AutoSize = True
        Me.ClockCalUnitsLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ClockCalUnitsLabel.Location = New System.Drawing.Point(205, 89)
        Me.ClockCalUnitsLabel.Name = "ClockCalUnitsLabel"
        Me.ClockCalUnitsLabel.Size = New System.Drawing.Size(27, 13)
        Me.ClockCalUnitsLabel.TabIndex = 10
        Me.ClockCalUnitsLabel.Text = "ppm"
        '
        'AlkalineTableGroupBox
        '
        Me.AlkalineTableGroupBox.Controls.Add(Me.AlkalineTableParametersLabel)
        Me.AlkalineTableGroupBox.Controls.Add(Me.AlkalineTableNameLabel)
        Me.AlkalineTableGroupBox.Location = New System.Drawing.Point(273, 550)
        Me.AlkalineTableGroupBox.Name = "AlkalineTableGroupBox"
        Me.AlkalineTableGroupBox.Size = New System.Drawing.Size(251, 64)
        Me.AlkalineTableGroupBox.TabIndex = 48
        Me.AlkalineTableGroupBox.TabStop = False
        Me.AlkalineTableGroupBox.Text = "Alkaline cell capacity table"
        '
        'AlkalineTableParametersLabel
        '
        Me.AlkalineTableParametersLabel.AutoSize = True
        Me.AlkalineTableParametersLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AlkalineTableParametersLabel.Location = New System.Drawing.Point(12, 39)
        Me.AlkalineTableParametersLabel.Name = "AlkalineTableParametersLabel"
        Me.AlkalineTableParametersLabel.Size = New System.Drawing.Size(126, 13)
        Me.AlkalineTableParametersLabel.TabIndex = 1
        Me.AlkalineTableParametersLabel.Text = "-20 .. +50°C,  0.1 .. 10mA"
        '
        'AlkalineTableNameLabel
        '
        Me.AlkalineTableNameLabel.AutoSize = True
        Me.AlkalineTableNameLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AlkalineTableNameLabel.Location = New System.Drawing.Point(12, 20)
        Me.AlkalineTableNameLabel.Name = "AlkalineTableNameLabel"
        Me.AlkalineTableNameLabel.Size = New System.Drawing.Size(64, 13)
        Me.AlkalineTableNameLabel.TabIndex = 0
        Me.AlkalineTableNameLabel.Text = "DURACELL"
        '
        'LithiumTableGroupBox
        '
        Me.LithiumTableGroupBox.Controls.Add(Me.LithiumTableParametersLabel)
        Me.LithiumTableGroupBox.Controls.Add(Me.LithiumTableNameLabel)
        Me.LithiumTableGroupBox.Location = New System.Drawing.Point(13, 550)
        Me.LithiumTableGroupBox.Name = "LithiumTableGroupBox"
        Me.LithiumTableGroupBox.Size = New System.Drawing.Size(251, 64)
        Me.LithiumTableGroupBox.TabIndex = 47
        Me.LithiumTableGroupBox.TabStop = False
        Me.LithiumTableGroupBox.Text = "Lithium cell capacity table"
        '
        'LithiumTableParametersLabel
        '
        Me.LithiumTableParametersLabel.AutoSize = True
        Me.LithiumTableParametersLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LithiumTableParametersLabel.Location = New System.Drawing.Point(12, 39)
        Me.LithiumTableParametersLabel.Name = "LithiumTableParametersLabel"
        Me.LithiumTableParametersLabel.Size = New System.Drawing.Size(160, 13)
        Me.LithiumTableParametersLabel.TabIndex = 1
        Me.LithiumTableParametersLabel.Text = "19Ah,  -20 .. +50°C,  0.1 .. 10mA"
        '
        'LithiumTableNameLabel
        '
        Me.LithiumTableNameLabel.AutoSize = True
        Me.LithiumTableNameLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LithiumTableNameLabel.Location = New System.Drawing.Point(12, 20)
        Me.LithiumTableNameLabel.Name = "LithiumTableNameLabel"
        Me.LithiumTableNameLabel.Size = New System.Drawing.Size(95, 13)
        Me.LithiumTableNameLabel.TabIndex = 0
        Me.LithiumTableNameLabel.Text = "TADIRAN TL4930"
        '
        'ExpansionPanel
        '
        Me.ExpansionPanel.Controls.Add(Me.ExpansionSignalsLevelWarningPictureBox)
        Me.ExpansionPanel.Controls.Add(Me.ExpansionSignalsDirWarningPictureBox)
        Me.ExpansionPanel.Controls.Add(Me.AnalogInputLevelWarningPictureBox)
        Me.ExpansionPanel.Controls.Add(Me.AnalogInputDirWarningPictureBox)
        Me.ExpansionPanel.Controls.Add(Me.DigitalInputLevelWarningPictureBox)
        Me.ExpansionPanel.Controls.Add(Me.DigitalInputDirWarningPictureBox)
        Me.ExpansionPanel.Controls.Add(Me.CompensateVoltageEnableWarningPictureBox)
        Me.ExpansionPanel.Controls.Add(Me.CompensateVoltageEnableTextBox)
        Me.ExpansionPanel.Controls.Add(Me.Label11)
        Me.ExpansionPanel.Controls.Add(Me.Label9)
        Me.ExpansionPanel.Controls.Add(Me.Label6)
        Me.ExpansionPanel.Controls.Add(Me.Label2)
        Me.ExpansionPanel.Controls.Add(Me.Channel1ComboBox)
        Me.ExpansionPanel.Controls.Add(Me.Label18)
        Me.ExpansionPanel.Controls.Add(Me.Label19)
        Me.ExpansionPanel.Controls.Add(Me.Label20)
        Me.ExpansionPanel.Controls.Add(Me.Label21)
        Me.ExpansionPanel.Controls.Add(Me.DigitalInputDirTextBox)
        Me.ExpansionPanel.Controls.Add(Me.Label22)
        Me.ExpansionPanel.Controls.Add(Me.DigitalInputLevelTextBox)
        Me.ExpansionPanel.Controls.Add(Me.Label24)
        Me.ExpansionPanel.Controls.Add(Me.AnalogInputDirTextBox)
        Me.ExpansionPanel.Controls.Add(Me.Label23)
        Me.ExpansionPanel.Controls.Add(Me.AnalogInputLevelTextBox)
        Me.ExpansionPanel.Controls.Add(Me.Label26)
        Me.ExpansionPanel.Controls.Add(Me.ExpansionSignalsDirTextBox)
        Me.ExpansionPanel.Controls.Add(Me.Label25)
        Me.ExpansionPanel.Controls.Add(Me.ExpansionSignalsLevelTextBox)
        Me.ExpansionPanel.Controls.Add(Me.Label34)
        Me.ExpansionPanel.Controls.Add(Me.Label27)
        Me.ExpansionPanel.Controls.Add(Me.Label33)
        Me.ExpansionPanel.Controls.Add(Me.ExpansionBoardComboBox)
        Me.ExpansionPanel.Controls.Add(Me.Label32)
        Me.ExpansionPanel.Controls.Add(Me.Label29)
        Me.ExpansionPanel.Controls.Add(Me.Label31)
        Me.ExpansionPanel.Controls.Add(Me.Label30)
        Me.ExpansionPanel.Location = New System.Drawing.Point(398, 15)
        Me.ExpansionPanel.Name = "ExpansionPanel"
        Me.ExpansionPanel.Size = New System.Drawing.Size(277, 216)
        Me.ExpansionPanel.TabIndex = 49
        '
        'ExpansionSignalsLevelWarningPictureBox
        '
        Me.ExpansionSignalsLevelWarningPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.ExpansionSignalsLevelWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExpansionSignalsLevelWarningPictureBox.Image = Global.DrameNex.My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.ExpansionSignalsLevelWarningPictureBox.Location = New System.Drawing.Point(247, 144)
        Me.ExpansionSignalsLevelWarningPictureBox.Name = "ExpansionSignalsLevelWarningPictureBox"
        Me.ExpansionSignalsLevelWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.ExpansionSignalsLevelWarningPictureBox.TabIndex = 73
        Me.ExpansionSignalsLevelWarningPictureBox.TabStop = False
        Me.ExpansionSignalsLevelWarningPictureBox.Visible = False
        '
        'ExpansionSignalsDirWarningPictureBox
        '
        Me.ExpansionSignalsDirWarningPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.ExpansionSignalsDirWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExpansionSignalsDirWarningPictureBox.Image = Global.DrameNex.My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.ExpansionSignalsDirWarningPictureBox.Location = New System.Drawing.Point(247, 120)
        Me.ExpansionSignalsDirWarningPictureBox.Name = "ExpansionSignalsDirWarningPictureBox"
        Me.ExpansionSignalsDirWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.ExpansionSignalsDirWarningPictureBox.TabIndex = 72
        Me.ExpansionSignalsDirWarningPictureBox.TabStop = False
        Me.ExpansionSignalsDirWarningPictureBox.Visible = False
        '
        'AnalogInputLevelWarningPictureBox
        '
        Me.AnalogInputLevelWarningPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.AnalogInputLevelWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AnalogInputLevelWarningPictureBox.Image = Global.DrameNex.My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.AnalogInputLevelWarningPictureBox.Location = New System.Drawing.Point(247, 72)
        Me.AnalogInputLevelWarningPictureBox.Name = "AnalogInputLevelWarningPictureBox"
        Me.AnalogInputLevelWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.AnalogInputLevelWarningPictureBox.TabIndex = 71
        Me.AnalogInputLevelWarningPictureBox.TabStop = False
        Me.AnalogInputLevelWarningPictureBox.Visible = False
        '
        'AnalogInputDirWarningPictureBox
        '
        Me.AnalogInputDirWarningPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.AnalogInputDirWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AnalogInputDirWarningPictureBox.Image = Global.DrameNex.My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.AnalogInputDirWarningPictureBox.Location = New System.Drawing.Point(247, 48)
        Me.AnalogInputDirWarningPictureBox.Name = "AnalogInputDirWarningPictureBox"
        Me.AnalogInputDirWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.AnalogInputDirWarningPictureBox.TabIndex = 70
        Me.AnalogInputDirWarningPictureBox.TabStop = False
        Me.AnalogInputDirWarningPictureBox.Visible = False
        '
        'DigitalInputLevelWarningPictureBox
        '
        Me.DigitalInputLevelWarningPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.DigitalInputLevelWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DigitalInputLevelWarningPictureBox.Image = Global.DrameNex.My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.DigitalInputLevelWarningPictureBox.Location = New System.Drawing.Point(247, 24)
        Me.DigitalInputLevelWarningPictureBox.Name = "DigitalInputLevelWarningPictureBox"
        Me.DigitalInputLevelWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.DigitalInputLevelWarningPictureBox.TabIndex = 69
        Me.DigitalInputLevelWarningPictureBox.TabStop = False
        Me.DigitalInputLevelWarningPictureBox.Visible = False
        '
        'DigitalInputDirWarningPictureBox
        '
        Me.DigitalInputDirWarningPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.DigitalInputDirWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DigitalInputDirWarningPictureBox.Image = Global.DrameNex.My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.DigitalInputDirWarningPictureBox.Location = New System.Drawing.Point(247, 0)
        Me.DigitalInputDirWarningPictureBox.Name = "DigitalInputDirWarningPictureBox"
        Me.DigitalInputDirWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.DigitalInputDirWarningPictureBox.TabIndex = 68
        Me.DigitalInputDirWarningPictureBox.TabStop = False
        Me.DigitalInputDirWarningPictureBox.Visible = False
        '
        'CompensateVoltageEnableWarningPictureBox
        '
        Me.CompensateVoltageEnableWarningPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.CompensateVoltageEnableWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CompensateVoltageEnableWarningPictureBox.Image = Global.DrameNex.My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.CompensateVoltageEnableWarningPictureBox.Location = New System.Drawing.Point(247, 96)
        Me.CompensateVoltageEnableWarningPictureBox.Name = "CompensateVoltageEnableWarningPictureBox"
        Me.CompensateVoltageEnableWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.CompensateVoltageEnableWarningPictureBox.TabIndex = 67
        Me.CompensateVoltageEnableWarningPictureBox.TabStop = False
        Me.CompensateVoltageEnableWarningPictureBox.Visible = False
        '
        'CompensateVoltageEnableTextBox
        '
        Me.CompensateVoltageEnableTextBox.Location = New System.Drawing.Point(172, 96)
        Me.CompensateVoltageEnableTextBox.MaxLength = 8
        Me.CompensateVoltageEnableTextBox.Name = "CompensateVoltageEnableTextBox"
        Me.CompensateVoltageEnableTextBox.Size = New System.Drawing.Size(59, 20)
        Me.CompensateVoltageEnableTextBox.TabIndex = 16
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(231, 99)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "b"
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(110, 99)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Enable=0"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(3, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Compensate voltage:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(3, 195)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Channel 1:"
        '
        'Channel1ComboBox
        '
        Me.Channel1ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Channel1ComboBox.FormattingEnabled = True
        Me.Channel1ComboBox.Location = New System.Drawing.Point(98, 192)
        Me.Channel1ComboBox.Name = "Channel1ComboBox"
        Me.Channel1ComboBox.Size = New System.Drawing.Size(166, 21)
        Me.Channel1ComboBox.TabIndex = 28
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(3, 3)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Digital inputs:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(3, 51)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(86, 13)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "Analogue inputs:"
        '
        'Label20
        '
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(103, 3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(63, 13)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Direction="
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(3, 123)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(94, 13)
        Me.Label21.TabIndex = 18
        Me.Label21.Text = "Expansion signals:"
        '
        'DigitalInputDirTextBox
        '
        Me.DigitalInputDirTextBox.Location = New System.Drawing.Point(172, 0)
        Me.DigitalInputDirTextBox.MaxLength = 8
        Me.DigitalInputDirTextBox.Name = "DigitalInputDirTextBox"
        Me.DigitalInputDirTextBox.Size = New System.Drawing.Size(59, 20)
        Me.DigitalInputDirTextBox.TabIndex = 2
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(103, 27)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(63, 13)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Level="
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DigitalInputLevelTextBox
        '
        Me.DigitalInputLevelTextBox.Location = New System.Drawing.Point(172, 24)
        Me.DigitalInputLevelTextBox.MaxLength = 8
        Me.DigitalInputLevelTextBox.Name = "DigitalInputLevelTextBox"
        Me.DigitalInputLevelTextBox.Size = New System.Drawing.Size(59, 20)
        Me.DigitalInputLevelTextBox.TabIndex = 5
        '
        'Label24
        '
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(103, 51)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(63, 13)
        Me.Label24.TabIndex = 8
        Me.Label24.Text = "Direction="
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'AnalogInputDirTextBox
        '
        Me.AnalogInputDirTextBox.Location = New System.Drawing.Point(172, 48)
        Me.AnalogInputDirTextBox.MaxLength = 8
        Me.AnalogInputDirTextBox.Name = "AnalogInputDirTextBox"
        Me.AnalogInputDirTextBox.Size = New System.Drawing.Size(59, 20)
        Me.AnalogInputDirTextBox.TabIndex = 9
        '
        'Label23
        '
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(103, 75)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(63, 13)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = "Level="
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'AnalogInputLevelTextBox
        '
        Me.AnalogInputLevelTextBox.Location = New System.Drawing.Point(172, 72)
        Me.AnalogInputLevelTextBox.MaxLength = 8
        Me.AnalogInputLevelTextBox.Name = "AnalogInputLevelTextBox"
        Me.AnalogInputLevelTextBox.Size = New System.Drawing.Size(59, 20)
        Me.AnalogInputLevelTextBox.TabIndex = 12
        '
        'Label26
        '
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(103, 123)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(63, 13)
        Me.Label26.TabIndex = 19
        Me.Label26.Text = "Direction="
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ExpansionSignalsDirTextBox
        '
        Me.ExpansionSignalsDirTextBox.Location = New System.Drawing.Point(172, 120)
        Me.ExpansionSignalsDirTextBox.MaxLength = 5
        Me.ExpansionSignalsDirTextBox.Name = "ExpansionSignalsDirTextBox"
        Me.ExpansionSignalsDirTextBox.Size = New System.Drawing.Size(46, 20)
        Me.ExpansionSignalsDirTextBox.TabIndex = 20
        '
        'Label25
        '
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(103, 147)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(63, 13)
        Me.Label25.TabIndex = 22
        Me.Label25.Text = "Level="
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ExpansionSignalsLevelTextBox
        '
        Me.ExpansionSignalsLevelTextBox.Location = New System.Drawing.Point(172, 144)
        Me.ExpansionSignalsLevelTextBox.MaxLength = 5
        Me.ExpansionSignalsLevelTextBox.Name = "ExpansionSignalsLevelTextBox"
        Me.ExpansionSignalsLevelTextBox.Size = New System.Drawing.Size(46, 20)
        Me.ExpansionSignalsLevelTextBox.TabIndex = 23
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(218, 147)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(13, 13)
        Me.Label34.TabIndex = 24
        Me.Label34.Text = "b"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(3, 171)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(89, 13)
        Me.Label27.TabIndex = 25
        Me.Label27.Text = "Expansion board:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(218, 123)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(13, 13)
        Me.Label33.TabIndex = 21
        Me.Label33.Text = "b"
        '
        'ExpansionBoardComboBox
        '
        Me.ExpansionBoardComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ExpansionBoardComboBox.FormattingEnabled = True
        Me.ExpansionBoardComboBox.Location = New System.Drawing.Point(98, 168)
        Me.ExpansionBoardComboBox.Name = "ExpansionBoardComboBox"
        Me.ExpansionBoardComboBox.Size = New System.Drawing.Size(166, 21)
        Me.ExpansionBoardComboBox.TabIndex = 26
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(231, 75)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(13, 13)
        Me.Label32.TabIndex = 13
        Me.Label32.Text = "b"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(231, 3)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(13, 13)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "b"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(231, 51)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(13, 13)
        Me.Label31.TabIndex = 10
        Me.Label31.Text = "b"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(231, 27)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(13, 13)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "b"
        '
        'TransducerPanel
        '
        Me.TransducerPanel.Controls.Add(Me.Label15)
        Me.TransducerPanel.Controls.Add(Me.Transducer1ComboBox)
        Me.TransducerPanel.Controls.Add(Me.Label16)
        Me.TransducerPanel.Controls.Add(Me.Transducer2ComboBox)
        Me.TransducerPanel.Controls.Add(Me.Transducer1CalNUD)
        Me.TransducerPanel.Controls.Add(Me.Transducer2CalNUD)
        Me.TransducerPanel.Controls.Add(Me.Range1Label)
        Me.TransducerPanel.Controls.Add(Me.Label38)
        Me.TransducerPanel.Controls.Add(Me.Label41)
        Me.TransducerPanel.Controls.Add(Me.Range2Label)
        Me.TransducerPanel.Controls.Add(Me.Transducer2RangeComboBox)
        Me.TransducerPanel.Controls.Add(Me.Transducer1RangeComboBox)
        Me.TransducerPanel.Location = New System.Drawing.Point(13, 495)
        Me.TransducerPanel.Name = "TransducerPanel"
        Me.TransducerPanel.Size = New System.Drawing.Size(532, 47)
        Me.TransducerPanel.TabIndex = 46
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(3, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(105, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Digital Transducer 1:"
        '
        'Transducer1ComboBox
        '
        Me.Transducer1ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Transducer1ComboBox.FormattingEnabled = True
        Me.Transducer1ComboBox.Location = New System.Drawing.Point(140, 0)
        Me.Transducer1ComboBox.Name = "Transducer1ComboBox"
        Me.Transducer1ComboBox.Size = New System.Drawing.Size(78, 21)
        Me.Transducer1ComboBox.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(3, 27)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(105, 13)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Digital Transducer 2:"
        '
        'Transducer2ComboBox
        '
        Me.Transducer2ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Transducer2ComboBox.FormattingEnabled = True
        Me.Transducer2ComboBox.Location = New System.Drawing.Point(140, 24)
        Me.Transducer2ComboBox.Name = "Transducer2ComboBox"
        Me.Transducer2ComboBox.Size = New System.Drawing.Size(78, 21)
        Me.Transducer2ComboBox.TabIndex = 7
        '
        'Transducer1CalNUD
        '
        Me.Transducer1CalNUD.Location = New System.Drawing.Point(441, 0)
        Me.Transducer1CalNUD.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.Transducer1CalNUD.Name = "Transducer1CalNUD"
        Me.Transducer1CalNUD.Size = New System.Drawing.Size(58, 20)
        Me.Transducer1CalNUD.TabIndex = 5
        Me.Transducer1CalNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Transducer2CalNUD
        '
        Me.Transducer2CalNUD.Location = New System.Drawing.Point(441, 25)
        Me.Transducer2CalNUD.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.Transducer2CalNUD.Name = "Transducer2CalNUD"
        Me.Transducer2CalNUD.Size = New System.Drawing.Size(58, 20)
        Me.Transducer2CalNUD.TabIndex = 11
        Me.Transducer2CalNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Range1Label
        '
        Me.Range1Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Range1Label.Location = New System.Drawing.Point(224, 3)
        Me.Range1Label.Name = "Range1Label"
        Me.Range1Label.Size = New System.Drawing.Size(52, 13)
        Me.Range1Label.TabIndex = 2
        Me.Range1Label.Text = "Range="
        Me.Range1Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label38
        '
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(400, 27)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(35, 13)
        Me.Label38.TabIndex = 10
        Me.Label38.Text = "Cal="
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label41
        '
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(400, 3)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(35, 13)
        Me.Label41.TabIndex = 4
        Me.Label41.Text = "Cal="
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Range2Label
        '
        Me.Range2Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Range2Label.Location = New System.Drawing.Point(224, 27)
        Me.Range2Label.Name = "Range2Label"
        Me.Range2Label.Size = New System.Drawing.Size(52, 13)
        Me.Range2Label.TabIndex = 8
        Me.Range2Label.Text = "Range="
        Me.Range2Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Transducer2RangeComboBox
        '
        Me.Transducer2RangeComboBox.FormattingEnabled = True
        Me.Transducer2RangeComboBox.Location = New System.Drawing.Point(282, 24)
        Me.Transducer2RangeComboBox.Name = "Transducer2RangeComboBox"
        Me.Transducer2RangeComboBox.Size = New System.Drawing.Size(112, 21)
        Me.Transducer2RangeComboBox.TabIndex = 9
        '
        'Transducer1RangeComboBox
        '
        Me.Transducer1RangeComboBox.FormattingEnabled = True
        Me.Transducer1RangeComboBox.Location = New System.Drawing.Point(282, 0)
        Me.Transducer1RangeComboBox.Name = "Transducer1RangeComboBox"
        Me.Transducer1RangeComboBox.Size = New System.Drawing.Size(112, 21)
        Me.Transducer1RangeComboBox.TabIndex = 3
        '
        'CurrentCalUnitsLabel
        '
        Me.CurrentCalUnitsLabel.AutoSize = True
        Me.CurrentCalUnitsLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CurrentCalUnitsLabel.Location = New System.Drawing.Point(213, 65)
        Me.CurrentCalUnitsLabel.Name = "CurrentCalUnitsLabel"
        Me.CurrentCalUnitsLabel.Size = New System.Drawing.Size(20, 13)
        Me.CurrentCalUnitsLabel.TabIndex = 7
        Me.CurrentCalUnitsLabel.Text = "µA"
        '
        'SwitchingConverterLabel
        '
        Me.SwitchingConverterLabel.AutoSize = True
        Me.SwitchingConverterLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SwitchingConverterLabel.Location = New System.Drawing.Point(16, 354)
        Me.SwitchingConverterLabel.Name = "SwitchingConverterLabel"
        Me.SwitchingConverterLabel.Size = New System.Drawing.Size(123, 13)
        Me.SwitchingConverterLabel.TabIndex = 31
        Me.SwitchingConverterLabel.Text = "Converter (fuel-gauging):"
        '
        'SwitchingConverterComboBox
        '
        Me.SwitchingConverterComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SwitchingConverterComboBox.FormattingEnabled = True
        Me.SwitchingConverterComboBox.Items.AddRange(New Object() {"Disabled", "Enabled"})
        Me.SwitchingConverterComboBox.Location = New System.Drawing.Point(153, 351)
        Me.SwitchingConverterComboBox.Name = "SwitchingConverterComboBox"
        Me.SwitchingConverterComboBox.Size = New System.Drawing.Size(78, 21)
        Me.SwitchingConverterComboBox.TabIndex = 32
        '
        'CPLDPowerCheckBox
        '
        Me.CPLDPowerCheckBox.AutoSize = True
        Me.CPLDPowerCheckBox.Location = New System.Drawing.Point(237, 353)
        Me.CPLDPowerCheckBox.Name = "CPLDPowerCheckBox"
        Me.CPLDPowerCheckBox.Size = New System.Drawing.Size(86, 17)
        Me.CPLDPowerCheckBox.TabIndex = 33
        Me.CPLDPowerCheckBox.Text = "CPLD power"
        Me.CPLDPowerCheckBox.UseVisualStyleBackColor = True
        '
        'WITSComboBox
        '
        Me.WITSComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WITSComboBox.FormattingEnabled = True
        Me.WITSComboBox.Items.AddRange(New Object() {"Yes", "No"})
        Me.WITSComboBox.Location = New System.Drawing.Point(153, 207)
        Me.WITSComboBox.Name = "WITSComboBox"
        Me.WITSComboBox.Size = New System.Drawing.Size(54, 21)
        Me.WITSComboBox.TabIndex = 20
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(16, 210)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(107, 13)
        Me.Label42.TabIndex = 19
        Me.Label42.Text = "WITS app in modem:"
        '
        'VrefLiveUpdateCheckBox
        '
        Me.VrefLiveUpdateCheckBox.AutoSize = True
        Me.VrefLiveUpdateCheckBox.Location = New System.Drawing.Point(205, 42)
        Me.VrefLiveUpdateCheckBox.Name = "VrefLiveUpdateCheckBox"
        Me.VrefLiveUpdateCheckBox.Size = New System.Drawing.Size(82, 17)
        Me.VrefLiveUpdateCheckBox.TabIndex = 4
        Me.VrefLiveUpdateCheckBox.Text = "Live update"
        Me.VrefLiveUpdateCheckBox.UseVisualStyleBackColor = True
        '
        'InternalAntComboBox
        '
        Me.InternalAntComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.InternalAntComboBox.FormattingEnabled = True
        Me.InternalAntComboBox.Items.AddRange(New Object() {"QUAD: 850,900,1800,1900", "TRI: 850,900,2100", "PENT: 850,900,1800,1900,2100", "OCTA: 698-960,1710-2200,2500-2700", "Not fitted"})
        Me.InternalAntComboBox.Location = New System.Drawing.Point(153, 399)
        Me.InternalAntComboBox.Name = "InternalAntComboBox"
        Me.InternalAntComboBox.Size = New System.Drawing.Size(215, 21)
        Me.InternalAntComboBox.TabIndex = 38
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(16, 402)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(87, 13)
        Me.Label39.TabIndex = 37
        Me.Label39.Text = "Internal antenna:"
        '
        'OptionsCheckBox
        '
        Me.OptionsCheckBox.AutoSize = True
        Me.OptionsCheckBox.Location = New System.Drawing.Point(56, 635)
        Me.OptionsCheckBox.Name = "OptionsCheckBox"
        Me.OptionsCheckBox.Size = New System.Drawing.Size(338, 17)
        Me.OptionsCheckBox.TabIndex = 54
        Me.OptionsCheckBox.Text = "Only allow editing of logger individuation and sub-assembly options"
        Me.OptionsCheckBox.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(16, 162)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(105, 13)
        Me.Label28.TabIndex = 15
        Me.Label28.Text = "Modem connectivity:"
        '
        'DisplayComboBox
        '
        Me.DisplayComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DisplayComboBox.FormattingEnabled = True
        Me.DisplayComboBox.Location = New System.Drawing.Point(153, 447)
        Me.DisplayComboBox.Name = "DisplayComboBox"
        Me.DisplayComboBox.Size = New System.Drawing.Size(215, 21)
        Me.DisplayComboBox.TabIndex = 42
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(16, 450)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 13)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "Display:"
        '
        'InternalTempComboBox
        '
        Me.InternalTempComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.InternalTempComboBox.FormattingEnabled = True
        Me.InternalTempComboBox.Location = New System.Drawing.Point(153, 423)
        Me.InternalTempComboBox.Name = "InternalTempComboBox"
        Me.InternalTempComboBox.Size = New System.Drawing.Size(215, 21)
        Me.InternalTempComboBox.TabIndex = 40
        '
        'InternalTempLabel
        '
        Me.InternalTempLabel.AutoSize = True
        Me.InternalTempLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InternalTempLabel.Location = New System.Drawing.Point(16, 426)
        Me.InternalTempLabel.Name = "InternalTempLabel"
        Me.InternalTempLabel.Size = New System.Drawing.Size(104, 13)
        Me.InternalTempLabel.TabIndex = 39
        Me.InternalTempLabel.Text = "Internal temperature:"
        '
        'ExternalAntComboBox
        '
        Me.ExternalAntComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ExternalAntComboBox.FormattingEnabled = True
        Me.ExternalAntComboBox.Items.AddRange(New Object() {"Yes", "No"})
        Me.ExternalAntComboBox.Location = New System.Drawing.Point(153, 327)
        Me.ExternalAntComboBox.Name = "ExternalAntComboBox"
        Me.ExternalAntComboBox.Size = New System.Drawing.Size(54, 21)
        Me.ExternalAntComboBox.TabIndex = 30
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(16, 330)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(122, 13)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "External antenna option:"
        '
        'LocalCommsComboBox
        '
        Me.LocalCommsComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LocalCommsComboBox.FormattingEnabled = True
        Me.LocalCommsComboBox.Items.AddRange(New Object() {"Yes", "No"})
        Me.LocalCommsComboBox.Location = New System.Drawing.Point(153, 303)
        Me.LocalCommsComboBox.Name = "LocalCommsComboBox"
        Me.LocalCommsComboBox.Size = New System.Drawing.Size(54, 21)
        Me.LocalCommsComboBox.TabIndex = 28
        '
        'LocalCommsLabel
        '
        Me.LocalCommsLabel.AutoSize = True
        Me.LocalCommsLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LocalCommsLabel.Location = New System.Drawing.Point(16, 306)
        Me.LocalCommsLabel.Name = "LocalCommsLabel"
        Me.LocalCommsLabel.Size = New System.Drawing.Size(123, 13)
        Me.LocalCommsLabel.TabIndex = 27
        Me.LocalCommsLabel.Text = "Local comms connector:"
        '
        'MagneticSensorComboBox
        '
        Me.MagneticSensorComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MagneticSensorComboBox.FormattingEnabled = True
        Me.MagneticSensorComboBox.Items.AddRange(New Object() {"Yes", "No"})
        Me.MagneticSensorComboBox.Location = New System.Drawing.Point(153, 279)
        Me.MagneticSensorComboBox.Name = "MagneticSensorComboBox"
        Me.MagneticSensorComboBox.Size = New System.Drawing.Size(54, 21)
        Me.MagneticSensorComboBox.TabIndex = 26
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(16, 282)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 13)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Magnetic sensor:"
        '
        'ReguloGroupBox
        '
        Me.ReguloGroupBox.Controls.Add(Me.ReguloOptionsPanel)
        Me.ReguloGroupBox.Controls.Add(Me.Transducer3Panel)
        Me.ReguloGroupBox.Location = New System.Drawing.Point(399, 238)
        Me.ReguloGroupBox.Name = "ReguloGroupBox"
        Me.ReguloGroupBox.Size = New System.Drawing.Size(265, 174)
        Me.ReguloGroupBox.TabIndex = 52
        Me.ReguloGroupBox.TabStop = False
        Me.ReguloGroupBox.Tag = ""
        Me.ReguloGroupBox.Text = "Regulo"
        Me.ReguloGroupBox.Visible = False
        '
        'ReguloOptionsPanel
        '
        Me.ReguloOptionsPanel.Controls.Add(Me.ReguloOptionsCheckedComboBox)
        Me.ReguloOptionsPanel.Controls.Add(Me.ReguloModeComboBox)
        Me.ReguloOptionsPanel.Controls.Add(Me.ReguloModeLabel)
        Me.ReguloOptionsPanel.Controls.Add(Me.ReguloOptionsLabel)
        Me.ReguloOptionsPanel.Location = New System.Drawing.Point(1, 18)
        Me.ReguloOptionsPanel.Name = "ReguloOptionsPanel"
        Me.ReguloOptionsPanel.Size = New System.Drawing.Size(259, 73)
        Me.ReguloOptionsPanel.TabIndex = 0
        '
        'ReguloOptionsCheckedComboBox
        '
        Me.ReguloOptionsCheckedComboBox.ContextMenuStrip = Me.ReguloOptionsContextMenuStrip
        Me.ReguloOptionsCheckedComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ReguloOptionsCheckedComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReguloOptionsCheckedComboBox.FormattingEnabled = True
        Me.ReguloOptionsCheckedComboBox.Location = New System.Drawing.Point(7, 45)
        Me.ReguloOptionsCheckedComboBox.Name = "ReguloOptionsCheckedComboBox"
        Me.ReguloOptionsCheckedComboBox.Size = New System.Drawing.Size(249, 21)
        Me.ReguloOptionsCheckedComboBox.TabIndex = 3
        '
        'ReguloOptionsContextMenuStrip
        '
        Me.ReguloOptionsContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearAllToolStripMenuItem, Me.AddAllToolStripMenuItem, Me.ToolStripSeparator1, Me.CreateReguloLicenceKeyToolStripMenuItem})
        Me.ReguloOptionsContextMenuStrip.Name = "ReguloOptionsContextMenuStrip"
        Me.ReguloOptionsContextMenuStrip.ShowImageMargin = False
        Me.ReguloOptionsContextMenuStrip.Size = New System.Drawing.Size(149, 76)
        '
        'ClearAllToolStripMenuItem
        '
        Me.ClearAllToolStripMenuItem.Name = "ClearAllToolStripMenuItem"
        Me.ClearAllToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.ClearAllToolStripMenuItem.Text = "Clear All"
        '
        'AddAllToolStripMenuItem
        '
        Me.AddAllToolStripMenuItem.Name = "AddAllToolStripMenuItem"
        Me.AddAllToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.AddAllToolStripMenuItem.Text = "Add All"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(145, 6)
        '
        'CreateReguloLicenceKeyToolStripMenuItem
        '
        Me.CreateReguloLicenceKeyToolStripMenuItem.Name = "CreateReguloLicenceKeyToolStripMenuItem"
        Me.CreateReguloLicenceKeyToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.CreateReguloLicenceKeyToolStripMenuItem.Text = "Create Licence Key"
        '
        'ReguloModeComboBox
        '
        Me.ReguloModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReguloModeComboBox.FormattingEnabled = True
        Me.ReguloModeComboBox.Location = New System.Drawing.Point(96, -1)
        Me.ReguloModeComboBox.Name = "ReguloModeComboBox"
        Me.ReguloModeComboBox.Size = New System.Drawing.Size(78, 21)
        Me.ReguloModeComboBox.TabIndex = 1
        '
        'ReguloModeLabel
        '
        Me.ReguloModeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ReguloModeLabel.Location = New System.Drawing.Point(49, 2)
        Me.ReguloModeLabel.Name = "ReguloModeLabel"
        Me.ReguloModeLabel.Size = New System.Drawing.Size(41, 13)
        Me.ReguloModeLabel.TabIndex = 0
        Me.ReguloModeLabel.Text = "Mode:"
        Me.ReguloModeLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ReguloOptionsLabel
        '
        Me.ReguloOptionsLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ReguloOptionsLabel.Location = New System.Drawing.Point(3, 27)
        Me.ReguloOptionsLabel.Name = "ReguloOptionsLabel"
        Me.ReguloOptionsLabel.Size = New System.Drawing.Size(57, 13)
        Me.ReguloOptionsLabel.TabIndex = 2
        Me.ReguloOptionsLabel.Text = "Options:"
        Me.ReguloOptionsLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Transducer3Panel
        '
        Me.Transducer3Panel.Controls.Add(Me.Transducer3ComboBox)
        Me.Transducer3Panel.Controls.Add(Me.Transducer3CalNUD)
        Me.Transducer3Panel.Controls.Add(Me.Label37)
        Me.Transducer3Panel.Controls.Add(Me.Label17)
        Me.Transducer3Panel.Controls.Add(Me.Transducer3RangeComboBox)
        Me.Transducer3Panel.Controls.Add(Me.Range3Label)
        Me.Transducer3Panel.Location = New System.Drawing.Point(1, 93)
        Me.Transducer3Panel.Name = "Transducer3Panel"
        Me.Transducer3Panel.Size = New System.Drawing.Size(229, 76)
        Me.Transducer3Panel.TabIndex = 1
        '
        'Transducer3ComboBox
        '
        Me.Transducer3ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Transducer3ComboBox.FormattingEnabled = True
        Me.Transducer3ComboBox.Location = New System.Drawing.Point(96, 3)
        Me.Transducer3ComboBox.Name = "Transducer3ComboBox"
        Me.Transducer3ComboBox.Size = New System.Drawing.Size(78, 21)
        Me.Transducer3ComboBox.TabIndex = 1
        '
        'Transducer3CalNUD
        '
        Me.Transducer3CalNUD.Location = New System.Drawing.Point(96, 51)
        Me.Transducer3CalNUD.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.Transducer3CalNUD.Name = "Transducer3CalNUD"
        Me.Transducer3CalNUD.Size = New System.Drawing.Size(58, 20)
        Me.Transducer3CalNUD.TabIndex = 5
        Me.Transducer3CalNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label37
        '
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(55, 52)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(35, 13)
        Me.Label37.TabIndex = 4
        Me.Label37.Text = "Cal="
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(17, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(73, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Transducer 3:"
        '
        'Transducer3RangeComboBox
        '
        Me.Transducer3RangeComboBox.FormattingEnabled = True
        Me.Transducer3RangeComboBox.Location = New System.Drawing.Point(96, 27)
        Me.Transducer3RangeComboBox.Name = "Transducer3RangeComboBox"
        Me.Transducer3RangeComboBox.Size = New System.Drawing.Size(112, 21)
        Me.Transducer3RangeComboBox.TabIndex = 3
        '
        'Range3Label
        '
        Me.Range3Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Range3Label.Location = New System.Drawing.Point(38, 30)
        Me.Range3Label.Name = "Range3Label"
        Me.Range3Label.Size = New System.Drawing.Size(52, 13)
        Me.Range3Label.TabIndex = 2
        Me.Range3Label.Text = "Range="
        Me.Range3Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MSFMGroupBox
        '
        Me.MSFMGroupBox.Controls.Add(Me.MSFMModeComboBox)
        Me.MSFMGroupBox.Controls.Add(Me.Label1)
        Me.MSFMGroupBox.Location = New System.Drawing.Point(395, 238)
        Me.MSFMGroupBox.Name = "MSFMGroupBox"
        Me.MSFMGroupBox.Size = New System.Drawing.Size(269, 49)
        Me.MSFMGroupBox.TabIndex = 53
        Me.MSFMGroupBox.TabStop = False
        Me.MSFMGroupBox.Tag = ""
        Me.MSFMGroupBox.Text = "MSFM"
        Me.MSFMGroupBox.Visible = False
        '
        'MSFMModeComboBox
        '
        Me.MSFMModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MSFMModeComboBox.FormattingEnabled = True
        Me.MSFMModeComboBox.Items.AddRange(New Object() {"Dual Encoder", "Encoder + GPI"})
        Me.MSFMModeComboBox.Location = New System.Drawing.Point(101, 17)
        Me.MSFMModeComboBox.Name = "MSFMModeComboBox"
        Me.MSFMModeComboBox.Size = New System.Drawing.Size(151, 21)
        Me.MSFMModeComboBox.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(54, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mode:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HiResVoltageGroupBox
        '
        Me.HiResVoltageGroupBox.Controls.Add(Me.CalibrateU8CEBButton)
        Me.HiResVoltageGroupBox.Controls.Add(Me.Exp8ChCalLiveUpdateCheckBox)
        Me.HiResVoltageGroupBox.Controls.Add(Me.Label36)
        Me.HiResVoltageGroupBox.Controls.Add(Me.Label35)
        Me.HiResVoltageGroupBox.Controls.Add(Me.Exp8ChOffsetCalNUD)
        Me.HiResVoltageGroupBox.Controls.Add(Me.Exp8ChVoltageCalNUD)
        Me.HiResVoltageGroupBox.Location = New System.Drawing.Point(395, 238)
        Me.HiResVoltageGroupBox.Name = "HiResVoltageGroupBox"
        Me.HiResVoltageGroupBox.Size = New System.Drawing.Size(251, 106)
        Me.HiResVoltageGroupBox.TabIndex = 51
        Me.HiResVoltageGroupBox.TabStop = False
        Me.HiResVoltageGroupBox.Text = "High-Resolution Voltage"
        Me.HiResVoltageGroupBox.Visible = False
        '
        'CalibrateU8CEBButton
        '
        Me.CalibrateU8CEBButton.Location = New System.Drawing.Point(97, 75)
        Me.CalibrateU8CEBButton.Name = "CalibrateU8CEBButton"
        Me.CalibrateU8CEBButton.Size = New System.Drawing.Size(75, 23)
        Me.CalibrateU8CEBButton.TabIndex = 5
        Me.CalibrateU8CEBButton.Text = "Calibrate"
        Me.CalibrateU8CEBButton.UseVisualStyleBackColor = True
        '
        'Exp8ChCalLiveUpdateCheckBox
        '
        Me.Exp8ChCalLiveUpdateCheckBox.AutoSize = True
        Me.Exp8ChCalLiveUpdateCheckBox.Location = New System.Drawing.Point(165, 38)
        Me.Exp8ChCalLiveUpdateCheckBox.Name = "Exp8ChCalLiveUpdateCheckBox"
        Me.Exp8ChCalLiveUpdateCheckBox.Size = New System.Drawing.Size(82, 17)
        Me.Exp8ChCalLiveUpdateCheckBox.TabIndex = 4
        Me.Exp8ChCalLiveUpdateCheckBox.Text = "Live update"
        Me.Exp8ChCalLiveUpdateCheckBox.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(10, 49)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(89, 13)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "Offset calibration:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(10, 25)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(97, 13)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "Voltage calibration:"
        '
        'Exp8ChOffsetCalNUD
        '
        Me.Exp8ChOffsetCalNUD.Location = New System.Drawing.Point(113, 47)
        Me.Exp8ChOffsetCalNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Exp8ChOffsetCalNUD.Name = "Exp8ChOffsetCalNUD"
        Me.Exp8ChOffsetCalNUD.Size = New System.Drawing.Size(46, 20)
        Me.Exp8ChOffsetCalNUD.TabIndex = 3
        Me.Exp8ChOffsetCalNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Exp8ChVoltageCalNUD
        '
        Me.Exp8ChVoltageCalNUD.Location = New System.Drawing.Point(113, 23)
        Me.Exp8ChVoltageCalNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Exp8ChVoltageCalNUD.Name = "Exp8ChVoltageCalNUD"
        Me.Exp8ChVoltageCalNUD.Size = New System.Drawing.Size(46, 20)
        Me.Exp8ChVoltageCalNUD.TabIndex = 1
        Me.Exp8ChVoltageCalNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'HardwareBuildForm_C4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(685, 666)
        Me.Controls.Add(Me.FormPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HardwareBuildForm_C4"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.VoltageCalNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CurrentCalNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClockCalNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FormPanel.ResumeLayout(False)
        Me.FormPanel.PerformLayout()
        Me.MCRBypassContextMenuStrip.ResumeLayout(False)
        Me.AlkalineTableGroupBox.ResumeLayout(False)
        Me.AlkalineTableGroupBox.PerformLayout()
        Me.LithiumTableGroupBox.ResumeLayout(False)
        Me.LithiumTableGroupBox.PerformLayout()
        Me.ExpansionPanel.ResumeLayout(False)
        Me.ExpansionPanel.PerformLayout()
        CType(Me.ExpansionSignalsLevelWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExpansionSignalsDirWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnalogInputLevelWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnalogInputDirWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DigitalInputLevelWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DigitalInputDirWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CompensateVoltageEnableWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TransducerPanel.ResumeLayout(False)
        Me.TransducerPanel.PerformLayout()
        CType(Me.Transducer1CalNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Transducer2CalNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ReguloGroupBox.ResumeLayout(False)
        Me.ReguloOptionsPanel.ResumeLayout(False)
        Me.ReguloOptionsContextMenuStrip.ResumeLayout(False)
        Me.Transducer3Panel.ResumeLayout(False)
        Me.Transducer3Panel.PerformLayout()
        CType(Me.Transducer3CalNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MSFMGroupBox.ResumeLayout(False)
        Me.HiResVoltageGroupBox.ResumeLayout(False)
        Me.HiResVoltageGroupBox.PerformLayout()
        CType(Me.Exp8ChOffsetCalNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Exp8ChVoltageCalNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
