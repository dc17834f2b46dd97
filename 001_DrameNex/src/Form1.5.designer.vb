Partial Class Form1
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.UDPtoServer2AndCSDToolStripMenuItem.Name = "UDPtoServer2AndCSDToolStripMenuItem"
        Me.UDPtoServer2AndCSDToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.UDPtoServer2AndCSDToolStripMenuItem.Text = "UDP > Server > Controller | CSD > Controller"
        '
        'TCPtoServer2ToolStripMenuItem
        '
        Me.TCPtoServer2ToolStripMenuItem.Name = "TCPtoServer2ToolStripMenuItem"
        Me.TCPtoServer2ToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.TCPtoServer2ToolStripMenuItem.Text = "TCP > Server > Controller"
        '
        'TCPtoServer2AndCSDToolStripMenuItem
        '
        Me.TCPtoServer2AndCSDToolStripMenuItem.Name = "TCPtoServer2AndCSDToolStripMenuItem"
        Me.TCPtoServer2AndCSDToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.TCPtoServer2AndCSDToolStripMenuItem.Text = "TCP > Server > Controller | CSD > Controller"
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(9, 84)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(23, 13)
        Me.Label39.TabIndex = 6
        Me.Label39.Text = "+ "
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(12, 6)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(20, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "+ "
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PagerSMS5TextBox
        '
        Me.PagerSMS5TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.PagerSMS5TextBox.ContextMenuStrip = Me.MSISDNContextMenuStrip
        Me.PagerSMS5TextBox.Location = New System.Drawing.Point(38, 78)
        Me.PagerSMS5TextBox.MaxLength = 16
        Me.PagerSMS5TextBox.Name = "PagerSMS5TextBox"
        Me.PagerSMS5TextBox.Size = New System.Drawing.Size(125, 20)
        Me.PagerSMS5TextBox.TabIndex = 7
        '
        'PagerSMS3TextBox
        '
        Me.PagerSMS3TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.PagerSMS3TextBox.ContextMenuStrip = Me.MSISDNContextMenuStrip
        Me.PagerSMS3TextBox.Location = New System.Drawing.Point(38, 28)
        Me.PagerSMS3TextBox.MaxLength = 16
        Me.PagerSMS3TextBox.Name = "PagerSMS3TextBox"
        Me.PagerSMS3TextBox.Size = New System.Drawing.Size(125, 20)
        Me.PagerSMS3TextBox.TabIndex = 3
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(9, 58)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(23, 13)
        Me.Label38.TabIndex = 4
        Me.Label38.Text = "+ "
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(9, 32)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(23, 13)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "+ "
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PagerSMS4TextBox
        '
        Me.PagerSMS4TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.PagerSMS4TextBox.ContextMenuStrip = Me.MSISDNContextMenuStrip
        Me.PagerSMS4TextBox.Location = New System.Drawing.Point(38, 53)
        Me.PagerSMS4TextBox.MaxLength = 16
        Me.PagerSMS4TextBox.Name = "PagerSMS4TextBox"
        Me.PagerSMS4TextBox.Size = New System.Drawing.Size(125, 20)
        Me.PagerSMS4TextBox.TabIndex = 5
        '
        'DevProfileDateTimePicker
        '
        Me.DevProfileDateTimePicker.CustomFormat = "HH:mm"
        Me.DevProfileDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DevProfileDateTimePicker.Location = New System.Drawing.Point(177, 45)
        Me.DevProfileDateTimePicker.Name = "DevProfileDateTimePicker"
        Me.DevProfileDateTimePicker.ShowUpDown = True
        Me.DevProfileDateTimePicker.Size = New System.Drawing.Size(58, 20)
        Me.DevProfileDateTimePicker.TabIndex = 3
        Me.DevProfileDateTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'LPnumberNUD
        '
        Me.LPnumberNUD.Location = New System.Drawing.Point(177, 21)
        Me.LPnumberNUD.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.LPnumberNUD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.LPnumberNUD.Name = "LPnumberNUD"
        Me.LPnumberNUD.Size = New System.Drawing.Size(48, 20)
        Me.LPnumberNUD.TabIndex = 1
        Me.LPnumberNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LPnumberNUD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'PagerSMS1TextBox
        '
        Me.PagerSMS1TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.PagerSMS1TextBox.ContextMenuStrip = Me.MSISDNContextMenuStrip
        Me.PagerSMS1TextBox.Location = New System.Drawing.Point(373, 20)
        Me.PagerSMS1TextBox.MaxLength = 16
        Me.PagerSMS1TextBox.Name = "PagerSMS1TextBox"
        Me.PagerSMS1TextBox.Size = New System.Drawing.Size(125, 20)
        Me.PagerSMS1TextBox.TabIndex = 5
        '
        'SendDevProfCheckBox
        '
        Me.SendDevProfCheckBox.AutoSize = True
        Me.SendDevProfCheckBox.Location = New System.Drawing.Point(20, 48)
        Me.SendDevProfCheckBox.Name = "SendDevProfCheckBox"
        Me.SendDevProfCheckBox.Size = New System.Drawing.Size(143, 17)
        Me.SendDevProfCheckBox.TabIndex = 2
        Me.SendDevProfCheckBox.Text = "Send deviation profile at:"
        Me.SendDevProfCheckBox.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(274, 23)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(93, 13)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "Send msg to:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C4_RCAdvancedTab
        '
        Me.C4_RCAdvancedTab.BackColor = System.Drawing.Color.Transparent
        Me.C4_RCAdvancedTab.Controls.Add(Me.Label108)
        Me.C4_RCAdvancedTab.Controls.Add(Me.CGCLASSModeComboBox)
        Me.C4_RCAdvancedTab.Location = New System.Drawing.Point(4, 22)
        Me.C4_RCAdvancedTab.Name = "C4_RCAdvancedTab"
        Me.C4_RCAdvancedTab.Padding = New System.Windows.Forms.Padding(3)
        Me.C4_RCAdvancedTab.Size = New System.Drawing.Size(582, 219)
        Me.C4_RCAdvancedTab.TabIndex = 4
        Me.C4_RCAdvancedTab.Text = "Advanced"
        '
        'Label108
        '
        Me.Label108.Location = New System.Drawing.Point(35, 24)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(190, 13)
        Me.Label108.TabIndex = 0
        Me.Label108.Text = "Force class A/B instead of CC or CG:"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CGCLASSModeComboBox
        '
        Me.CGCLASSModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CGCLASSModeComboBox.FormattingEnabled = True
        Me.CGCLASSModeComboBox.Items.AddRange(New Object() {"Disabled", "After certain network errors", "Always", "When starting logging, and after certain network errors"})
        Me.CGCLASSModeComboBox.Location = New System.Drawing.Point(231, 21)
        Me.CGCLASSModeComboBox.Name = "CGCLASSModeComboBox"
        Me.CGCLASSModeComboBox.Size = New System.Drawing.Size(294, 21)
        Me.CGCLASSModeComboBox.TabIndex = 1
        '
        'C4_RegularCheckBox
        '
        Me.C4_RegularCheckBox.AutoSize = True
        Me.C4_RegularCheckBox.Location = New System.Drawing.Point(45, 37)
        Me.C4_RegularCheckBox.Name = "C4_RegularCheckBox"
        Me.C4_RegularCheckBox.Size = New System.Drawing.Size(139, 17)
        Me.C4_RegularCheckBox.TabIndex = 4
        Me.C4_RegularCheckBox.Text = "Operate modem every..."
        Me.C4_RegularCheckBox.UseVisualStyleBackColor = True
        '
        'C4_RegularIntervalComboBox
        '
        Me.C4_RegularIntervalComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C4_RegularIntervalComboBox.FormattingEnabled = True
        Me.C4_RegularIntervalComboBox.Items.AddRange(New Object() {"Day", "Week", "Month"})
        Me.C4_RegularIntervalComboBox.Location = New System.Drawing.Point(189, 34)
        Me.C4_RegularIntervalComboBox.Name = "C4_RegularIntervalComboBox"
        Me.C4_RegularIntervalComboBox.Size = New System.Drawing.Size(66, 21)
        Me.C4_RegularIntervalComboBox.TabIndex = 5
        '
        'C4_RegularWakeupTimePicker
        '
        Me.C4_RegularWakeupTimePicker.CustomFormat = "HH:mm"
        Me.C4_RegularWakeupTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.C4_RegularWakeupTimePicker.Location = New System.Drawing.Point(289, 34)
        Me.C4_RegularWakeupTimePicker.Name = "C4_RegularWakeupTimePicker"
        Me.C4_RegularWakeupTimePicker.ShowUpDown = True
        Me.C4_RegularWakeupTimePicker.Size = New System.Drawing.Size(58, 20)
        Me.C4_RegularWakeupTimePicker.TabIndex = 7
        Me.C4_RegularWakeupTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'C4_RegularDayLabel
        '
        Me.C4_RegularDayLabel.Location = New System.Drawing.Point(350, 37)
        Me.C4_RegularDayLabel.Name = "C4_RegularDayLabel"
        Me.C4_RegularDayLabel.Size = New System.Drawing.Size(27, 13)
        Me.C4_RegularDayLabel.TabIndex = 8
        Me.C4_RegularDayLabel.Text = "on"
        Me.C4_RegularDayLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'C4_RegularTimeLabel
        '
        Me.C4_RegularTimeLabel.Location = New System.Drawing.Point(261, 37)
        Me.C4_RegularTimeLabel.Name = "C4_RegularTimeLabel"
        Me.C4_RegularTimeLabel.Size = New System.Drawing.Size(22, 13)
        Me.C4_RegularTimeLabel.TabIndex = 6
        Me.C4_RegularTimeLabel.Text = "at"
        Me.C4_RegularTimeLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'C4_RegularDayComboBox
        '
        Me.C4_RegularDayComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C4_RegularDayComboBox.FormattingEnabled = True
        Me.C4_RegularDayComboBox.Location = New System.Drawing.Point(383, 34)
        Me.C4_RegularDayComboBox.Name = "C4_RegularDayComboBox"
        Me.C4_RegularDayComboBox.Size = New System.Drawing.Size(57, 21)
        Me.C4_RegularDayComboBox.TabIndex = 9
        '
        'RxMsgCheckBox
        '
        Me.RxMsgCheckBox.AutoSize = True
        Me.RxMsgCheckBox.Location = New System.Drawing.Point(237, 64)
        Me.RxMsgCheckBox.Name = "RxMsgCheckBox"
        Me.RxMsgCheckBox.Size = New System.Drawing.Size(171, 17)
        Me.RxMsgCheckBox.TabIndex = 11
        Me.RxMsgCheckBox.Text = "Receive SMS msgs (120 secs)"
        Me.RxMsgCheckBox.UseVisualStyleBackColor = True
        '
        'ModemSendOptionsPanel
        '
        Me.ModemSendOptionsPanel.Controls.Add(Me.ErrorCategoryPanel)
        Me.ModemSendOptionsPanel.Controls.Add(Me.DataCheckBox)
        Me.ModemSendOptionsPanel.Controls.Add(Me.DailyRxMsgCheckBox)
        Me.ModemSendOptionsPanel.Controls.Add(Me.ErrorLogCheckBox)
        Me.ModemSendOptionsPanel.Controls.Add(Me.IndexCheckBox)
        Me.ModemSendOptionsPanel.Controls.Add(Me.ClockSyncCheckBox)
        Me.ModemSendOptionsPanel.Controls.Add(Me.StatusMsgCheckBox)
        Me.ModemSendOptionsPanel.Location = New System.Drawing.Point(71, 61)
        Me.ModemSendOptionsPanel.Name = "ModemSendOptionsPanel"
        Me.ModemSendOptionsPanel.Size = New System.Drawing.Size(523, 69)
        Me.ModemSendOptionsPanel.TabIndex = 10
        '
        'ErrorCategoryPanel
        '
        Me.ErrorCategoryPanel.Controls.Add(Me.ErrorCategoryInfoPictureBox)
        Me.ErrorCategoryPanel.Controls.Add(Me.Label69)
        Me.ErrorCategoryPanel.Controls.Add(Me.ErrorCategoryNUD)
        Me.ErrorCategoryPanel.Location = New System.Drawing.Point(275, 22)
        Me.ErrorCategoryPanel.Name = "ErrorCategoryPanel"
        Me.ErrorCategoryPanel.Size = New System.Drawing.Size(235, 26)
        Me.ErrorCategoryPanel.TabIndex = 5
        '
        'ErrorCategoryInfoPictureBox
        '
        Me.ErrorCategoryInfoPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ErrorCategoryInfoPictureBox.Image = CType(resources.GetObject("ErrorCategoryInfoPictureBox.Image"), System.Drawing.Image)
        Me.ErrorCategoryInfoPictureBox.InitialImage = Nothing
        Me.ErrorCategoryInfoPictureBox.Location = New System.Drawing.Point(206, 3)
        Me.ErrorCategoryInfoPictureBox.Name = "ErrorCategoryInfoPictureBox"
        Me.ErrorCategoryInfoPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ErrorCategoryInfoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ErrorCategoryInfoPictureBox.TabIndex = 36
        Me.ErrorCategoryInfoPictureBox.TabStop = False
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(9, 5)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(152, 13)
        Me.Label69.TabIndex = 0
        Me.Label69.Text = "Send records with category >="
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ErrorCategoryNUD
        '
        Me.ErrorCategoryNUD.Location = New System.Drawing.Point(162, 3)
        Me.ErrorCategoryNUD.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.ErrorCategoryNUD.Name = "ErrorCategoryNUD"
        Me.ErrorCategoryNUD.Size = New System.Drawing.Size(38, 20)
        Me.ErrorCategoryNUD.TabIndex = 1
        Me.ErrorCategoryNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DataCheckBox
        '
        Me.DataCheckBox.AutoSize = True
        Me.DataCheckBox.Location = New System.Drawing.Point(0, 3)
        Me.DataCheckBox.Name = "DataCheckBox"
        Me.DataCheckBox.Size = New System.Drawing.Size(103, 17)
        Me.DataCheckBox.TabIndex = 0
        Me.DataCheckBox.Text = "Send latest data"
        Me.DataCheckBox.UseVisualStyleBackColor = True
        '
        'DailyRxMsgCheckBox
        '
        Me.DailyRxMsgCheckBox.AutoSize = True
        Me.DailyRxMsgCheckBox.Location = New System.Drawing.Point(352, 3)
        Me.DailyRxMsgCheckBox.Name = "DailyRxMsgCheckBox"
        Me.DailyRxMsgCheckBox.Size = New System.Drawing.Size(163, 17)
        Me.DailyRxMsgCheckBox.TabIndex = 2
        Me.DailyRxMsgCheckBox.Text = "Receive msgs daily at hh:mm"
        Me.DailyRxMsgCheckBox.UseVisualStyleBackColor = True
        '
        'ErrorLogCheckBox
        '
        Me.ErrorLogCheckBox.AutoSize = True
        Me.ErrorLogCheckBox.Location = New System.Drawing.Point(166, 26)
        Me.ErrorLogCheckBox.Name = "ErrorLogCheckBox"
        Me.ErrorLogCheckBox.Size = New System.Drawing.Size(110, 17)
        Me.ErrorLogCheckBox.TabIndex = 4
        Me.ErrorLogCheckBox.Text = "Send Modem Log"
        Me.ErrorLogCheckBox.UseVisualStyleBackColor = True
        '
        'IndexCheckBox
        '
        Me.IndexCheckBox.AutoSize = True
        Me.IndexCheckBox.Location = New System.Drawing.Point(0, 26)
        Me.IndexCheckBox.Name = "IndexCheckBox"
        Me.IndexCheckBox.Size = New System.Drawing.Size(79, 17)
        Me.IndexCheckBox.TabIndex = 3
        Me.IndexCheckBox.Text = "Send index"
        Me.IndexCheckBox.UseVisualStyleBackColor = True
        '
        'ClockSyncCheckBox
        '
        Me.ClockSyncCheckBox.AutoSize = True
        Me.ClockSyncCheckBox.Location = New System.Drawing.Point(0, 49)
        Me.ClockSyncCheckBox.Name = "ClockSyncCheckBox"
        Me.ClockSyncCheckBox.Size = New System.Drawing.Size(149, 17)
        Me.ClockSyncCheckBox.TabIndex = 6
        Me.ClockSyncCheckBox.Text = "Synchronise clock weekly"
        Me.ClockSyncCheckBox.UseVisualStyleBackColor = True
        '
        'StatusMsgCheckBox
        '
        Me.StatusMsgCheckBox.AutoSize = True
        Me.StatusMsgCheckBox.Location = New System.Drawing.Point(166, 49)
        Me.StatusMsgCheckBox.Name = "StatusMsgCheckBox"
        Me.StatusMsgCheckBox.Size = New System.Drawing.Size(201, 17)
        Me.StatusMsgCheckBox.TabIndex = 7
        Me.StatusMsgCheckBox.Text = "Send status every 100 msgs/30 days"
        Me.StatusMsgCheckBox.UseVisualStyleBackColor = True
        '
        'C4_PowerTab
        '
        Me.C4_PowerTab.BackColor = System.Drawing.Color.Transparent
        Me.C4_PowerTab.Controls.Add(Me.NewBatteryButton)
        Me.C4_PowerTab.Controls.Add(Me.Label146)
        Me.C4_PowerTab.Controls.Add(Me.ConverterValueLabel)
        Me.C4_PowerTab.Controls.Add(Me.ConverterLabel)
        Me.C4_PowerTab.Controls.Add(Me.HLCLabel)
        Me.C4_PowerTab.Controls.Add(Me.Label111)
        Me.C4_PowerTab.Controls.Add(Me.ExtBattSenseLabel)
        Me.C4_PowerTab.Controls.Add(Me.Label109)
        Me.C4_PowerTab.Controls.Add(Me.ExtBattLabel)
        Me.C4_PowerTab.Controls.Add(Me.Label107)
        Me.C4_PowerTab.Controls.Add(Me.IntBattLabel)
        Me.C4_PowerTab.Controls.Add(Me.Label105)
        Me.C4_PowerTab.Controls.Add(Me.PowerModeLabel)
        Me.C4_PowerTab.Controls.Add(Me.Label104)
        Me.C4_PowerTab.Location = New System.Drawing.Point(4, 22)
        Me.C4_PowerTab.Name = "C4_PowerTab"
        Me.C4_PowerTab.Size = New System.Drawing.Size(608, 456)
        Me.C4_PowerTab.TabIndex = 11
        Me.C4_PowerTab.Text = "Power"
        '
        'NewBatteryButton
        '
        Me.NewBatteryButton.Location = New System.Drawing.Point(503, 413)
        Me.NewBatteryButton.Name = "NewBatteryButton"
        Me.NewBatteryButton.Size = New System.Drawing.Size(75, 23)
        Me.NewBatteryButton.TabIndex = 19
        Me.NewBatteryButton.Text = "New Battery"
        Me.NewBatteryButton.UseVisualStyleBackColor = True
        '
        'Label146
        '
        Me.Label146.Location = New System.Drawing.Point(25, 192)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(245, 13)
        Me.Label146.TabIndex = 18
        Me.Label146.Text = "Time remaining to next update of power status:"
        Me.Label146.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ConverterValueLabel
        '
        Me.ConverterValueLabel.AutoSize = True
        Me.ConverterValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConverterValueLabel.Location = New System.Drawing.Point(160, 151)
        Me.ConverterValueLabel.Name = "ConverterValueLabel"
        Me.ConverterValueLabel.Size = New System.Drawing.Size(12, 13)
        Me.ConverterValueLabel.TabIndex = 17
        Me.ConverterValueLabel.Text = "x"
        '
        'ConverterLabel
        '
        Me.ConverterLabel.Location = New System.Drawing.Point(77, 151)
        Me.ConverterLabel.Name = "ConverterLabel"
        Me.ConverterLabel.Size = New System.Drawing.Size(77, 13)
        Me.ConverterLabel.TabIndex = 16
        Me.ConverterLabel.Text = "Converter:"
        Me.ConverterLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HLCLabel
        '
        Me.HLCLabel.AutoSize = True
        Me.HLCLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HLCLabel.Location = New System.Drawing.Point(160, 125)
        Me.HLCLabel.Name = "HLCLabel"
        Me.HLCLabel.Size = New System.Drawing.Size(12, 13)
        Me.HLCLabel.TabIndex = 15
        Me.HLCLabel.Text = "x"
        '
        'Label111
        '
        Me.Label111.Location = New System.Drawing.Point(25, 125)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(129, 13)
        Me.Label111.TabIndex = 14
        Me.Label111.Text = "Secondary cell:"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ExtBattSenseLabel
        '
        Me.ExtBattSenseLabel.AutoSize = True
        Me.ExtBattSenseLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtBattSenseLabel.Location = New System.Drawing.Point(160, 99)
        Me.ExtBattSenseLabel.Name = "ExtBattSenseLabel"
        Me.ExtBattSenseLabel.Size = New System.Drawing.Size(12, 13)
        Me.ExtBattSenseLabel.TabIndex = 13
        Me.ExtBattSenseLabel.Text = "x"
        '
        'Label109
        '
        Me.Label109.Location = New System.Drawing.Point(22, 99)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(132, 13)
        Me.Label109.TabIndex = 12
        Me.Label109.Text = "External battery sense:"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ExtBattLabel
        '
        Me.ExtBattLabel.AutoSize = True
        Me.ExtBattLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtBattLabel.Location = New System.Drawing.Point(160, 73)
        Me.ExtBattLabel.Name = "ExtBattLabel"
        Me.ExtBattLabel.Size = New System.Drawing.Size(12, 13)
        Me.ExtBattLabel.TabIndex = 11
        Me.ExtBattLabel.Text = "x"
        '
        'Label107
        '
        Me.Label107.Location = New System.Drawing.Point(45, 73)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(109, 13)
        Me.Label107.TabIndex = 10
        Me.Label107.Text = "External battery:"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'IntBattLabel
        '
        Me.IntBattLabel.AutoSize = True
        Me.IntBattLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IntBattLabel.Location = New System.Drawing.Point(160, 47)
        Me.IntBattLabel.Name = "IntBattLabel"
        Me.IntBattLabel.Size = New System.Drawing.Size(12, 13)
        Me.IntBattLabel.TabIndex = 9
        Me.IntBattLabel.Text = "x"
        '
        'Label105
        '
        Me.Label105.Location = New System.Drawing.Point(45, 47)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(109, 13)
        Me.Label105.TabIndex = 8
        Me.Label105.Text = "Internal battery:"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PowerModeLabel
        '
        Me.PowerModeLabel.AutoSize = True
        Me.PowerModeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PowerModeLabel.Location = New System.Drawing.Point(160, 21)
        Me.PowerModeLabel.Name = "PowerModeLabel"
        Me.PowerModeLabel.Size = New System.Drawing.Size(12, 13)
        Me.PowerModeLabel.TabIndex = 7
        Me.PowerModeLabel.Text = "x"
        '
        'Label104
        '
        Me.Label104.Location = New System.Drawing.Point(77, 21)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(77, 13)
        Me.Label104.TabIndex = 6
        Me.Label104.Text = "Mode:"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'C4_ClockedsOutputTab
        '
        Me.C4_ClockedsOutputTab.BackColor = System.Drawing.Color.Transparent
        Me.C4_ClockedsOutputTab.Controls.Add(Me.CO1EnableCheckBox)
        Me.C4_ClockedsOutputTab.Controls.Add(Me.CO2EnableCheckBox)
        Me.C4_ClockedsOutputTab.Controls.Add(Me.CO1GroupBox)
        Me.C4_ClockedsOutputTab.Controls.Add(Me.CO2GroupBox)
        Me.C4_ClockedsOutputTab.Location = New System.Drawing.Point(4, 22)
        Me.C4_ClockedsOutputTab.Name = "C4_ClockedsOutputTab"
        Me.C4_ClockedsOutputTab.Size = New System.Drawing.Size(608, 456)
        Me.C4_ClockedsOutputTab.TabIndex = 9
        Me.C4_ClockedsOutputTab.Text = "Clocked Outputs"
        '
        'CO1EnableCheckBox
        '
        Me.CO1EnableCheckBox.AutoSize = True
        Me.CO1EnableCheckBox.Location = New System.Drawing.Point(29, 10)
        Me.CO1EnableCheckBox.Name = "CO1EnableCheckBox"
        Me.CO1EnableCheckBox.Size = New System.Drawing.Size(109, 17)
        Me.CO1EnableCheckBox.TabIndex = 0
        Me.CO1EnableCheckBox.Text = "Clocked Output 1"
        Me.CO1EnableCheckBox.UseVisualStyleBackColor = True
        '
        'CO2EnableCheckBox
        '
        Me.CO2EnableCheckBox.AutoSize = True
        Me.CO2EnableCheckBox.Location = New System.Drawing.Point(29, 232)
        Me.CO2EnableCheckBox.Name = "CO2EnableCheckBox"
        Me.CO2EnableCheckBox.Size = New System.Drawing.Size(109, 17)
        Me.CO2EnableCheckBox.TabIndex = 0
        Me.CO2EnableCheckBox.Text = "Clocked Output 2"
        Me.CO2EnableCheckBox.UseVisualStyleBackColor = True
        '
        'CO1GroupBox
        '
        Me.CO1GroupBox.Controls.Add(Me.CO1WarningPanel)
        Me.CO1GroupBox.Controls.Add(Me.CO1TestGroupBox)
        Me.CO1GroupBox.Controls.Add(Me.TableLayoutPanel1)
        Me.CO1GroupBox.Controls.Add(Me.CO1InvertButton)
        Me.CO1GroupBox.Controls.Add(Me.Label76)
        Me.CO1GroupBox.Controls.Add(Me.CO1NumComboBox)
        Me.CO1GroupBox.Controls.Add(Me.CO1Phase2StartLabel)
        Me.CO1GroupBox.Controls.Add(Me.CO1Phase1EndLabel)
        Me.CO1GroupBox.Controls.Add(Me.CO1Phase2EndLabel)
        Me.CO1GroupBox.Controls.Add(Me.CO1Phase1StartLabel)
        Me.CO1GroupBox.Controls.Add(Me.CO1Phase2ClearButton)
        Me.CO1GroupBox.Controls.Add(Me.CO1Phase1ClearButton)
        Me.CO1GroupBox.Controls.Add(Me.CO1GraphPictureBox)
        Me.CO1GroupBox.Location = New System.Drawing.Point(21, 11)
        Me.CO1GroupBox.Name = "CO1GroupBox"
        Me.CO1GroupBox.Size = New System.Drawing.Size(567, 210)
        Me.CO1GroupBox.TabIndex = 1
        Me.CO1GroupBox.TabStop = False
        '
        'CO1WarningPanel
        '
        Me.CO1WarningPanel.Controls.Add(Me.CO1WarningPictureBox)
        Me.CO1WarningPanel.Controls.Add(Me.CO1WarningLabel)
        Me.CO1WarningPanel.Location = New System.Drawing.Point(6, 70)
        Me.CO1WarningPanel.Name = "CO1WarningPanel"
        Me.CO1WarningPanel.Size = New System.Drawing.Size(199, 36)
        Me.CO1WarningPanel.TabIndex = 25
        Me.CO1WarningPanel.Visible = False
        '
        'CO1WarningPictureBox
        '
        Me.CO1WarningPictureBox.Image = Global.DrameNex.My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.CO1WarningPictureBox.Location = New System.Drawing.Point(3, 6)
        Me.CO1WarningPictureBox.Name = "CO1WarningPictureBox"
        Me.CO1WarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.CO1WarningPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.CO1WarningPictureBox.TabIndex = 6
        Me.CO1WarningPictureBox.TabStop = False
        '
        'CO1WarningLabel
        '
        Me.CO1WarningLabel.AutoSize = True
        Me.CO1WarningLabel.Location = New System.Drawing.Point(30, 3)
        Me.CO1WarningLabel.Name = "CO1WarningLabel"
        Me.CO1WarningLabel.Size = New System.Drawing.Size(12, 13)
        Me.CO1WarningLabel.TabIndex = 7
        Me.CO1WarningLabel.Text = "x"
        '
        'CO1TestGroupBox
        '
        Me.CO1TestGroupBox.Controls.Add(Me.CO1TestFinishButton)
        Me.CO1TestGroupBox.Controls.Add(Me.CO1TestOFFButton)
        Me.CO1TestGroupBox.Controls.Add(Me.CO1TestONButton)
        Me.CO1TestGroupBox.Location = New System.Drawing.Point(440, 10)
        Me.CO1TestGroupBox.Name = "CO1TestGroupBox"
        Me.CO1TestGroupBox.Size = New System.Drawing.Size(103, 106)
        Me.CO1TestGroupBox.TabIndex = 23
        Me.CO1TestGroupBox.TabStop = False
        Me.CO1TestGroupBox.Text = "Test"
        '
        'CO1TestFinishButton
        '
        Me.CO1TestFinishButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CO1TestFinishButton.Location = New System.Drawing.Point(14, 74)
        Me.CO1TestFinishButton.Name = "CO1TestFinishButton"
        Me.CO1TestFinishButton.Size = New System.Drawing.Size(75, 23)
        Me.CO1TestFinishButton.TabIndex = 3
        Me.CO1TestFinishButton.Text = "Finish"
        Me.CO1TestFinishButton.UseVisualStyleBackColor = True
        '
        'CO1TestOFFButton
        '
        Me.CO1TestOFFButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CO1TestOFFButton.Location = New System.Drawing.Point(14, 46)
        Me.CO1TestOFFButton.Name = "CO1TestOFFButton"
        Me.CO1TestOFFButton.Size = New System.Drawing.Size(75, 23)
        Me.CO1TestOFFButton.TabIndex = 1
        Me.CO1TestOFFButton.Text = COOFF
        Me.CO1TestOFFButton.UseVisualStyleBackColor = True
        '
        'CO1TestONButton
        '
        Me.CO1TestONButton.BackColor = System.Drawing.Color.Transparent
        Me.CO1TestONButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CO1TestONButton.Location = New System.Drawing.Point(14, 18)
        Me.CO1TestONButton.Name = "CO1TestONButton"
        Me.CO1TestONButton.Size = New System.Drawing.Size(75, 23)
        Me.CO1TestONButton.TabIndex = 0
        Me.CO1TestONButton.Text = COON
        Me.CO1TestONButton.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label85, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label78, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label80, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.CO1Phase1StateLabel, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CO1Phase2StateLabel, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CO1Phase1StartDateTimePicker, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CO1Phase1EndDateTimePicker, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.CO1Phase2StartDateTimePicker, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CO1Phase2EndDateTimePicker, 2, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(218, 12)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(203, 74)
        Me.TableLayoutPanel1.TabIndex = 22
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label85.Location = New System.Drawing.Point(4, 1)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(43, 18)
        Me.Label85.TabIndex = 2
        Me.Label85.Text = "Phase:"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label78.Location = New System.Drawing.Point(4, 20)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(43, 26)
        Me.Label78.TabIndex = 3
        Me.Label78.Text = "Start:"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label80.Location = New System.Drawing.Point(4, 47)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(43, 26)
        Me.Label80.TabIndex = 5
        Me.Label80.Text = "End:"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CO1Phase1StateLabel
        '
        Me.CO1Phase1StateLabel.AutoSize = True
        Me.CO1Phase1StateLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO1Phase1StateLabel.Location = New System.Drawing.Point(54, 1)
        Me.CO1Phase1StateLabel.Name = "CO1Phase1StateLabel"
        Me.CO1Phase1StateLabel.Size = New System.Drawing.Size(69, 18)
        Me.CO1Phase1StateLabel.TabIndex = 7
        Me.CO1Phase1StateLabel.Text = "1: ACTIVE"
        Me.CO1Phase1StateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CO1Phase2StateLabel
        '
        Me.CO1Phase2StateLabel.AutoSize = True
        Me.CO1Phase2StateLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO1Phase2StateLabel.Location = New System.Drawing.Point(130, 1)
        Me.CO1Phase2StateLabel.Name = "CO1Phase2StateLabel"
        Me.CO1Phase2StateLabel.Size = New System.Drawing.Size(69, 18)
        Me.CO1Phase2StateLabel.TabIndex = 13
        Me.CO1Phase2StateLabel.Text = "2: INACTIVE"
        Me.CO1Phase2StateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CO1Phase1StartDateTimePicker
        '
        Me.CO1Phase1StartDateTimePicker.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO1Phase1StartDateTimePicker.CustomFormat = "HH:mm"
        Me.CO1Phase1StartDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.CO1Phase1StartDateTimePicker.Location = New System.Drawing.Point(59, 23)
        Me.CO1Phase1StartDateTimePicker.Name = "CO1Phase1StartDateTimePicker"
        Me.CO1Phase1StartDateTimePicker.ShowUpDown = True
        Me.CO1Phase1StartDateTimePicker.Size = New System.Drawing.Size(58, 20)
        Me.CO1Phase1StartDateTimePicker.TabIndex = 4
        Me.CO1Phase1StartDateTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'CO1Phase1EndDateTimePicker
        '
        Me.CO1Phase1EndDateTimePicker.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO1Phase1EndDateTimePicker.CustomFormat = "HH:mm"
        Me.CO1Phase1EndDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.CO1Phase1EndDateTimePicker.Location = New System.Drawing.Point(59, 50)
        Me.CO1Phase1EndDateTimePicker.Name = "CO1Phase1EndDateTimePicker"
        Me.CO1Phase1EndDateTimePicker.ShowUpDown = True
        Me.CO1Phase1EndDateTimePicker.Size = New System.Drawing.Size(58, 20)
        Me.CO1Phase1EndDateTimePicker.TabIndex = 6
        Me.CO1Phase1EndDateTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'CO1Phase2StartDateTimePicker
        '
        Me.CO1Phase2StartDateTimePicker.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO1Phase2StartDateTimePicker.CustomFormat = "HH:mm"
        Me.CO1Phase2StartDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.CO1Phase2StartDateTimePicker.Location = New System.Drawing.Point(135, 23)
        Me.CO1Phase2StartDateTimePicker.Name = "CO1Phase2StartDateTimePicker"
        Me.CO1Phase2StartDateTimePicker.ShowUpDown = True
        Me.CO1Phase2StartDateTimePicker.Size = New System.Drawing.Size(58, 20)
        Me.CO1Phase2StartDateTimePicker.TabIndex = 10
        Me.CO1Phase2StartDateTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'CO1Phase2EndDateTimePicker
        '
        Me.CO1Phase2EndDateTimePicker.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO1Phase2EndDateTimePicker.CustomFormat = "HH:mm"
        Me.CO1Phase2EndDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.CO1Phase2EndDateTimePicker.Location = New System.Drawing.Point(135, 50)
        Me.CO1Phase2EndDateTimePicker.Name = "CO1Phase2EndDateTimePicker"
        Me.CO1Phase2EndDateTimePicker.ShowUpDown = True
        Me.CO1Phase2EndDateTimePicker.Size = New System.Drawing.Size(58, 20)
        Me.CO1Phase2EndDateTimePicker.TabIndex = 12
        Me.CO1Phase2EndDateTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'CO1InvertButton
        '
        Me.CO1InvertButton.Image = CType(resources.GetObject("CO1InvertButton.Image"), System.Drawing.Image)
        Me.CO1InvertButton.Location = New System.Drawing.Point(10, 145)
        Me.CO1InvertButton.Name = "CO1InvertButton"
        Me.CO1InvertButton.Size = New System.Drawing.Size(23, 30)
        Me.CO1InvertButton.TabIndex = 21
        Me.CO1InvertButton.UseVisualStyleBackColor = True
        '
        'Label76
        '
        Me.Label76.Location = New System.Drawing.Point(25, 41)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(88, 13)
        Me.Label76.TabIndex = 0
        Me.Label76.Text = "Control output:"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CO1NumComboBox
        '
        Me.CO1NumComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CO1NumComboBox.FormattingEnabled = True
        Me.CO1NumComboBox.Items.AddRange(New Object() {"1", "2"})
        Me.CO1NumComboBox.Location = New System.Drawing.Point(119, 38)
        Me.CO1NumComboBox.Name = "CO1NumComboBox"
        Me.CO1NumComboBox.Size = New System.Drawing.Size(39, 21)
        Me.CO1NumComboBox.TabIndex = 1
        '
        'CO1Phase2StartLabel
        '
        Me.CO1Phase2StartLabel.AutoSize = True
        Me.CO1Phase2StartLabel.Location = New System.Drawing.Point(273, 121)
        Me.CO1Phase2StartLabel.Name = "CO1Phase2StartLabel"
        Me.CO1Phase2StartLabel.Size = New System.Drawing.Size(20, 13)
        Me.CO1Phase2StartLabel.TabIndex = 20
        Me.CO1Phase2StartLabel.Text = "2S"
        '
        'CO1Phase1EndLabel
        '
        Me.CO1Phase1EndLabel.AutoSize = True
        Me.CO1Phase1EndLabel.Location = New System.Drawing.Point(109, 121)
        Me.CO1Phase1EndLabel.Name = "CO1Phase1EndLabel"
        Me.CO1Phase1EndLabel.Size = New System.Drawing.Size(20, 13)
        Me.CO1Phase1EndLabel.TabIndex = 19
        Me.CO1Phase1EndLabel.Text = "1E"
        '
        'CO1Phase2EndLabel
        '
        Me.CO1Phase2EndLabel.AutoSize = True
        Me.CO1Phase2EndLabel.Location = New System.Drawing.Point(309, 121)
        Me.CO1Phase2EndLabel.Name = "CO1Phase2EndLabel"
        Me.CO1Phase2EndLabel.Size = New System.Drawing.Size(20, 13)
        Me.CO1Phase2EndLabel.TabIndex = 18
        Me.CO1Phase2EndLabel.Text = "2E"
        '
        'CO1Phase1StartLabel
        '
        Me.CO1Phase1StartLabel.AutoSize = True
        Me.CO1Phase1StartLabel.Location = New System.Drawing.Point(63, 121)
        Me.CO1Phase1StartLabel.Name = "CO1Phase1StartLabel"
        Me.CO1Phase1StartLabel.Size = New System.Drawing.Size(20, 13)
        Me.CO1Phase1StartLabel.TabIndex = 17
        Me.CO1Phase1StartLabel.Text = "1S"
        '
        'CO1Phase2ClearButton
        '
        Me.CO1Phase2ClearButton.Location = New System.Drawing.Point(353, 90)
        Me.CO1Phase2ClearButton.Name = "CO1Phase2ClearButton"
        Me.CO1Phase2ClearButton.Size = New System.Drawing.Size(61, 23)
        Me.CO1Phase2ClearButton.TabIndex = 16
        Me.CO1Phase2ClearButton.Text = "Clear"
        Me.CO1Phase2ClearButton.UseVisualStyleBackColor = True
        '
        'CO1Phase1ClearButton
        '
        Me.CO1Phase1ClearButton.Location = New System.Drawing.Point(277, 90)
        Me.CO1Phase1ClearButton.Name = "CO1Phase1ClearButton"
        Me.CO1Phase1ClearButton.Size = New System.Drawing.Size(61, 23)
        Me.CO1Phase1ClearButton.TabIndex = 15
        Me.CO1Phase1ClearButton.Text = "Clear"
        Me.CO1Phase1ClearButton.UseVisualStyleBackColor = True
        '
        'CO1GraphPictureBox
        '
        Me.CO1GraphPictureBox.Location = New System.Drawing.Point(38, 137)
        Me.CO1GraphPictureBox.Name = "CO1GraphPictureBox"
        Me.CO1GraphPictureBox.Size = New System.Drawing.Size(515, 62)
        Me.CO1GraphPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.CO1GraphPictureBox.TabIndex = 14
        Me.CO1GraphPictureBox.TabStop = False
        '
        'CO2GroupBox
        '
        Me.CO2GroupBox.Controls.Add(Me.CO2TestGroupBox)
        Me.CO2GroupBox.Controls.Add(Me.TableLayoutPanel2)
        Me.CO2GroupBox.Controls.Add(Me.CO2WarningPanel)
        Me.CO2GroupBox.Controls.Add(Me.CO2InvertButton)
        Me.CO2GroupBox.Controls.Add(Me.Label116)
        Me.CO2GroupBox.Controls.Add(Me.CO2NumComboBox)
        Me.CO2GroupBox.Controls.Add(Me.CO2Phase2StartLabel)
        Me.CO2GroupBox.Controls.Add(Me.CO2Phase1EndLabel)
        Me.CO2GroupBox.Controls.Add(Me.CO2Phase2EndLabel)
        Me.CO2GroupBox.Controls.Add(Me.CO2Phase1StartLabel)
        Me.CO2GroupBox.Controls.Add(Me.CO2Phase2ClearButton)
        Me.CO2GroupBox.Controls.Add(Me.CO2Phase1ClearButton)
        Me.CO2GroupBox.Controls.Add(Me.CO2GraphPictureBox)
        Me.CO2GroupBox.Location = New System.Drawing.Point(21, 233)
        Me.CO2GroupBox.Name = "CO2GroupBox"
        Me.CO2GroupBox.Size = New System.Drawing.Size(567, 210)
        Me.CO2GroupBox.TabIndex = 2
        Me.CO2GroupBox.TabStop = False
        '
        'CO2TestGroupBox
        '
        Me.CO2TestGroupBox.Controls.Add(Me.CO2TestFinishButton)
        Me.CO2TestGroupBox.Controls.Add(Me.CO2TestOFFButton)
        Me.CO2TestGroupBox.Controls.Add(Me.CO2TestONButton)
        Me.CO2TestGroupBox.Location = New System.Drawing.Point(440, 10)
        Me.CO2TestGroupBox.Name = "CO2TestGroupBox"
        Me.CO2TestGroupBox.Size = New System.Drawing.Size(103, 106)
        Me.CO2TestGroupBox.TabIndex = 26
        Me.CO2TestGroupBox.TabStop = False
        Me.CO2TestGroupBox.Text = "Test"
        '
        'CO2TestFinishButton
        '
        Me.CO2TestFinishButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CO2TestFinishButton.Location = New System.Drawing.Point(14, 74)
        Me.CO2TestFinishButton.Name = "CO2TestFinishButton"
        Me.CO2TestFinishButton.Size = New System.Drawing.Size(75, 23)
        Me.CO2TestFinishButton.TabIndex = 2
        Me.CO2TestFinishButton.Text = "Finish"
        Me.CO2TestFinishButton.UseVisualStyleBackColor = True
        '
        'CO2TestOFFButton
        '
        Me.CO2TestOFFButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CO2TestOFFButton.Location = New System.Drawing.Point(14, 46)
        Me.CO2TestOFFButton.Name = "CO2TestOFFButton"
        Me.CO2TestOFFButton.Size = New System.Drawing.Size(75, 23)
        Me.CO2TestOFFButton.TabIndex = 1
        Me.CO2TestOFFButton.Text = COOFF
        Me.CO2TestOFFButton.UseVisualStyleBackColor = True
        '
        'CO2TestONButton
        '
        Me.CO2TestONButton.BackColor = System.Drawing.Color.Transparent
        Me.CO2TestONButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CO2TestONButton.Location = New System.Drawing.Point(14, 18)
        Me.CO2TestONButton.Name = "CO2TestONButton"
        Me.CO2TestONButton.Size = New System.Drawing.Size(75, 23)
        Me.CO2TestONButton.TabIndex = 0
        Me.CO2TestONButton.Text = COON
        Me.CO2TestONButton.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label81, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label82, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label86, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.CO2Phase1StateLabel, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CO2Phase2StateLabel, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CO2Phase1StartDateTimePicker, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.CO2Phase2StartDateTimePicker, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.CO2Phase1EndDateTimePicker, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.CO2Phase2EndDateTimePicker, 2, 2)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(218, 12)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(203, 74)
        Me.TableLayoutPanel2.TabIndex = 25
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label81.Location = New System.Drawing.Point(4, 1)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(43, 18)
        Me.Label81.TabIndex = 2
        Me.Label81.Text = "Phase:"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label82.Location = New System.Drawing.Point(4, 20)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(43, 26)
        Me.Label82.TabIndex = 3
        Me.Label82.Text = "Start:"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label86.Location = New System.Drawing.Point(4, 47)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(43, 26)
        Me.Label86.TabIndex = 5
        Me.Label86.Text = "End:"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CO2Phase1StateLabel
        '
        Me.CO2Phase1StateLabel.AutoSize = True
        Me.CO2Phase1StateLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO2Phase1StateLabel.Location = New System.Drawing.Point(54, 1)
        Me.CO2Phase1StateLabel.Name = "CO2Phase1StateLabel"
        Me.CO2Phase1StateLabel.Size = New System.Drawing.Size(69, 18)
        Me.CO2Phase1StateLabel.TabIndex = 7
        Me.CO2Phase1StateLabel.Text = "1: ACTIVE"
        Me.CO2Phase1StateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CO2Phase2StateLabel
        '
        Me.CO2Phase2StateLabel.AutoSize = True
        Me.CO2Phase2StateLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO2Phase2StateLabel.Location = New System.Drawing.Point(130, 1)
        Me.CO2Phase2StateLabel.Name = "CO2Phase2StateLabel"
        Me.CO2Phase2StateLabel.Size = New System.Drawing.Size(69, 18)
        Me.CO2Phase2StateLabel.TabIndex = 13
        Me.CO2Phase2StateLabel.Text = "2: INACTIVE"
        Me.CO2Phase2StateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CO2Phase1StartDateTimePicker
        '
        Me.CO2Phase1StartDateTimePicker.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO2Phase1StartDateTimePicker.CustomFormat = "HH:mm"
        Me.CO2Phase1StartDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.CO2Phase1StartDateTimePicker.Location = New System.Drawing.Point(59, 23)
        Me.CO2Phase1StartDateTimePicker.Name = "CO2Phase1StartDateTimePicker"
        Me.CO2Phase1StartDateTimePicker.ShowUpDown = True
        Me.CO2Phase1StartDateTimePicker.Size = New System.Drawing.Size(58, 20)
        Me.CO2Phase1StartDateTimePicker.TabIndex = 4
        Me.CO2Phase1StartDateTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'CO2Phase2StartDateTimePicker
        '
        Me.CO2Phase2StartDateTimePicker.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO2Phase2StartDateTimePicker.CustomFormat = "HH:mm"
        Me.CO2Phase2StartDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.CO2Phase2StartDateTimePicker.Location = New System.Drawing.Point(135, 23)
        Me.CO2Phase2StartDateTimePicker.Name = "CO2Phase2StartDateTimePicker"
        Me.CO2Phase2StartDateTimePicker.ShowUpDown = True
        Me.CO2Phase2StartDateTimePicker.Size = New System.Drawing.Size(58, 20)
        Me.CO2Phase2StartDateTimePicker.TabIndex = 10
        Me.CO2Phase2StartDateTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'CO2Phase1EndDateTimePicker
        '
        Me.CO2Phase1EndDateTimePicker.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO2Phase1EndDateTimePicker.CustomFormat = "HH:mm"
        Me.CO2Phase1EndDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.CO2Phase1EndDateTimePicker.Location = New System.Drawing.Point(59, 50)
        Me.CO2Phase1EndDateTimePicker.Name = "CO2Phase1EndDateTimePicker"
        Me.CO2Phase1EndDateTimePicker.ShowUpDown = True
        Me.CO2Phase1EndDateTimePicker.Size = New System.Drawing.Size(58, 20)
        Me.CO2Phase1EndDateTimePicker.TabIndex = 6
        Me.CO2Phase1EndDateTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'CO2Phase2EndDateTimePicker
        '
        Me.CO2Phase2EndDateTimePicker.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO2Phase2EndDateTimePicker.CustomFormat = "HH:mm"
        Me.CO2Phase2EndDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.CO2Phase2EndDateTimePicker.Location = New System.Drawing.Point(135, 50)
        Me.CO2Phase2EndDateTimePicker.Name = "CO2Phase2EndDateTimePicker"
        Me.CO2Phase2EndDateTimePicker.ShowUpDown = True
        Me.CO2Phase2EndDateTimePicker.Size = New System.Drawing.Size(58, 20)
        Me.CO2Phase2EndDateTimePicker.TabIndex = 12
        Me.CO2Phase2EndDateTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'CO2WarningPanel
        '
        Me.CO2WarningPanel.Controls.Add(Me.CO2WarningPictureBox)
        Me.CO2WarningPanel.Controls.Add(Me.CO2WarningLabel)
        Me.CO2WarningPanel.Location = New System.Drawing.Point(7, 70)
        Me.CO2WarningPanel.Name = "CO2WarningPanel"
        Me.CO2WarningPanel.Size = New System.Drawing.Size(199, 36)
        Me.CO2WarningPanel.TabIndex = 24
        Me.CO2WarningPanel.Visible = False
        '
        'CO2WarningPictureBox
        '
        Me.CO2WarningPictureBox.Image = Global.DrameNex.My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.CO2WarningPictureBox.Location = New System.Drawing.Point(3, 6)
        Me.CO2WarningPictureBox.Name = "CO2WarningPictureBox"
        Me.CO2WarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.CO2WarningPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.CO2WarningPictureBox.TabIndex = 6
        Me.CO2WarningPictureBox.TabStop = False
        '
        'CO2WarningLabel
        '
        Me.CO2WarningLabel.AutoSize = True
        Me.CO2WarningLabel.Location = New System.Drawing.Point(30, 3)
        Me.CO2WarningLabel.Name = "CO2WarningLabel"
        Me.CO2WarningLabel.Size = New System.Drawing.Size(12, 13)
        Me.CO2WarningLabel.TabIndex = 7
        Me.CO2WarningLabel.Text = "x"
        '
        'CO2InvertButton
        '
        Me.CO2InvertButton.Image = CType(resources.GetObject("CO2InvertButton.Image"), System.Drawing.Image)
        Me.CO2InvertButton.Location = New System.Drawing.Point(10, 145)
        Me.CO2InvertButton.Name = "CO2InvertButton"
        Me.CO2InvertButton.Size = New System.Drawing.Size(23, 30)
        Me.CO2InvertButton.TabIndex = 22
        Me.CO2InvertButton.UseVisualStyleBackColor = True
        '
        'Label116
        '
        Me.Label116.Location = New System.Drawing.Point(25, 41)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(88, 13)
        Me.Label116.TabIndex = 0
        Me.Label116.Text = "Control output:"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CO2NumComboBox
        '
        Me.CO2NumComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CO2NumComboBox.FormattingEnabled = True
        Me.CO2NumComboBox.Items.AddRange(New Object() {"1", "2"})
        Me.CO2NumComboBox.Location = New System.Drawing.Point(119, 38)
        Me.CO2NumComboBox.Name = "CO2NumComboBox"
        Me.CO2NumComboBox.Size = New System.Drawing.Size(39, 21)
        Me.CO2NumComboBox.TabIndex = 1
        '
        'CO2Phase2StartLabel
        '
        Me.CO2Phase2StartLabel.AutoSize = True
        Me.CO2Phase2StartLabel.Location = New System.Drawing.Point(273, 121)
        Me.CO2Phase2StartLabel.Name = "CO2Phase2StartLabel"
        Me.CO2Phase2StartLabel.Size = New System.Drawing.Size(20, 13)
        Me.CO2Phase2StartLabel.TabIndex = 20
        Me.CO2Phase2StartLabel.Text = "2S"
        '
        'CO2Phase1EndLabel
        '
        Me.CO2Phase1EndLabel.AutoSize = True
        Me.CO2Phase1EndLabel.Location = New System.Drawing.Point(109, 121)
        Me.CO2Phase1EndLabel.Name = "CO2Phase1EndLabel"
        Me.CO2Phase1EndLabel.Size = New System.Drawing.Size(20, 13)
        Me.CO2Phase1EndLabel.TabIndex = 19
        Me.CO2Phase1EndLabel.Text = "1E"
        '
        'CO2Phase2EndLabel
        '
        Me.CO2Phase2EndLabel.AutoSize = True
        Me.CO2Phase2EndLabel.Location = New System.Drawing.Point(309, 121)
        Me.CO2Phase2EndLabel.Name = "CO2Phase2EndLabel"
        Me.CO2Phase2EndLabel.Size = New System.Drawing.Size(20, 13)
        Me.CO2Phase2EndLabel.TabIndex = 18
        Me.CO2Phase2EndLabel.Text = "2E"
        '
        'CO2Phase1StartLabel
        '
        Me.CO2Phase1StartLabel.AutoSize = True
        Me.CO2Phase1StartLabel.Location = New System.Drawing.Point(63, 121)
        Me.CO2Phase1StartLabel.Name = "CO2Phase1StartLabel"
        Me.CO2Phase1StartLabel.Size = New System.Drawing.Size(20, 13)
        Me.CO2Phase1StartLabel.TabIndex = 17
        Me.CO2Phase1StartLabel.Text = "1S"
        '
        'CO2Phase2ClearButton
        '
        Me.CO2Phase2ClearButton.Location = New System.Drawing.Point(353, 90)
        Me.CO2Phase2ClearButton.Name = "CO2Phase2ClearButton"
        Me.CO2Phase2ClearButton.Size = New System.Drawing.Size(61, 23)
        Me.CO2Phase2ClearButton.TabIndex = 16
        Me.CO2Phase2ClearButton.Text = "Clear"
        Me.CO2Phase2ClearButton.UseVisualStyleBackColor = True
        '
        'CO2Phase1ClearButton
        '
        Me.CO2Phase1ClearButton.Location = New System.Drawing.Point(277, 90)
        Me.CO2Phase1ClearButton.Name = "CO2Phase1ClearButton"
        Me.CO2Phase1ClearButton.Size = New System.Drawing.Size(61, 23)
        Me.CO2Phase1ClearButton.TabIndex = 15
        Me.CO2Phase1ClearButton.Text = "Clear"
        Me.CO2Phase1ClearButton.UseVisualStyleBackColor = True
        '
        'CO2GraphPictureBox
        '
        Me.CO2GraphPictureBox.Location = New System.Drawing.Point(38, 137)
        Me.CO2GraphPictureBox.Name = "CO2GraphPictureBox"
        Me.CO2GraphPictureBox.Size = New System.Drawing.Size(515, 62)
    End Sub

End Class
