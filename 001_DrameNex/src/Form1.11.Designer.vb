Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart15()
        Ch3_AlarmEnableCheckBox.TabIndex = 24
        Ch3_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Ch3_ClearButton
        '
        Ch3_ClearButton.Location = New System.Drawing.Point(214, 88)
        Ch3_ClearButton.Name = "Ch3_ClearButton"
        Ch3_ClearButton.Size = New System.Drawing.Size(33, 23)
        Ch3_ClearButton.TabIndex = 25
        Ch3_ClearButton.Text = "X"
        Ch3_ClearButton.UseVisualStyleBackColor = True
        '
        'Label178
        '
        Label178.AutoSize = True
        Label178.Location = New System.Drawing.Point(9, 67)
        Label178.Name = "Label178"
        Label178.Size = New System.Drawing.Size(13, 13)
        Label178.TabIndex = 16
        Label178.Text = "2"
        '
        'Ch2_LastTimeLabel
        '
        Ch2_LastTimeLabel.AutoSize = True
        Ch2_LastTimeLabel.Location = New System.Drawing.Point(478, 67)
        Ch2_LastTimeLabel.Name = "Ch2_LastTimeLabel"
        Ch2_LastTimeLabel.Size = New System.Drawing.Size(12, 13)
        Ch2_LastTimeLabel.TabIndex = 22
        Ch2_LastTimeLabel.Text = "x"
        '
        'Ch2_FirstTimeLabel
        '
        Ch2_FirstTimeLabel.AutoSize = True
        Ch2_FirstTimeLabel.Location = New System.Drawing.Point(379, 67)
        Ch2_FirstTimeLabel.Name = "Ch2_FirstTimeLabel"
        Ch2_FirstTimeLabel.Size = New System.Drawing.Size(12, 13)
        Ch2_FirstTimeLabel.TabIndex = 21
        Ch2_FirstTimeLabel.Text = "x"
        '
        'Ch2_DialOnClearCheckBox
        '
        Ch2_DialOnClearCheckBox.AutoSize = True
        Ch2_DialOnClearCheckBox.Location = New System.Drawing.Point(336, 67)
        Ch2_DialOnClearCheckBox.Name = "Ch2_DialOnClearCheckBox"
        Ch2_DialOnClearCheckBox.Size = New System.Drawing.Size(15, 14)
        Ch2_DialOnClearCheckBox.TabIndex = 20
        Ch2_DialOnClearCheckBox.UseVisualStyleBackColor = True
        '
        'Ch2_DialOnAlarmCheckBox
        '
        Ch2_DialOnAlarmCheckBox.AutoSize = True
        Ch2_DialOnAlarmCheckBox.Location = New System.Drawing.Point(280, 67)
        Ch2_DialOnAlarmCheckBox.Name = "Ch2_DialOnAlarmCheckBox"
        Ch2_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Ch2_DialOnAlarmCheckBox.TabIndex = 19
        Ch2_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch2_AlarmEnableCheckBox
        '
        Ch2_AlarmEnableCheckBox.AutoSize = True
        Ch2_AlarmEnableCheckBox.Location = New System.Drawing.Point(56, 67)
        Ch2_AlarmEnableCheckBox.Name = "Ch2_AlarmEnableCheckBox"
        Ch2_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Ch2_AlarmEnableCheckBox.TabIndex = 17
        Ch2_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Ch2_ClearButton
        '
        Ch2_ClearButton.Location = New System.Drawing.Point(214, 62)
        Ch2_ClearButton.Name = "Ch2_ClearButton"
        Ch2_ClearButton.Size = New System.Drawing.Size(33, 23)
        Ch2_ClearButton.TabIndex = 18
        Ch2_ClearButton.Text = "X"
        Ch2_ClearButton.UseVisualStyleBackColor = True
        '
        'Label177
        '
        Label177.AutoSize = True
        Label177.Location = New System.Drawing.Point(214, 11)
        Label177.Name = "Label177"
        Label177.Size = New System.Drawing.Size(31, 13)
        Label177.TabIndex = 4
        Label177.Text = "Clear"
        '
        'Ch1_NoLabel
        '
        Ch1_NoLabel.AutoSize = True
        Ch1_NoLabel.Location = New System.Drawing.Point(9, 41)
        Ch1_NoLabel.Name = "Ch1_NoLabel"
        Ch1_NoLabel.Size = New System.Drawing.Size(13, 13)
        Ch1_NoLabel.TabIndex = 9
        Ch1_NoLabel.Text = "1"
        '
        'Ch1_LastTimeLabel
        '
        Ch1_LastTimeLabel.AutoSize = True
        Ch1_LastTimeLabel.Location = New System.Drawing.Point(478, 41)
        Ch1_LastTimeLabel.Name = "Ch1_LastTimeLabel"
        Ch1_LastTimeLabel.Size = New System.Drawing.Size(83, 13)
        Ch1_LastTimeLabel.TabIndex = 15
        Ch1_LastTimeLabel.Text = "22/12/24 20:33"
        '
        'Ch1_FirstTimeLabel
        '
        Ch1_FirstTimeLabel.AutoSize = True
        Ch1_FirstTimeLabel.Location = New System.Drawing.Point(379, 41)
        Ch1_FirstTimeLabel.Name = "Ch1_FirstTimeLabel"
        Ch1_FirstTimeLabel.Size = New System.Drawing.Size(83, 13)
        Ch1_FirstTimeLabel.TabIndex = 14
        Ch1_FirstTimeLabel.Text = "22/12/24 20:33"
        '
        'Ch1_DialOnClearCheckBox
        '
        Ch1_DialOnClearCheckBox.AutoSize = True
        Ch1_DialOnClearCheckBox.Location = New System.Drawing.Point(336, 41)
        Ch1_DialOnClearCheckBox.Name = "Ch1_DialOnClearCheckBox"
        Ch1_DialOnClearCheckBox.Size = New System.Drawing.Size(15, 14)
        Ch1_DialOnClearCheckBox.TabIndex = 13
        Ch1_DialOnClearCheckBox.UseVisualStyleBackColor = True
        '
        'Ch1_DialOnAlarmCheckBox
        '
        Ch1_DialOnAlarmCheckBox.AutoSize = True
        Ch1_DialOnAlarmCheckBox.Location = New System.Drawing.Point(280, 41)
        Ch1_DialOnAlarmCheckBox.Name = "Ch1_DialOnAlarmCheckBox"
        Ch1_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Ch1_DialOnAlarmCheckBox.TabIndex = 12
        Ch1_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch1_AlarmEnableCheckBox
        '
        Ch1_AlarmEnableCheckBox.AutoSize = True
        Ch1_AlarmEnableCheckBox.Location = New System.Drawing.Point(56, 41)
        Ch1_AlarmEnableCheckBox.Name = "Ch1_AlarmEnableCheckBox"
        Ch1_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Ch1_AlarmEnableCheckBox.TabIndex = 10
        Ch1_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Ch1_ClearButton
        '
        Ch1_ClearButton.Location = New System.Drawing.Point(214, 36)
        Ch1_ClearButton.Name = "Ch1_ClearButton"
        Ch1_ClearButton.Size = New System.Drawing.Size(33, 23)
        Ch1_ClearButton.TabIndex = 11
        Ch1_ClearButton.Text = "X"
        Ch1_ClearButton.UseVisualStyleBackColor = True
        '
        'Label176
        '
        Label176.AutoSize = True
        Label176.Location = New System.Drawing.Point(494, 11)
        Label176.Name = "Label176"
        Label176.Size = New System.Drawing.Size(53, 13)
        Label176.TabIndex = 8
        Label176.Text = "Last Time"
        '
        'Label175
        '
        Label175.AutoSize = True
        Label175.Location = New System.Drawing.Point(395, 11)
        Label175.Name = "Label175"
        Label175.Size = New System.Drawing.Size(52, 13)
        Label175.TabIndex = 7
        Label175.Text = "First Time"
        '
        'Label174
        '
        Label174.AutoSize = True
        Label174.Location = New System.Drawing.Point(324, 4)
        Label174.Name = "Label174"
        Label174.Size = New System.Drawing.Size(40, 26)
        Label174.TabIndex = 6
        Label174.Text = "Dial on" & ChrW(13) & ChrW(10) & "clear"
        Label174.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label173
        '
        Label173.AutoSize = True
        Label173.Location = New System.Drawing.Point(267, 4)
        Label173.Name = "Label173"
        Label173.Size = New System.Drawing.Size(40, 26)
        Label173.TabIndex = 5
        Label173.Text = "Dial on" & ChrW(13) & ChrW(10) & "alarm"
        Label173.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label172
        '
        Label172.AutoSize = True
        Label172.Location = New System.Drawing.Point(158, 4)
        Label172.Name = "Label172"
        Label172.Size = New System.Drawing.Size(37, 26)
        Label172.TabIndex = 3
        Label172.Text = "Alarm" & ChrW(13) & ChrW(10) & "Status"
        Label172.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label171
        '
        Label171.AutoSize = True
        Label171.Location = New System.Drawing.Point(44, 11)
        Label171.Name = "Label171"
        Label171.Size = New System.Drawing.Size(40, 13)
        Label171.TabIndex = 1
        Label171.Text = "Enable"
        Label171.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label170
        '
        Label170.AutoSize = True
        Label170.Location = New System.Drawing.Point(106, 11)
        Label170.Name = "Label170"
        Label170.Size = New System.Drawing.Size(27, 13)
        Label170.TabIndex = 2
        Label170.Text = PC_LIVE
        '
        'Label169
        '
        Label169.AutoSize = True
        Label169.Location = New System.Drawing.Point(6, 11)
        Label169.Name = "Label169"
        Label169.Size = New System.Drawing.Size(24, 13)
        Label169.TabIndex = 0
        Label169.Text = "No."
        '
        'N4_RemoteCommsTab
        '
        N4_RemoteCommsTab.BackColor = System.Drawing.Color.Transparent
        N4_RemoteCommsTab.Controls.Add(Me.N4_RemoteCommsCMGroupBox)
        N4_RemoteCommsTab.Controls.Add(Me.N4_RemoteCommsLoggerGroupBox)
        N4_RemoteCommsTab.Location = New System.Drawing.Point(4, 22)
        N4_RemoteCommsTab.Name = "N4_RemoteCommsTab"
        N4_RemoteCommsTab.Size = New System.Drawing.Size(608, 456)
        N4_RemoteCommsTab.TabIndex = 18
        N4_RemoteCommsTab.Text = "Remote Comms"
        '
        'N4_RemoteCommsCMGroupBox
        '
        N4_RemoteCommsCMGroupBox.Controls.Add(Label298)
        N4_RemoteCommsCMGroupBox.Controls.Add(Label293)
        N4_RemoteCommsCMGroupBox.Controls.Add(N4_RepeatIntervalNUD)
        N4_RemoteCommsCMGroupBox.Controls.Add(Label282)
        N4_RemoteCommsCMGroupBox.Controls.Add(N4_NumberOfRepeatsNUD)
        N4_RemoteCommsCMGroupBox.Controls.Add(Label277)
        N4_RemoteCommsCMGroupBox.Controls.Add(N4_DataOnAlarmCheckBox)
        N4_RemoteCommsCMGroupBox.Controls.Add(N4_SubDailyDataIntervalComboBox)
        N4_RemoteCommsCMGroupBox.Controls.Add(Label283)
        N4_RemoteCommsCMGroupBox.Controls.Add(N4_SubDailyDataSyncComboBox)
        N4_RemoteCommsCMGroupBox.Controls.Add(N4_SubDailyDataCheckBox)
        N4_RemoteCommsCMGroupBox.Controls.Add(N4_RegularCheckBox)
        N4_RemoteCommsCMGroupBox.Controls.Add(N4_RegularIntervalComboBox)
        N4_RemoteCommsCMGroupBox.Controls.Add(N4_RegularWakeupTimePicker)
        N4_RemoteCommsCMGroupBox.Controls.Add(N4_RegularDayLabel)
        N4_RemoteCommsCMGroupBox.Controls.Add(N4_RegularTimeLabel)
        N4_RemoteCommsCMGroupBox.Controls.Add(N4_RegularDayComboBox)
        N4_RemoteCommsCMGroupBox.Controls.Add(N4_RCTabControl)
        N4_RemoteCommsCMGroupBox.Location = New System.Drawing.Point(18, 103)
        N4_RemoteCommsCMGroupBox.Name = "N4_RemoteCommsCMGroupBox"
        N4_RemoteCommsCMGroupBox.Size = New System.Drawing.Size(567, 342)
        N4_RemoteCommsCMGroupBox.TabIndex = 1
        N4_RemoteCommsCMGroupBox.TabStop = False
        N4_RemoteCommsCMGroupBox.Text = "Cellular module"
        '
        'Label298
        '
        Label298.Location = New System.Drawing.Point(291, 71)
        Label298.Name = "Label298"
        Label298.Size = New System.Drawing.Size(75, 13)
        Label298.TabIndex = 71
        Label298.Text = "at intervals of"
        Label298.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label293
        '
        Label293.AutoSize = True
        Label293.Location = New System.Drawing.Point(423, 71)
        Label293.Name = "Label293"
        Label293.Size = New System.Drawing.Size(28, 13)
        Label293.TabIndex = 70
        Label293.Text = "mins"
        '
        'N4_RepeatIntervalNUD
        '
        N4_RepeatIntervalNUD.Location = New System.Drawing.Point(372, 69)
        N4_RepeatIntervalNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        N4_RepeatIntervalNUD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        N4_RepeatIntervalNUD.Name = "N4_RepeatIntervalNUD"
        N4_RepeatIntervalNUD.Size = New System.Drawing.Size(45, 20)
        N4_RepeatIntervalNUD.TabIndex = 69
        N4_RepeatIntervalNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        N4_RepeatIntervalNUD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label282
        '
        Label282.AutoSize = True
        Label282.Location = New System.Drawing.Point(259, 71)
        Label282.Name = "Label282"
        Label282.Size = New System.Drawing.Size(34, 13)
        Label282.TabIndex = 68
        Label282.Text = "times,"
        '
        'N4_NumberOfRepeatsNUD
        '
        N4_NumberOfRepeatsNUD.Location = New System.Drawing.Point(208, 69)
        N4_NumberOfRepeatsNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        N4_NumberOfRepeatsNUD.Name = "N4_NumberOfRepeatsNUD"
        N4_NumberOfRepeatsNUD.Size = New System.Drawing.Size(45, 20)
        N4_NumberOfRepeatsNUD.TabIndex = 27
        N4_NumberOfRepeatsNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label277
        '
        Label277.Location = New System.Drawing.Point(147, 71)
        Label277.Name = "Label277"
        Label277.Size = New System.Drawing.Size(55, 13)
        Label277.TabIndex = 26
        Label277.Text = "Repeat"
        Label277.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_DataOnAlarmCheckBox
        '
        N4_DataOnAlarmCheckBox.AutoSize = True
        N4_DataOnAlarmCheckBox.Location = New System.Drawing.Point(20, 70)
        N4_DataOnAlarmCheckBox.Name = "N4_DataOnAlarmCheckBox"
        N4_DataOnAlarmCheckBox.Size = New System.Drawing.Size(127, 17)
        N4_DataOnAlarmCheckBox.TabIndex = 25
        N4_DataOnAlarmCheckBox.Text = "Send data on alarm..."
        N4_DataOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'N4_SubDailyDataIntervalComboBox
        '
        N4_SubDailyDataIntervalComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        N4_SubDailyDataIntervalComboBox.FormattingEnabled = True
        N4_SubDailyDataIntervalComboBox.Location = New System.Drawing.Point(190, 44)
        N4_SubDailyDataIntervalComboBox.Name = "N4_SubDailyDataIntervalComboBox"
        N4_SubDailyDataIntervalComboBox.Size = New System.Drawing.Size(88, 21)
        N4_SubDailyDataIntervalComboBox.TabIndex = 22
        '
        'Label283
        '
        Label283.Location = New System.Drawing.Point(283, 47)
        Label283.Name = "Label283"
        Label283.Size = New System.Drawing.Size(53, 13)
        Label283.TabIndex = 23
        Label283.Text = "Sync to:"
        Label283.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_SubDailyDataSyncComboBox
        '
        N4_SubDailyDataSyncComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        N4_SubDailyDataSyncComboBox.FormattingEnabled = True
        N4_SubDailyDataSyncComboBox.Items.AddRange(New Object() {"00:00", "-"})
        N4_SubDailyDataSyncComboBox.Location = New System.Drawing.Point(342, 44)
        N4_SubDailyDataSyncComboBox.Name = "N4_SubDailyDataSyncComboBox"
        N4_SubDailyDataSyncComboBox.Size = New System.Drawing.Size(64, 21)
        N4_SubDailyDataSyncComboBox.TabIndex = 24
        '
        'N4_SubDailyDataCheckBox
        '
        N4_SubDailyDataCheckBox.AutoSize = True
        N4_SubDailyDataCheckBox.Location = New System.Drawing.Point(20, 46)
        N4_SubDailyDataCheckBox.Name = "N4_SubDailyDataCheckBox"
        N4_SubDailyDataCheckBox.Size = New System.Drawing.Size(157, 17)
        N4_SubDailyDataCheckBox.TabIndex = 21
        N4_SubDailyDataCheckBox.Text = "Send data sub-daily every..."
        N4_SubDailyDataCheckBox.UseVisualStyleBackColor = True
        '
        'N4_RegularCheckBox
        '
        N4_RegularCheckBox.AutoSize = True
        N4_RegularCheckBox.Location = New System.Drawing.Point(20, 22)
        N4_RegularCheckBox.Name = "N4_RegularCheckBox"
        N4_RegularCheckBox.Size = New System.Drawing.Size(113, 17)
        N4_RegularCheckBox.TabIndex = 15
        N4_RegularCheckBox.Text = "Send data every..."
        N4_RegularCheckBox.UseVisualStyleBackColor = True
        '
        'N4_RegularIntervalComboBox
        '
        N4_RegularIntervalComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        N4_RegularIntervalComboBox.FormattingEnabled = True
        N4_RegularIntervalComboBox.Items.AddRange(New Object() {"Day", "Week", "Month"})
        N4_RegularIntervalComboBox.Location = New System.Drawing.Point(154, 19)
        N4_RegularIntervalComboBox.Name = "N4_RegularIntervalComboBox"
        N4_RegularIntervalComboBox.Size = New System.Drawing.Size(66, 21)
        N4_RegularIntervalComboBox.TabIndex = 16
        '
        'N4_RegularWakeupTimePicker
        '
        N4_RegularWakeupTimePicker.CustomFormat = "HH:mm"
        N4_RegularWakeupTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        N4_RegularWakeupTimePicker.Location = New System.Drawing.Point(254, 19)
        N4_RegularWakeupTimePicker.Name = "N4_RegularWakeupTimePicker"
        N4_RegularWakeupTimePicker.ShowUpDown = True
        N4_RegularWakeupTimePicker.Size = New System.Drawing.Size(58, 20)
        N4_RegularWakeupTimePicker.TabIndex = 18
        N4_RegularWakeupTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'N4_RegularDayLabel
        '
        N4_RegularDayLabel.Location = New System.Drawing.Point(315, 22)
        N4_RegularDayLabel.Name = "N4_RegularDayLabel"
        N4_RegularDayLabel.Size = New System.Drawing.Size(27, 13)
        N4_RegularDayLabel.TabIndex = 19
        N4_RegularDayLabel.Text = "on"
        N4_RegularDayLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_RegularTimeLabel
        '
        N4_RegularTimeLabel.Location = New System.Drawing.Point(226, 22)
        N4_RegularTimeLabel.Name = "N4_RegularTimeLabel"
        N4_RegularTimeLabel.Size = New System.Drawing.Size(22, 13)
        N4_RegularTimeLabel.TabIndex = 17
        N4_RegularTimeLabel.Text = "at"
        N4_RegularTimeLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_RegularDayComboBox
        '
        N4_RegularDayComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        N4_RegularDayComboBox.FormattingEnabled = True
        N4_RegularDayComboBox.Location = New System.Drawing.Point(348, 19)
        N4_RegularDayComboBox.Name = "N4_RegularDayComboBox"
        N4_RegularDayComboBox.Size = New System.Drawing.Size(57, 21)
        N4_RegularDayComboBox.TabIndex = 20
        '
        'N4_RCTabControl
        '
        N4_RCTabControl.Controls.Add(N4_RCBearerTab)
        N4_RCTabControl.Controls.Add(N4_RCModemTab)
        N4_RCTabControl.Location = New System.Drawing.Point(6, 96)
        N4_RCTabControl.Name = "N4_RCTabControl"
        N4_RCTabControl.SelectedIndex = 0
        N4_RCTabControl.Size = New System.Drawing.Size(555, 240)
        N4_RCTabControl.TabIndex = 14
        '
        'N4_RCBearerTab
        '
        N4_RCBearerTab.BackColor = System.Drawing.Color.Transparent
        N4_RCBearerTab.Controls.Add(Me.N4_MQTTBrokerGroupBox)
        N4_RCBearerTab.Controls.Add(Me.N4_APNGroupBox)
        N4_RCBearerTab.Location = New System.Drawing.Point(4, 22)
        N4_RCBearerTab.Name = "N4_RCBearerTab"
        N4_RCBearerTab.Padding = New System.Windows.Forms.Padding(3)
        N4_RCBearerTab.Size = New System.Drawing.Size(547, 214)
        N4_RCBearerTab.TabIndex = 0
        N4_RCBearerTab.Text = "Bearer"
        '
        'N4_MQTTBrokerGroupBox
        '
        N4_MQTTBrokerGroupBox.Controls.Add(Me.N4_EditMQTTPasswordButton)
        N4_MQTTBrokerGroupBox.Controls.Add(Me.Label64)
        N4_MQTTBrokerGroupBox.Controls.Add(Me.N4_MQTTBrokerUserNameTextBox)
        N4_MQTTBrokerGroupBox.Controls.Add(Me.N4_MQTTBrokerPasswordTextBox)
        N4_MQTTBrokerGroupBox.Controls.Add(Me.Label65)
        N4_MQTTBrokerGroupBox.Controls.Add(Me.Label147)
        N4_MQTTBrokerGroupBox.Controls.Add(Me.N4_MQTTBrokerURLTextBox)
        N4_MQTTBrokerGroupBox.Controls.Add(Me.N4_MQTTBrokerPortTextBox)
        N4_MQTTBrokerGroupBox.Controls.Add(Me.Label149)
        N4_MQTTBrokerGroupBox.Location = New System.Drawing.Point(14, 107)
        N4_MQTTBrokerGroupBox.Name = "N4_MQTTBrokerGroupBox"
        N4_MQTTBrokerGroupBox.Size = New System.Drawing.Size(456, 94)
        N4_MQTTBrokerGroupBox.TabIndex = 2
        N4_MQTTBrokerGroupBox.TabStop = False
        N4_MQTTBrokerGroupBox.Text = "MQTT Broker"
        '
        'N4_EditMQTTPasswordButton
        '
        N4_EditMQTTPasswordButton.Location = New System.Drawing.Point(209, 63)
        N4_EditMQTTPasswordButton.Name = "N4_EditMQTTPasswordButton"
        N4_EditMQTTPasswordButton.Size = New System.Drawing.Size(46, 23)
        N4_EditMQTTPasswordButton.TabIndex = 8
        N4_EditMQTTPasswordButton.Text = "Edit"
        N4_EditMQTTPasswordButton.UseVisualStyleBackColor = True
        '
        'Label64
        '
        Label64.Location = New System.Drawing.Point(8, 44)
        Label64.Name = "Label64"
        Label64.Size = New System.Drawing.Size(64, 13)
        Label64.TabIndex = 4
        Label64.Text = "User name:"
        Label64.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_MQTTBrokerUserNameTextBox
        '
        N4_MQTTBrokerUserNameTextBox.BackColor = System.Drawing.SystemColors.Window
        N4_MQTTBrokerUserNameTextBox.ContextMenuStrip = TextBoxContextMenuStrip
        N4_MQTTBrokerUserNameTextBox.Location = New System.Drawing.Point(78, 41)
        N4_MQTTBrokerUserNameTextBox.Name = "N4_MQTTBrokerUserNameTextBox"
        N4_MQTTBrokerUserNameTextBox.Size = New System.Drawing.Size(125, 20)
        N4_MQTTBrokerUserNameTextBox.TabIndex = 5
        '
        'N4_MQTTBrokerPasswordTextBox
        '
        N4_MQTTBrokerPasswordTextBox.BackColor = System.Drawing.SystemColors.Window
        N4_MQTTBrokerPasswordTextBox.ContextMenuStrip = TextBoxContextMenuStrip
        N4_MQTTBrokerPasswordTextBox.Location = New System.Drawing.Point(78, 65)
        N4_MQTTBrokerPasswordTextBox.Name = "N4_MQTTBrokerPasswordTextBox"
        N4_MQTTBrokerPasswordTextBox.Size = New System.Drawing.Size(125, 20)
        N4_MQTTBrokerPasswordTextBox.TabIndex = 7
        '
        'Label65
        '
        Label65.Location = New System.Drawing.Point(6, 68)
        Label65.Name = "Label65"
        Label65.Size = New System.Drawing.Size(66, 13)
        Label65.TabIndex = 6
        Label65.Text = "Password:"
        Label65.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label147
        '
        Label147.Location = New System.Drawing.Point(6, 20)
        Label147.Name = "Label147"
        Label147.Size = New System.Drawing.Size(66, 13)
        Label147.TabIndex = 0
        Label147.Text = "URL/IP:"
        Label147.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'N4_MQTTBrokerURLTextBox
        '
        N4_MQTTBrokerURLTextBox.BackColor = System.Drawing.SystemColors.Window
        N4_MQTTBrokerURLTextBox.ContextMenuStrip = TextBoxContextMenuStrip
        N4_MQTTBrokerURLTextBox.Location = New System.Drawing.Point(78, 17)
        N4_MQTTBrokerURLTextBox.Name = "N4_MQTTBrokerURLTextBox"
        N4_MQTTBrokerURLTextBox.Size = New System.Drawing.Size(257, 20)
        N4_MQTTBrokerURLTextBox.TabIndex = 1
        '
        'N4_MQTTBrokerPortTextBox
        '
        N4_MQTTBrokerPortTextBox.BackColor = System.Drawing.SystemColors.Window
        N4_MQTTBrokerPortTextBox.ContextMenuStrip = TextBoxContextMenuStrip
        N4_MQTTBrokerPortTextBox.Location = New System.Drawing.Point(396, 17)
        N4_MQTTBrokerPortTextBox.Name = "N4_MQTTBrokerPortTextBox"
        N4_MQTTBrokerPortTextBox.Size = New System.Drawing.Size(47, 20)
        N4_MQTTBrokerPortTextBox.TabIndex = 3
        '
        'Label149
        '
        Label149.Location = New System.Drawing.Point(346, 20)
        Label149.Name = "Label149"
        Label149.Size = New System.Drawing.Size(44, 13)
        Label149.TabIndex = 2
        Label149.Text = "Port:"
        Label149.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'N4_APNGroupBox
        '
        N4_APNGroupBox.Controls.Add(Me.Label151)
        N4_APNGroupBox.Controls.Add(Me.Label154)
        N4_APNGroupBox.Controls.Add(Me.N4_APNUserNameTextBox)
        N4_APNGroupBox.Controls.Add(Me.N4_APNPasswordTextBox)
        N4_APNGroupBox.Controls.Add(Me.N4_APNServerTextBox)
        N4_APNGroupBox.Controls.Add(Me.Label155)
        N4_APNGroupBox.Location = New System.Drawing.Point(14, 6)
        N4_APNGroupBox.Name = "N4_APNGroupBox"
        N4_APNGroupBox.Size = New System.Drawing.Size(301, 95)
        N4_APNGroupBox.TabIndex = 0
        N4_APNGroupBox.TabStop = False
        N4_APNGroupBox.Text = "Primary APN"
        '
        'Label151
        '
        Label151.Location = New System.Drawing.Point(8, 21)
        Label151.Name = "Label151"
        Label151.Size = New System.Drawing.Size(64, 13)
        Label151.TabIndex = 0
        Label151.Text = "Server:"
        Label151.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label154
        '
        Label154.Location = New System.Drawing.Point(8, 45)
        Label154.Name = "Label154"
        Label154.Size = New System.Drawing.Size(64, 13)
        Label154.TabIndex = 2
        Label154.Text = "User name:"
        Label154.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_APNUserNameTextBox
        '
        N4_APNUserNameTextBox.BackColor = System.Drawing.SystemColors.Window
        N4_APNUserNameTextBox.ContextMenuStrip = TextBoxContextMenuStrip
        N4_APNUserNameTextBox.Location = New System.Drawing.Point(78, 42)
        N4_APNUserNameTextBox.Name = "N4_APNUserNameTextBox"
        N4_APNUserNameTextBox.Size = New System.Drawing.Size(125, 20)
        N4_APNUserNameTextBox.TabIndex = 3
        '
        'N4_APNPasswordTextBox
        '
        N4_APNPasswordTextBox.BackColor = System.Drawing.SystemColors.Window
        N4_APNPasswordTextBox.ContextMenuStrip = TextBoxContextMenuStrip
        N4_APNPasswordTextBox.Location = New System.Drawing.Point(78, 66)
        N4_APNPasswordTextBox.Name = "N4_APNPasswordTextBox"
        N4_APNPasswordTextBox.Size = New System.Drawing.Size(125, 20)
        N4_APNPasswordTextBox.TabIndex = 5
        N4_APNPasswordTextBox.UseSystemPasswordChar = True
        '
        'N4_APNServerTextBox
        '
        N4_APNServerTextBox.BackColor = System.Drawing.SystemColors.Window
        N4_APNServerTextBox.ContextMenuStrip = TextBoxContextMenuStrip
        N4_APNServerTextBox.Location = New System.Drawing.Point(78, 18)
        N4_APNServerTextBox.Name = "N4_APNServerTextBox"
        N4_APNServerTextBox.Size = New System.Drawing.Size(212, 20)
        N4_APNServerTextBox.TabIndex = 1
        '
        'Label155
        '
        Label155.Location = New System.Drawing.Point(6, 69)
        Label155.Name = "Label155"
        Label155.Size = New System.Drawing.Size(66, 13)
        Label155.TabIndex = 4
        Label155.Text = "Password:"
        Label155.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_RCModemTab
        '
        N4_RCModemTab.BackColor = System.Drawing.Color.Transparent
        N4_RCModemTab.Controls.Add(Me.N4_DailyModemResetCheckBox)
        N4_RCModemTab.Controls.Add(Me.N4_IMEITextBox)
        N4_RCModemTab.Controls.Add(Me.IPWakeupGroupBox)
        N4_RCModemTab.Controls.Add(Me.Label61)
        N4_RCModemTab.Controls.Add(Me.N4_MAOCheckBox)
        N4_RCModemTab.Controls.Add(Me.SMSWakeupGroupBox)
        N4_RCModemTab.Location = New System.Drawing.Point(4, 22)
        N4_RCModemTab.Name = "N4_RCModemTab"
        N4_RCModemTab.Size = New System.Drawing.Size(547, 214)
        N4_RCModemTab.TabIndex = 2
        N4_RCModemTab.Text = "Modem"
        '
        'N4_DailyModemResetCheckBox
        '
        N4_DailyModemResetCheckBox.AutoSize = True
        N4_DailyModemResetCheckBox.Location = New System.Drawing.Point(20, 34)
        N4_DailyModemResetCheckBox.Name = "N4_DailyModemResetCheckBox"
        N4_DailyModemResetCheckBox.Size = New System.Drawing.Size(124, 17)
        N4_DailyModemResetCheckBox.TabIndex = 1
        N4_DailyModemResetCheckBox.Text = "Daily reset of modem"
        N4_DailyModemResetCheckBox.UseVisualStyleBackColor = True
        '
        'N4_IMEITextBox
        '
        N4_IMEITextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        N4_IMEITextBox.ContextMenuStrip = CopyContextMenuStrip
        N4_IMEITextBox.Location = New System.Drawing.Point(50, 176)
        N4_IMEITextBox.Name = "N4_IMEITextBox"
        N4_IMEITextBox.ReadOnly = True
        N4_IMEITextBox.Size = New System.Drawing.Size(114, 13)
        N4_IMEITextBox.TabIndex = 5
        N4_IMEITextBox.Text = "123"
        '
        'IPWakeupGroupBox
        '
        IPWakeupGroupBox.Controls.Add(Me.N4_IPWakeupEnableCheckBox)
        IPWakeupGroupBox.Controls.Add(Me.Label156)
        IPWakeupGroupBox.Controls.Add(Me.N4_IPWakeupPortTextBox)
        IPWakeupGroupBox.Controls.Add(Me.Label157)
        IPWakeupGroupBox.Controls.Add(Me.N4_IPWakeupURLTextBox)
        IPWakeupGroupBox.Location = New System.Drawing.Point(246, 62)
        IPWakeupGroupBox.Name = "IPWakeupGroupBox"
        IPWakeupGroupBox.Size = New System.Drawing.Size(286, 94)
        IPWakeupGroupBox.TabIndex = 4
        IPWakeupGroupBox.TabStop = False
        IPWakeupGroupBox.Text = "IP Wakeup"
        '
        'N4_IPWakeupEnableCheckBox
        '
        N4_IPWakeupEnableCheckBox.AutoSize = True
        N4_IPWakeupEnableCheckBox.Location = New System.Drawing.Point(14, 20)
        N4_IPWakeupEnableCheckBox.Name = "N4_IPWakeupEnableCheckBox"
        N4_IPWakeupEnableCheckBox.Size = New System.Drawing.Size(59, 17)
        N4_IPWakeupEnableCheckBox.TabIndex = 0
        N4_IPWakeupEnableCheckBox.Text = "Enable"
        N4_IPWakeupEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Label156
        '
        Label156.Location = New System.Drawing.Point(6, 68)
        Label156.Name = "Label156"
        Label156.Size = New System.Drawing.Size(49, 13)
        Label156.TabIndex = 3
        Label156.Text = "Port:"
        Label156.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_IPWakeupPortTextBox
        '
        N4_IPWakeupPortTextBox.BackColor = System.Drawing.SystemColors.Window
        N4_IPWakeupPortTextBox.ContextMenuStrip = TextBoxContextMenuStrip
        N4_IPWakeupPortTextBox.Location = New System.Drawing.Point(61, 65)
        N4_IPWakeupPortTextBox.Name = "N4_IPWakeupPortTextBox"
        N4_IPWakeupPortTextBox.Size = New System.Drawing.Size(47, 20)
        N4_IPWakeupPortTextBox.TabIndex = 4
        '
        'Label157
        '
        Label157.Location = New System.Drawing.Point(3, 44)
        Label157.Name = "Label157"
        Label157.Size = New System.Drawing.Size(52, 13)
        Label157.TabIndex = 1
        Label157.Text = "URL/IP:"
        Label157.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_IPWakeupURLTextBox
        '
        N4_IPWakeupURLTextBox.BackColor = System.Drawing.SystemColors.Window
        N4_IPWakeupURLTextBox.ContextMenuStrip = TextBoxContextMenuStrip
        N4_IPWakeupURLTextBox.Location = New System.Drawing.Point(61, 41)
        N4_IPWakeupURLTextBox.Name = "N4_IPWakeupURLTextBox"
        N4_IPWakeupURLTextBox.Size = New System.Drawing.Size(212, 20)
        N4_IPWakeupURLTextBox.TabIndex = 2
        '
        'Label61
        '
        Label61.Location = New System.Drawing.Point(2, 176)
        Label61.Name = "Label61"
        Label61.Size = New System.Drawing.Size(42, 13)
        Label61.TabIndex = 4
        Label61.Text = "IMEI:"
        Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'N4_MAOCheckBox
        '
        N4_MAOCheckBox.AutoSize = True
        N4_MAOCheckBox.Location = New System.Drawing.Point(20, 10)
        N4_MAOCheckBox.Name = "N4_MAOCheckBox"
        N4_MAOCheckBox.Size = New System.Drawing.Size(205, 17)
        N4_MAOCheckBox.TabIndex = 0
        N4_MAOCheckBox.Text = "Modem always on, for remote wakeup"
        N4_MAOCheckBox.UseVisualStyleBackColor = True
        '
        'SMSWakeupGroupBox
        '
        SMSWakeupGroupBox.Controls.Add(Me.N4_SMSWakeupEnableCheckBox)
        SMSWakeupGroupBox.Controls.Add(Me.Label77)
        SMSWakeupGroupBox.Controls.Add(Me.N4_SMSAcceptNo2TextBox)
        SMSWakeupGroupBox.Controls.Add(Me.Label72)
        SMSWakeupGroupBox.Controls.Add(Me.N4_SMSAcceptNo1TextBox)
        SMSWakeupGroupBox.Location = New System.Drawing.Point(13, 62)
        SMSWakeupGroupBox.Name = "SMSWakeupGroupBox"
        SMSWakeupGroupBox.Size = New System.Drawing.Size(227, 94)
        SMSWakeupGroupBox.TabIndex = 3
        SMSWakeupGroupBox.TabStop = False
        SMSWakeupGroupBox.Text = "SMS Wakeup"
        '
        'N4_SMSWakeupEnableCheckBox
        '
        N4_SMSWakeupEnableCheckBox.AutoSize = True
        N4_SMSWakeupEnableCheckBox.Location = New System.Drawing.Point(14, 20)
        N4_SMSWakeupEnableCheckBox.Name = "N4_SMSWakeupEnableCheckBox"
        N4_SMSWakeupEnableCheckBox.Size = New System.Drawing.Size(59, 17)
        N4_SMSWakeupEnableCheckBox.TabIndex = 0
        N4_SMSWakeupEnableCheckBox.Text = "Enable"
        N4_SMSWakeupEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Label77
        '
        Label77.Location = New System.Drawing.Point(3, 68)
        Label77.Name = "Label77"
        Label77.Size = New System.Drawing.Size(77, 13)
        Label77.TabIndex = 3
        Label77.Text = "Accept No.2:"
        Label77.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_SMSAcceptNo2TextBox
        '
        N4_SMSAcceptNo2TextBox.BackColor = System.Drawing.SystemColors.Window
        N4_SMSAcceptNo2TextBox.ContextMenuStrip = TextBoxContextMenuStrip
        N4_SMSAcceptNo2TextBox.Location = New System.Drawing.Point(86, 65)
        N4_SMSAcceptNo2TextBox.Name = "N4_SMSAcceptNo2TextBox"
        N4_SMSAcceptNo2TextBox.Size = New System.Drawing.Size(125, 20)
        N4_SMSAcceptNo2TextBox.TabIndex = 4
        '
        'Label72
        '
        Label72.Location = New System.Drawing.Point(3, 44)
        Label72.Name = "Label72"
        Label72.Size = New System.Drawing.Size(77, 13)
        Label72.TabIndex = 1
        Label72.Text = "Accept No.1:"
        Label72.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_SMSAcceptNo1TextBox
        '
        N4_SMSAcceptNo1TextBox.BackColor = System.Drawing.SystemColors.Window
        N4_SMSAcceptNo1TextBox.ContextMenuStrip = TextBoxContextMenuStrip
        N4_SMSAcceptNo1TextBox.Location = New System.Drawing.Point(86, 41)
        N4_SMSAcceptNo1TextBox.Name = "N4_SMSAcceptNo1TextBox"
        N4_SMSAcceptNo1TextBox.Size = New System.Drawing.Size(125, 20)
        N4_SMSAcceptNo1TextBox.TabIndex = 2
        '
        'N4_RemoteCommsLoggerGroupBox
        '
        N4_RemoteCommsLoggerGroupBox.Controls.Add(Me.N4_Dialout3WarningLabel)
        N4_RemoteCommsLoggerGroupBox.Controls.Add(Me.N4_Dialout2WarningLabel)
        N4_RemoteCommsLoggerGroupBox.Controls.Add(Me.N4_Dialout1WarningLabel)
        N4_RemoteCommsLoggerGroupBox.Controls.Add(Me.N4_Dialout3WarningPictureBox)
        N4_RemoteCommsLoggerGroupBox.Controls.Add(Me.N4_Dialout2WarningPictureBox)
        N4_RemoteCommsLoggerGroupBox.Controls.Add(Me.N4_Dialout1WarningPictureBox)
        N4_RemoteCommsLoggerGroupBox.Controls.Add(Me.Label73)
        N4_RemoteCommsLoggerGroupBox.Controls.Add(Me.DialOutNumber3Label)
        N4_RemoteCommsLoggerGroupBox.Controls.Add(Me.N4_Dialout1TextBox)
        N4_RemoteCommsLoggerGroupBox.Controls.Add(Me.N4_Dialout3TextBox)
        N4_RemoteCommsLoggerGroupBox.Controls.Add(Me.N4_Dialout2TextBox)
        N4_RemoteCommsLoggerGroupBox.Controls.Add(Me.Label83)
        N4_RemoteCommsLoggerGroupBox.Location = New System.Drawing.Point(18, 3)
        N4_RemoteCommsLoggerGroupBox.Name = "N4_RemoteCommsLoggerGroupBox"
        N4_RemoteCommsLoggerGroupBox.Size = New System.Drawing.Size(567, 94)
        N4_RemoteCommsLoggerGroupBox.TabIndex = 0
        N4_RemoteCommsLoggerGroupBox.TabStop = False
        N4_RemoteCommsLoggerGroupBox.Text = "Logger"
        '
        'N4_Dialout3WarningLabel
        '
        N4_Dialout3WarningLabel.AutoSize = True
        N4_Dialout3WarningLabel.Location = New System.Drawing.Point(255, 68)
        N4_Dialout3WarningLabel.Name = "N4_Dialout3WarningLabel"
        N4_Dialout3WarningLabel.Size = New System.Drawing.Size(109, 13)
        N4_Dialout3WarningLabel.TabIndex = 69
        N4_Dialout3WarningLabel.Text = "Need at least 2 digits."
        '
        'N4_Dialout2WarningLabel
        '
        N4_Dialout2WarningLabel.AutoSize = True
        N4_Dialout2WarningLabel.Location = New System.Drawing.Point(255, 44)
        N4_Dialout2WarningLabel.Name = "N4_Dialout2WarningLabel"
        N4_Dialout2WarningLabel.Size = New System.Drawing.Size(109, 13)
        N4_Dialout2WarningLabel.TabIndex = 68
        N4_Dialout2WarningLabel.Text = "Need at least 2 digits."
        '
        'N4_Dialout1WarningLabel
        '
        N4_Dialout1WarningLabel.AutoSize = True
        N4_Dialout1WarningLabel.Location = New System.Drawing.Point(255, 20)
        N4_Dialout1WarningLabel.Name = "N4_Dialout1WarningLabel"
        N4_Dialout1WarningLabel.Size = New System.Drawing.Size(12, 13)
        N4_Dialout1WarningLabel.TabIndex = 67
        N4_Dialout1WarningLabel.Text = "x"
        '
        'N4_Dialout3WarningPictureBox
        '
        N4_Dialout3WarningPictureBox.BackColor = System.Drawing.Color.Transparent
        N4_Dialout3WarningPictureBox.Image = My.Resources.Resources.WarningTriangle_Red_Transparent
        N4_Dialout3WarningPictureBox.Location = New System.Drawing.Point(228, 65)
        N4_Dialout3WarningPictureBox.Name = "N4_Dialout3WarningPictureBox"
        N4_Dialout3WarningPictureBox.Size = New System.Drawing.Size(21, 19)
        N4_Dialout3WarningPictureBox.TabIndex = 66
        N4_Dialout3WarningPictureBox.TabStop = False
        '
        'N4_Dialout2WarningPictureBox
        '
        N4_Dialout2WarningPictureBox.BackColor = System.Drawing.Color.Transparent
        N4_Dialout2WarningPictureBox.Image = My.Resources.Resources.WarningTriangle_Red_Transparent
        N4_Dialout2WarningPictureBox.Location = New System.Drawing.Point(228, 41)
        N4_Dialout2WarningPictureBox.Name = "N4_Dialout2WarningPictureBox"
        N4_Dialout2WarningPictureBox.Size = New System.Drawing.Size(21, 19)
        N4_Dialout2WarningPictureBox.TabIndex = 65
        N4_Dialout2WarningPictureBox.TabStop = False
        '
        'N4_Dialout1WarningPictureBox
        '
        N4_Dialout1WarningPictureBox.BackColor = System.Drawing.Color.Transparent
        N4_Dialout1WarningPictureBox.Image = My.Resources.Resources.WarningTriangle_Red_Transparent
        N4_Dialout1WarningPictureBox.Location = New System.Drawing.Point(228, 17)
        N4_Dialout1WarningPictureBox.Name = "N4_Dialout1WarningPictureBox"
        N4_Dialout1WarningPictureBox.Size = New System.Drawing.Size(21, 19)
        N4_Dialout1WarningPictureBox.TabIndex = 64
        N4_Dialout1WarningPictureBox.TabStop = False
        '
        'Label73
        '
        Label73.Location = New System.Drawing.Point(6, 16)
        Label73.Name = "Label73"
        Label73.Size = New System.Drawing.Size(107, 20)
        Label73.TabIndex = 0
        Label73.Text = "Dial-out number 1:"
        Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DialOutNumber3Label
        '
        DialOutNumber3Label.Location = New System.Drawing.Point(6, 64)
        DialOutNumber3Label.Name = "DialOutNumber3Label"
        DialOutNumber3Label.Size = New System.Drawing.Size(107, 20)
        DialOutNumber3Label.TabIndex = 4
        DialOutNumber3Label.Text = "x:"
        DialOutNumber3Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'N4_Dialout1TextBox
        '
        N4_Dialout1TextBox.BackColor = System.Drawing.SystemColors.Window
        N4_Dialout1TextBox.ContextMenuStrip = TextBoxContextMenuStrip
        N4_Dialout1TextBox.Location = New System.Drawing.Point(119, 17)
        N4_Dialout1TextBox.Name = "N4_Dialout1TextBox"
        N4_Dialout1TextBox.Size = New System.Drawing.Size(90, 20)
        N4_Dialout1TextBox.TabIndex = 1
        ToolTip1.SetToolTip(N4_Dialout1TextBox, "x")
        '
        'N4_Dialout3TextBox
        '
        N4_Dialout3TextBox.BackColor = System.Drawing.SystemColors.Window
        N4_Dialout3TextBox.ContextMenuStrip = TextBoxContextMenuStrip
        N4_Dialout3TextBox.Location = New System.Drawing.Point(119, 65)
        N4_Dialout3TextBox.Name = "N4_Dialout3TextBox"
        N4_Dialout3TextBox.Size = New System.Drawing.Size(90, 20)
        N4_Dialout3TextBox.TabIndex = 5
        ToolTip1.SetToolTip(N4_Dialout3TextBox, "x")
        '
        'N4_Dialout2TextBox
        '
        N4_Dialout2TextBox.BackColor = System.Drawing.SystemColors.Window
        N4_Dialout2TextBox.ContextMenuStrip = TextBoxContextMenuStrip
        N4_Dialout2TextBox.Location = New System.Drawing.Point(119, 41)
        N4_Dialout2TextBox.Name = "N4_Dialout2TextBox"
        N4_Dialout2TextBox.Size = New System.Drawing.Size(90, 20)
        N4_Dialout2TextBox.TabIndex = 3
        ToolTip1.SetToolTip(N4_Dialout2TextBox, "x")
        '
        'Label83
        '
        Label83.Location = New System.Drawing.Point(6, 40)
        Label83.Name = "Label83"
        Label83.Size = New System.Drawing.Size(107, 20)
        Label83.TabIndex = 2
        Label83.Text = "Dial-out number 2:"
        Label83.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'N4_PowerTab
        '
        N4_PowerTab.BackColor = System.Drawing.Color.Transparent
        N4_PowerTab.Controls.Add(Me.N4_PowerTab_CellModGroupBox)
        N4_PowerTab.Controls.Add(Me.N4_PowerTab_LoggerGroupBox)
        N4_PowerTab.Location = New System.Drawing.Point(4, 22)
        N4_PowerTab.Name = "N4_PowerTab"
        N4_PowerTab.Size = New System.Drawing.Size(608, 456)
        N4_PowerTab.TabIndex = 20
        N4_PowerTab.Text = "Power"
        '
        'N4_PowerTab_CellModGroupBox
        '
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_HLC_LiveLabel)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.Label194)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.PictureBox2)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.PictureBox3)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.PictureBox4)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.PictureBox5)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_PVBattery_LiveLabel)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_PVBattery_ThresholdNUD)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_PVBatteryNALow_ClearButton)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_PVBatteryNALow_AlarmStatusPictureBox)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_PVBatteryNALow_DialOnAlarmCheckBox)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_PVBatteryNALow_AlarmEnableCheckBox)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_PVBatteryLow_ClearButton)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_PVBatteryLow_AlarmStatusPictureBox)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_PVBatteryLow_DialOnAlarmCheckBox)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_PVBatteryLow_AlarmEnableCheckBox)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_ExtPwrNALow_ClearButton)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_ExtPwrNALow_AlarmStatusPictureBox)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_ExtPwrNALow_DialOnAlarmCheckBox)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_ExtPwrNALow_AlarmEnableCheckBox)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_ExtPwrLow_ClearButton)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_ExtPwrLow_AlarmStatusPictureBox)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_ExtPwrLow_DialOnAlarmCheckBox)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_ExtPwrLow_AlarmEnableCheckBox)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_ExtPwr_LiveLabel)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.Label162)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.Label165)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.Label166)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.Label167)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.Label168)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.Label188)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.Label189)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.EM_ExtPwr_ThresholdNUD)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.Label191)
        N4_PowerTab_CellModGroupBox.Controls.Add(Me.N4_ValvePowerCheckBox)
        N4_PowerTab_CellModGroupBox.Location = New System.Drawing.Point(10, 209)
        N4_PowerTab_CellModGroupBox.Name = "N4_PowerTab_CellModGroupBox"
        N4_PowerTab_CellModGroupBox.Size = New System.Drawing.Size(586, 235)
        N4_PowerTab_CellModGroupBox.TabIndex = 13
        N4_PowerTab_CellModGroupBox.TabStop = False
        N4_PowerTab_CellModGroupBox.Text = "Cellular module"
        '
        'EM_HLC_LiveLabel
        '
        EM_HLC_LiveLabel.Location = New System.Drawing.Point(166, 60)
        EM_HLC_LiveLabel.Name = "EM_HLC_LiveLabel"
        EM_HLC_LiveLabel.Size = New System.Drawing.Size(45, 13)
        EM_HLC_LiveLabel.TabIndex = 142
        EM_HLC_LiveLabel.Text = "3.00 V"
        EM_HLC_LiveLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label194
        '
        Label194.ForeColor = System.Drawing.SystemColors.ControlText
        Label194.Location = New System.Drawing.Point(78, 60)
        Label194.Name = "Label194"
        Label194.Size = New System.Drawing.Size(75, 13)
        Label194.TabIndex = 141
        Label194.Text = "HLC:"
        Label194.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PictureBox2
        '
        PictureBox2.Image = My.Resources.Resources.Alarm_Icons_Profile_Low2Normal
        PictureBox2.Location = New System.Drawing.Point(298, 158)
        PictureBox2.Name = "PictureBox2"
        PictureBox2.Size = New System.Drawing.Size(18, 18)
        PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        PictureBox2.TabIndex = 140
        PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        PictureBox3.Image = My.Resources.Resources.Alarm_Icons_Profile_Low2Normal
        PictureBox3.Location = New System.Drawing.Point(298, 108)
        PictureBox3.Name = "PictureBox3"
        PictureBox3.Size = New System.Drawing.Size(18, 18)
        PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        PictureBox3.TabIndex = 139
        PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        PictureBox4.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2Low
        PictureBox4.Location = New System.Drawing.Point(298, 134)
        PictureBox4.Name = "PictureBox4"
        PictureBox4.Size = New System.Drawing.Size(18, 18)
        PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        PictureBox4.TabIndex = 138
        PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        PictureBox5.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2Low
        PictureBox5.Location = New System.Drawing.Point(298, 84)
        PictureBox5.Name = "PictureBox5"
        PictureBox5.Size = New System.Drawing.Size(18, 18)
        PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        PictureBox5.TabIndex = 137
        PictureBox5.TabStop = False
        '
        'EM_PVBattery_LiveLabel
        '
        EM_PVBattery_LiveLabel.Location = New System.Drawing.Point(166, 136)
        EM_PVBattery_LiveLabel.Name = "EM_PVBattery_LiveLabel"
        EM_PVBattery_LiveLabel.Size = New System.Drawing.Size(45, 13)
        EM_PVBattery_LiveLabel.TabIndex = 136
        EM_PVBattery_LiveLabel.Text = "12.00 V"
        EM_PVBattery_LiveLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EM_PVBattery_ThresholdNUD
        '
        EM_PVBattery_ThresholdNUD.DecimalPlaces = 2
        EM_PVBattery_ThresholdNUD.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        EM_PVBattery_ThresholdNUD.Location = New System.Drawing.Point(227, 134)
        EM_PVBattery_ThresholdNUD.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        EM_PVBattery_ThresholdNUD.Name = "EM_PVBattery_ThresholdNUD"
        EM_PVBattery_ThresholdNUD.Size = New System.Drawing.Size(52, 20)
        EM_PVBattery_ThresholdNUD.TabIndex = 135
        EM_PVBattery_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        EM_PVBattery_ThresholdNUD.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'EM_PVBatteryNALow_ClearButton
        '
        EM_PVBatteryNALow_ClearButton.Location = New System.Drawing.Point(432, 155)
        EM_PVBatteryNALow_ClearButton.Name = "EM_PVBatteryNALow_ClearButton"
        EM_PVBatteryNALow_ClearButton.Size = New System.Drawing.Size(33, 23)
        EM_PVBatteryNALow_ClearButton.TabIndex = 134
        EM_PVBatteryNALow_ClearButton.Text = "X"
        EM_PVBatteryNALow_ClearButton.UseVisualStyleBackColor = True
        '
        'EM_PVBatteryNALow_AlarmStatusPictureBox
        '
        EM_PVBatteryNALow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        EM_PVBatteryNALow_AlarmStatusPictureBox.Location = New System.Drawing.Point(386, 160)
        EM_PVBatteryNALow_AlarmStatusPictureBox.Name = "EM_PVBatteryNALow_AlarmStatusPictureBox"
        EM_PVBatteryNALow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        EM_PVBatteryNALow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        EM_PVBatteryNALow_AlarmStatusPictureBox.TabIndex = 133
        EM_PVBatteryNALow_AlarmStatusPictureBox.TabStop = False
        '
        'EM_PVBatteryNALow_DialOnAlarmCheckBox
        '
        EM_PVBatteryNALow_DialOnAlarmCheckBox.AutoSize = True
        EM_PVBatteryNALow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(498, 160)
        EM_PVBatteryNALow_DialOnAlarmCheckBox.Name = "EM_PVBatteryNALow_DialOnAlarmCheckBox"
        EM_PVBatteryNALow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        EM_PVBatteryNALow_DialOnAlarmCheckBox.TabIndex = 132
        EM_PVBatteryNALow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'EM_PVBatteryNALow_AlarmEnableCheckBox
        '
        EM_PVBatteryNALow_AlarmEnableCheckBox.AutoSize = True
        EM_PVBatteryNALow_AlarmEnableCheckBox.Location = New System.Drawing.Point(330, 160)
        EM_PVBatteryNALow_AlarmEnableCheckBox.Name = "EM_PVBatteryNALow_AlarmEnableCheckBox"
        EM_PVBatteryNALow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        EM_PVBatteryNALow_AlarmEnableCheckBox.TabIndex = 131
        EM_PVBatteryNALow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'EM_PVBatteryLow_ClearButton
        '
        EM_PVBatteryLow_ClearButton.Location = New System.Drawing.Point(432, 131)
        EM_PVBatteryLow_ClearButton.Name = "EM_PVBatteryLow_ClearButton"
        EM_PVBatteryLow_ClearButton.Size = New System.Drawing.Size(33, 23)
        EM_PVBatteryLow_ClearButton.TabIndex = 130
        EM_PVBatteryLow_ClearButton.Text = "X"
        EM_PVBatteryLow_ClearButton.UseVisualStyleBackColor = True
        '
        'EM_PVBatteryLow_AlarmStatusPictureBox
        '
        EM_PVBatteryLow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        EM_PVBatteryLow_AlarmStatusPictureBox.Location = New System.Drawing.Point(386, 136)
        EM_PVBatteryLow_AlarmStatusPictureBox.Name = "EM_PVBatteryLow_AlarmStatusPictureBox"
        EM_PVBatteryLow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        EM_PVBatteryLow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        EM_PVBatteryLow_AlarmStatusPictureBox.TabIndex = 129
        EM_PVBatteryLow_AlarmStatusPictureBox.TabStop = False
        '
        'EM_PVBatteryLow_DialOnAlarmCheckBox
        '
        EM_PVBatteryLow_DialOnAlarmCheckBox.AutoSize = True
        EM_PVBatteryLow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(498, 136)
        EM_PVBatteryLow_DialOnAlarmCheckBox.Name = "EM_PVBatteryLow_DialOnAlarmCheckBox"
        EM_PVBatteryLow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        EM_PVBatteryLow_DialOnAlarmCheckBox.TabIndex = 128
        EM_PVBatteryLow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'EM_PVBatteryLow_AlarmEnableCheckBox
        '
        EM_PVBatteryLow_AlarmEnableCheckBox.AutoSize = True
        EM_PVBatteryLow_AlarmEnableCheckBox.Location = New System.Drawing.Point(330, 136)
        EM_PVBatteryLow_AlarmEnableCheckBox.Name = "EM_PVBatteryLow_AlarmEnableCheckBox"
        EM_PVBatteryLow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
    End Sub

End Class
