Partial Class Form1
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart16()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.EM_PVBatteryLow_AlarmEnableCheckBox.TabIndex = 127
        Me.EM_PVBatteryLow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'EM_ExtPwrNALow_ClearButton
        '
        Me.EM_ExtPwrNALow_ClearButton.Location = New System.Drawing.Point(432, 105)
        Me.EM_ExtPwrNALow_ClearButton.Name = "EM_ExtPwrNALow_ClearButton"
        Me.EM_ExtPwrNALow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.EM_ExtPwrNALow_ClearButton.TabIndex = 126
        Me.EM_ExtPwrNALow_ClearButton.Text = "X"
        Me.EM_ExtPwrNALow_ClearButton.UseVisualStyleBackColor = True
        '
        'EM_ExtPwrNALow_AlarmStatusPictureBox
        '
        Me.EM_ExtPwrNALow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.EM_ExtPwrNALow_AlarmStatusPictureBox.Location = New System.Drawing.Point(386, 110)
        Me.EM_ExtPwrNALow_AlarmStatusPictureBox.Name = "EM_ExtPwrNALow_AlarmStatusPictureBox"
        Me.EM_ExtPwrNALow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.EM_ExtPwrNALow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.EM_ExtPwrNALow_AlarmStatusPictureBox.TabIndex = 125
        Me.EM_ExtPwrNALow_AlarmStatusPictureBox.TabStop = False
        '
        'EM_ExtPwrNALow_DialOnAlarmCheckBox
        '
        Me.EM_ExtPwrNALow_DialOnAlarmCheckBox.AutoSize = True
        Me.EM_ExtPwrNALow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(498, 110)
        Me.EM_ExtPwrNALow_DialOnAlarmCheckBox.Name = "EM_ExtPwrNALow_DialOnAlarmCheckBox"
        Me.EM_ExtPwrNALow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.EM_ExtPwrNALow_DialOnAlarmCheckBox.TabIndex = 124
        Me.EM_ExtPwrNALow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'EM_ExtPwrNALow_AlarmEnableCheckBox
        '
        Me.EM_ExtPwrNALow_AlarmEnableCheckBox.AutoSize = True
        Me.EM_ExtPwrNALow_AlarmEnableCheckBox.Location = New System.Drawing.Point(330, 110)
        Me.EM_ExtPwrNALow_AlarmEnableCheckBox.Name = "EM_ExtPwrNALow_AlarmEnableCheckBox"
        Me.EM_ExtPwrNALow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.EM_ExtPwrNALow_AlarmEnableCheckBox.TabIndex = 123
        Me.EM_ExtPwrNALow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'EM_ExtPwrLow_ClearButton
        '
        Me.EM_ExtPwrLow_ClearButton.Location = New System.Drawing.Point(432, 81)
        Me.EM_ExtPwrLow_ClearButton.Name = "EM_ExtPwrLow_ClearButton"
        Me.EM_ExtPwrLow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.EM_ExtPwrLow_ClearButton.TabIndex = 122
        Me.EM_ExtPwrLow_ClearButton.Text = "X"
        Me.EM_ExtPwrLow_ClearButton.UseVisualStyleBackColor = True
        '
        'EM_ExtPwrLow_AlarmStatusPictureBox
        '
        Me.EM_ExtPwrLow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.EM_ExtPwrLow_AlarmStatusPictureBox.Location = New System.Drawing.Point(386, 86)
        Me.EM_ExtPwrLow_AlarmStatusPictureBox.Name = "EM_ExtPwrLow_AlarmStatusPictureBox"
        Me.EM_ExtPwrLow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.EM_ExtPwrLow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.EM_ExtPwrLow_AlarmStatusPictureBox.TabIndex = 121
        Me.EM_ExtPwrLow_AlarmStatusPictureBox.TabStop = False
        '
        'EM_ExtPwrLow_DialOnAlarmCheckBox
        '
        Me.EM_ExtPwrLow_DialOnAlarmCheckBox.AutoSize = True
        Me.EM_ExtPwrLow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(498, 86)
        Me.EM_ExtPwrLow_DialOnAlarmCheckBox.Name = "EM_ExtPwrLow_DialOnAlarmCheckBox"
        Me.EM_ExtPwrLow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.EM_ExtPwrLow_DialOnAlarmCheckBox.TabIndex = 120
        Me.EM_ExtPwrLow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'EM_ExtPwrLow_AlarmEnableCheckBox
        '
        Me.EM_ExtPwrLow_AlarmEnableCheckBox.AutoSize = True
        Me.EM_ExtPwrLow_AlarmEnableCheckBox.Location = New System.Drawing.Point(330, 86)
        Me.EM_ExtPwrLow_AlarmEnableCheckBox.Name = "EM_ExtPwrLow_AlarmEnableCheckBox"
        Me.EM_ExtPwrLow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.EM_ExtPwrLow_AlarmEnableCheckBox.TabIndex = 119
        Me.EM_ExtPwrLow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'EM_ExtPwr_LiveLabel
        '
        Me.EM_ExtPwr_LiveLabel.Location = New System.Drawing.Point(166, 86)
        Me.EM_ExtPwr_LiveLabel.Name = "EM_ExtPwr_LiveLabel"
        Me.EM_ExtPwr_LiveLabel.Size = New System.Drawing.Size(45, 13)
        Me.EM_ExtPwr_LiveLabel.TabIndex = 118
        Me.EM_ExtPwr_LiveLabel.Text = "5.00 V"
        Me.EM_ExtPwr_LiveLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Location = New System.Drawing.Point(176, 30)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(27, 13)
        Me.Label162.TabIndex = 117
        Me.Label162.Text = "Live"
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Location = New System.Drawing.Point(432, 30)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(31, 13)
        Me.Label165.TabIndex = 115
        Me.Label165.Text = "Clear"
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Location = New System.Drawing.Point(485, 23)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(40, 26)
        Me.Label166.TabIndex = 116
        Me.Label166.Text = "Dial on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "alarm"
        Me.Label166.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Location = New System.Drawing.Point(376, 23)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(37, 26)
        Me.Label167.TabIndex = 114
        Me.Label167.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.Label167.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Location = New System.Drawing.Point(318, 30)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(40, 13)
        Me.Label168.TabIndex = 112
        Me.Label168.Text = "Enable"
        Me.Label168.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.Location = New System.Drawing.Point(227, 30)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(54, 13)
        Me.Label188.TabIndex = 113
        Me.Label188.Text = "Threshold"
        '
        'Label189
        '
        Me.Label189.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label189.Location = New System.Drawing.Point(78, 136)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(75, 13)
        Me.Label189.TabIndex = 111
        Me.Label189.Text = "PV Battery:"
        Me.Label189.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EM_ExtPwr_ThresholdNUD
        '
        Me.EM_ExtPwr_ThresholdNUD.DecimalPlaces = 2
        Me.EM_ExtPwr_ThresholdNUD.Increment = New Decimal(New Integer() {2, 0, 0, 131072})
        Me.EM_ExtPwr_ThresholdNUD.Location = New System.Drawing.Point(227, 84)
        Me.EM_ExtPwr_ThresholdNUD.Maximum = New Decimal(New Integer() {51, 0, 0, 65536})
        Me.EM_ExtPwr_ThresholdNUD.Name = "EM_ExtPwr_ThresholdNUD"
        Me.EM_ExtPwr_ThresholdNUD.Size = New System.Drawing.Size(52, 20)
        Me.EM_ExtPwr_ThresholdNUD.TabIndex = 110
        Me.EM_ExtPwr_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.EM_ExtPwr_ThresholdNUD.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label191
        '
        Me.Label191.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label191.Location = New System.Drawing.Point(45, 86)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(108, 13)
        Me.Label191.TabIndex = 109
        Me.Label191.Text = "External Pwr/Batt:"
        Me.Label191.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_ValvePowerCheckBox
        '
        Me.N4_ValvePowerCheckBox.AutoSize = True
        Me.N4_ValvePowerCheckBox.Location = New System.Drawing.Point(17, 209)
        Me.N4_ValvePowerCheckBox.Name = "N4_ValvePowerCheckBox"
        Me.N4_ValvePowerCheckBox.Size = New System.Drawing.Size(134, 17)
        Me.N4_ValvePowerCheckBox.TabIndex = 0
        Me.N4_ValvePowerCheckBox.Text = "Valve power for profiler"
        Me.N4_ValvePowerCheckBox.UseVisualStyleBackColor = True
        '
        'N4_PowerTab_LoggerGroupBox
        '
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.PictureBox8)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.ThresholdLow2NormalPictureBox)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.PictureBox7)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.ThresholdNormal2LowPictureBox)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_Battery_LiveLabel)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_Battery_ThresholdNUD)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_Watchdog_ClearButton)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_Watchdog_AlarmStatusPictureBox)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_Watchdog_DialOnALarmCheckBox)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_Watchdog_AlarmEnableCheckBox)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_BatteryNALow_ClearButton)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_BatteryNALow_AlarmStatusPictureBox)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_BatteryNALow_DialOnAlarmCheckBox)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_BatteryNALow_AlarmEnableCheckBox)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_BatteryLow_ClearButton)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_BatteryLow_AlarmStatusPictureBox)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_BatteryLow_DialOnALarmCheckBox)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_BatteryLow_AlarmEnableCheckBox)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_ExtPwrNALow_ClearButton)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_ExtPwrNALow_AlarmStatusPictureBox)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_ExtPwrNALow_DialOnAlarmCheckBox)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_ExtPwrNALow_AlarmEnableCheckBox)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_ExtPwrLow_ClearButton)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_ExtPwrLow_AlarmStatusPictureBox)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_ExtPwrLow_DialOnAlarmCheckBox)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_ExtPwrLow_AlarmEnableCheckBox)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_ExtPwr_LiveLabel)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Label158)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Label163)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Label182)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Label183)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Label185)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Label186)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Label63)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Logger_ExtPwr_ThresholdNUD)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Label161)
        Me.N4_PowerTab_LoggerGroupBox.Controls.Add(Me.Label164)
        Me.N4_PowerTab_LoggerGroupBox.Location = New System.Drawing.Point(10, 3)
        Me.N4_PowerTab_LoggerGroupBox.Name = "N4_PowerTab_LoggerGroupBox"
        Me.N4_PowerTab_LoggerGroupBox.Size = New System.Drawing.Size(586, 200)
        Me.N4_PowerTab_LoggerGroupBox.TabIndex = 6
        Me.N4_PowerTab_LoggerGroupBox.TabStop = False
        Me.N4_PowerTab_LoggerGroupBox.Text = "Logger"
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = My.Resources.Resources.Alarm_Icons_Profile_Low2Normal
        Me.PictureBox8.Location = New System.Drawing.Point(298, 132)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 108
        Me.PictureBox8.TabStop = False
        '
        'ThresholdLow2NormalPictureBox
        '
        Me.ThresholdLow2NormalPictureBox.Image = My.Resources.Resources.Alarm_Icons_Profile_Low2Normal
        Me.ThresholdLow2NormalPictureBox.Location = New System.Drawing.Point(298, 82)
        Me.ThresholdLow2NormalPictureBox.Name = "ThresholdLow2NormalPictureBox"
        Me.ThresholdLow2NormalPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ThresholdLow2NormalPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ThresholdLow2NormalPictureBox.TabIndex = 107
        Me.ThresholdLow2NormalPictureBox.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2Low
        Me.PictureBox7.Location = New System.Drawing.Point(298, 108)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 106
        Me.PictureBox7.TabStop = False
        '
        'ThresholdNormal2LowPictureBox
        '
        Me.ThresholdNormal2LowPictureBox.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2Low
        Me.ThresholdNormal2LowPictureBox.Location = New System.Drawing.Point(298, 58)
        Me.ThresholdNormal2LowPictureBox.Name = "ThresholdNormal2LowPictureBox"
        Me.ThresholdNormal2LowPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ThresholdNormal2LowPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ThresholdNormal2LowPictureBox.TabIndex = 105
        Me.ThresholdNormal2LowPictureBox.TabStop = False
        '
        'Logger_Battery_LiveLabel
        '
        Me.Logger_Battery_LiveLabel.Location = New System.Drawing.Point(176, 110)
        Me.Logger_Battery_LiveLabel.Name = "Logger_Battery_LiveLabel"
        Me.Logger_Battery_LiveLabel.Size = New System.Drawing.Size(25, 13)
        Me.Logger_Battery_LiveLabel.TabIndex = 104
        Me.Logger_Battery_LiveLabel.Text = "100"
        Me.Logger_Battery_LiveLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Logger_Battery_ThresholdNUD
        '
        Me.Logger_Battery_ThresholdNUD.Location = New System.Drawing.Point(231, 108)
        Me.Logger_Battery_ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Logger_Battery_ThresholdNUD.Name = "Logger_Battery_ThresholdNUD"
        Me.Logger_Battery_ThresholdNUD.Size = New System.Drawing.Size(44, 20)
        Me.Logger_Battery_ThresholdNUD.TabIndex = 103
        Me.Logger_Battery_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Logger_Battery_ThresholdNUD.Value = New Decimal(New Integer() {222, 0, 0, 0})
        '
        'Logger_Watchdog_ClearButton
        '
        Me.Logger_Watchdog_ClearButton.Location = New System.Drawing.Point(432, 155)
        Me.Logger_Watchdog_ClearButton.Name = "Logger_Watchdog_ClearButton"
        Me.Logger_Watchdog_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.Logger_Watchdog_ClearButton.TabIndex = 102
        Me.Logger_Watchdog_ClearButton.Text = "X"
        Me.Logger_Watchdog_ClearButton.UseVisualStyleBackColor = True
        '
        'Logger_Watchdog_AlarmStatusPictureBox
        '
        Me.Logger_Watchdog_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Logger_Watchdog_AlarmStatusPictureBox.Location = New System.Drawing.Point(386, 160)
        Me.Logger_Watchdog_AlarmStatusPictureBox.Name = "Logger_Watchdog_AlarmStatusPictureBox"
        Me.Logger_Watchdog_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Logger_Watchdog_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Logger_Watchdog_AlarmStatusPictureBox.TabIndex = 101
        Me.Logger_Watchdog_AlarmStatusPictureBox.TabStop = False
        '
        'Logger_Watchdog_DialOnALarmCheckBox
        '
        Me.Logger_Watchdog_DialOnALarmCheckBox.AutoSize = True
        Me.Logger_Watchdog_DialOnALarmCheckBox.Location = New System.Drawing.Point(498, 160)
        Me.Logger_Watchdog_DialOnALarmCheckBox.Name = "Logger_Watchdog_DialOnALarmCheckBox"
        Me.Logger_Watchdog_DialOnALarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Logger_Watchdog_DialOnALarmCheckBox.TabIndex = 100
        Me.Logger_Watchdog_DialOnALarmCheckBox.UseVisualStyleBackColor = True
        '
        'Logger_Watchdog_AlarmEnableCheckBox
        '
        Me.Logger_Watchdog_AlarmEnableCheckBox.AutoSize = True
        Me.Logger_Watchdog_AlarmEnableCheckBox.Location = New System.Drawing.Point(330, 160)
        Me.Logger_Watchdog_AlarmEnableCheckBox.Name = "Logger_Watchdog_AlarmEnableCheckBox"
        Me.Logger_Watchdog_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Logger_Watchdog_AlarmEnableCheckBox.TabIndex = 99
        Me.Logger_Watchdog_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Logger_BatteryNALow_ClearButton
        '
        Me.Logger_BatteryNALow_ClearButton.Location = New System.Drawing.Point(432, 129)
        Me.Logger_BatteryNALow_ClearButton.Name = "Logger_BatteryNALow_ClearButton"
        Me.Logger_BatteryNALow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.Logger_BatteryNALow_ClearButton.TabIndex = 98
        Me.Logger_BatteryNALow_ClearButton.Text = "X"
        Me.Logger_BatteryNALow_ClearButton.UseVisualStyleBackColor = True
        '
        'Logger_BatteryNALow_AlarmStatusPictureBox
        '
        Me.Logger_BatteryNALow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Logger_BatteryNALow_AlarmStatusPictureBox.Location = New System.Drawing.Point(386, 134)
        Me.Logger_BatteryNALow_AlarmStatusPictureBox.Name = "Logger_BatteryNALow_AlarmStatusPictureBox"
        Me.Logger_BatteryNALow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Logger_BatteryNALow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Logger_BatteryNALow_AlarmStatusPictureBox.TabIndex = 97
        Me.Logger_BatteryNALow_AlarmStatusPictureBox.TabStop = False
        '
        'Logger_BatteryNALow_DialOnAlarmCheckBox
        '
        Me.Logger_BatteryNALow_DialOnAlarmCheckBox.AutoSize = True
        Me.Logger_BatteryNALow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(498, 134)
        Me.Logger_BatteryNALow_DialOnAlarmCheckBox.Name = "Logger_BatteryNALow_DialOnAlarmCheckBox"
        Me.Logger_BatteryNALow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Logger_BatteryNALow_DialOnAlarmCheckBox.TabIndex = 96
        Me.Logger_BatteryNALow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'Logger_BatteryNALow_AlarmEnableCheckBox
        '
        Me.Logger_BatteryNALow_AlarmEnableCheckBox.AutoSize = True
        Me.Logger_BatteryNALow_AlarmEnableCheckBox.Location = New System.Drawing.Point(330, 134)
        Me.Logger_BatteryNALow_AlarmEnableCheckBox.Name = "Logger_BatteryNALow_AlarmEnableCheckBox"
        Me.Logger_BatteryNALow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Logger_BatteryNALow_AlarmEnableCheckBox.TabIndex = 95
        Me.Logger_BatteryNALow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Logger_BatteryLow_ClearButton
        '
        Me.Logger_BatteryLow_ClearButton.Location = New System.Drawing.Point(432, 105)
        Me.Logger_BatteryLow_ClearButton.Name = "Logger_BatteryLow_ClearButton"
        Me.Logger_BatteryLow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.Logger_BatteryLow_ClearButton.TabIndex = 94
        Me.Logger_BatteryLow_ClearButton.Text = "X"
        Me.Logger_BatteryLow_ClearButton.UseVisualStyleBackColor = True
        '
        'Logger_BatteryLow_AlarmStatusPictureBox
        '
        Me.Logger_BatteryLow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Logger_BatteryLow_AlarmStatusPictureBox.Location = New System.Drawing.Point(386, 110)
        Me.Logger_BatteryLow_AlarmStatusPictureBox.Name = "Logger_BatteryLow_AlarmStatusPictureBox"
        Me.Logger_BatteryLow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Logger_BatteryLow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Logger_BatteryLow_AlarmStatusPictureBox.TabIndex = 93
        Me.Logger_BatteryLow_AlarmStatusPictureBox.TabStop = False
        '
        'Logger_BatteryLow_DialOnALarmCheckBox
        '
        Me.Logger_BatteryLow_DialOnALarmCheckBox.AutoSize = True
        Me.Logger_BatteryLow_DialOnALarmCheckBox.Location = New System.Drawing.Point(498, 110)
        Me.Logger_BatteryLow_DialOnALarmCheckBox.Name = "Logger_BatteryLow_DialOnALarmCheckBox"
        Me.Logger_BatteryLow_DialOnALarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Logger_BatteryLow_DialOnALarmCheckBox.TabIndex = 92
        Me.Logger_BatteryLow_DialOnALarmCheckBox.UseVisualStyleBackColor = True
        '
        'Logger_BatteryLow_AlarmEnableCheckBox
        '
        Me.Logger_BatteryLow_AlarmEnableCheckBox.AutoSize = True
        Me.Logger_BatteryLow_AlarmEnableCheckBox.Location = New System.Drawing.Point(330, 110)
        Me.Logger_BatteryLow_AlarmEnableCheckBox.Name = "Logger_BatteryLow_AlarmEnableCheckBox"
        Me.Logger_BatteryLow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Logger_BatteryLow_AlarmEnableCheckBox.TabIndex = 91
        Me.Logger_BatteryLow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Logger_ExtPwrNALow_ClearButton
        '
        Me.Logger_ExtPwrNALow_ClearButton.Location = New System.Drawing.Point(432, 79)
        Me.Logger_ExtPwrNALow_ClearButton.Name = "Logger_ExtPwrNALow_ClearButton"
        Me.Logger_ExtPwrNALow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.Logger_ExtPwrNALow_ClearButton.TabIndex = 90
        Me.Logger_ExtPwrNALow_ClearButton.Text = "X"
        Me.Logger_ExtPwrNALow_ClearButton.UseVisualStyleBackColor = True
        '
        'Logger_ExtPwrNALow_AlarmStatusPictureBox
        '
        Me.Logger_ExtPwrNALow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Logger_ExtPwrNALow_AlarmStatusPictureBox.Location = New System.Drawing.Point(386, 84)
        Me.Logger_ExtPwrNALow_AlarmStatusPictureBox.Name = "Logger_ExtPwrNALow_AlarmStatusPictureBox"
        Me.Logger_ExtPwrNALow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Logger_ExtPwrNALow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Logger_ExtPwrNALow_AlarmStatusPictureBox.TabIndex = 89
        Me.Logger_ExtPwrNALow_AlarmStatusPictureBox.TabStop = False
        '
        'Logger_ExtPwrNALow_DialOnAlarmCheckBox
        '
        Me.Logger_ExtPwrNALow_DialOnAlarmCheckBox.AutoSize = True
        Me.Logger_ExtPwrNALow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(498, 84)
        Me.Logger_ExtPwrNALow_DialOnAlarmCheckBox.Name = "Logger_ExtPwrNALow_DialOnAlarmCheckBox"
        Me.Logger_ExtPwrNALow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Logger_ExtPwrNALow_DialOnAlarmCheckBox.TabIndex = 88
        Me.Logger_ExtPwrNALow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'Logger_ExtPwrNALow_AlarmEnableCheckBox
        '
        Me.Logger_ExtPwrNALow_AlarmEnableCheckBox.AutoSize = True
        Me.Logger_ExtPwrNALow_AlarmEnableCheckBox.Location = New System.Drawing.Point(330, 84)
        Me.Logger_ExtPwrNALow_AlarmEnableCheckBox.Name = "Logger_ExtPwrNALow_AlarmEnableCheckBox"
        Me.Logger_ExtPwrNALow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Logger_ExtPwrNALow_AlarmEnableCheckBox.TabIndex = 87
        Me.Logger_ExtPwrNALow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Logger_ExtPwrLow_ClearButton
        '
        Me.Logger_ExtPwrLow_ClearButton.Location = New System.Drawing.Point(432, 55)
        Me.Logger_ExtPwrLow_ClearButton.Name = "Logger_ExtPwrLow_ClearButton"
        Me.Logger_ExtPwrLow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.Logger_ExtPwrLow_ClearButton.TabIndex = 86
        Me.Logger_ExtPwrLow_ClearButton.Text = "X"
        Me.Logger_ExtPwrLow_ClearButton.UseVisualStyleBackColor = True
        '
        'Logger_ExtPwrLow_AlarmStatusPictureBox
        '
        Me.Logger_ExtPwrLow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Logger_ExtPwrLow_AlarmStatusPictureBox.Location = New System.Drawing.Point(386, 60)
        Me.Logger_ExtPwrLow_AlarmStatusPictureBox.Name = "Logger_ExtPwrLow_AlarmStatusPictureBox"
        Me.Logger_ExtPwrLow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Logger_ExtPwrLow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Logger_ExtPwrLow_AlarmStatusPictureBox.TabIndex = 85
        Me.Logger_ExtPwrLow_AlarmStatusPictureBox.TabStop = False
        '
        'Logger_ExtPwrLow_DialOnAlarmCheckBox
        '
        Me.Logger_ExtPwrLow_DialOnAlarmCheckBox.AutoSize = True
        Me.Logger_ExtPwrLow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(498, 60)
        Me.Logger_ExtPwrLow_DialOnAlarmCheckBox.Name = "Logger_ExtPwrLow_DialOnAlarmCheckBox"
        Me.Logger_ExtPwrLow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Logger_ExtPwrLow_DialOnAlarmCheckBox.TabIndex = 26
        Me.Logger_ExtPwrLow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'Logger_ExtPwrLow_AlarmEnableCheckBox
        '
        Me.Logger_ExtPwrLow_AlarmEnableCheckBox.AutoSize = True
        Me.Logger_ExtPwrLow_AlarmEnableCheckBox.Location = New System.Drawing.Point(330, 60)
        Me.Logger_ExtPwrLow_AlarmEnableCheckBox.Name = "Logger_ExtPwrLow_AlarmEnableCheckBox"
        Me.Logger_ExtPwrLow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Logger_ExtPwrLow_AlarmEnableCheckBox.TabIndex = 25
        Me.Logger_ExtPwrLow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Logger_ExtPwr_LiveLabel
        '
        Me.Logger_ExtPwr_LiveLabel.Location = New System.Drawing.Point(176, 60)
        Me.Logger_ExtPwr_LiveLabel.Name = "Logger_ExtPwr_LiveLabel"
        Me.Logger_ExtPwr_LiveLabel.Size = New System.Drawing.Size(25, 13)
        Me.Logger_ExtPwr_LiveLabel.TabIndex = 24
        Me.Logger_ExtPwr_LiveLabel.Text = "100"
        Me.Logger_ExtPwr_LiveLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Location = New System.Drawing.Point(176, 30)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(27, 13)
        Me.Label158.TabIndex = 23
        Me.Label158.Text = "Live"
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Location = New System.Drawing.Point(432, 30)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(31, 13)
        Me.Label163.TabIndex = 21
        Me.Label163.Text = "Clear"
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Location = New System.Drawing.Point(485, 23)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(40, 26)
        Me.Label182.TabIndex = 22
        Me.Label182.Text = "Dial on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "alarm"
        Me.Label182.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Location = New System.Drawing.Point(376, 23)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(37, 26)
        Me.Label183.TabIndex = 20
        Me.Label183.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.Label183.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.Location = New System.Drawing.Point(318, 30)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(40, 13)
        Me.Label185.TabIndex = 18
        Me.Label185.Text = "Enable"
        Me.Label185.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Location = New System.Drawing.Point(227, 30)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(54, 13)
        Me.Label186.TabIndex = 19
        Me.Label186.Text = "Threshold"
        '
        'Label63
        '
        Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label63.Location = New System.Drawing.Point(78, 110)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(75, 13)
        Me.Label63.TabIndex = 15
        Me.Label63.Text = "Battery:"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Logger_ExtPwr_ThresholdNUD
        '
        Me.Logger_ExtPwr_ThresholdNUD.Location = New System.Drawing.Point(231, 58)
        Me.Logger_ExtPwr_ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Logger_ExtPwr_ThresholdNUD.Name = "Logger_ExtPwr_ThresholdNUD"
        Me.Logger_ExtPwr_ThresholdNUD.Size = New System.Drawing.Size(44, 20)
        Me.Logger_ExtPwr_ThresholdNUD.TabIndex = 13
        Me.Logger_ExtPwr_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Logger_ExtPwr_ThresholdNUD.Value = New Decimal(New Integer() {222, 0, 0, 0})
        '
        'Label161
        '
        Me.Label161.Location = New System.Drawing.Point(76, 160)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(77, 13)
        Me.Label161.TabIndex = 4
        Me.Label161.Text = "Watchdog:"
        Me.Label161.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label164
        '
        Me.Label164.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label164.Location = New System.Drawing.Point(62, 60)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(91, 13)
        Me.Label164.TabIndex = 0
        Me.Label164.Text = "External Power:"
        Me.Label164.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_ClockedOutputsTab
        '
        Me.N4_ClockedOutputsTab.BackColor = System.Drawing.Color.Transparent
        Me.N4_ClockedOutputsTab.Location = New System.Drawing.Point(4, 22)
        Me.N4_ClockedOutputsTab.Name = "N4_ClockedOutputsTab"
        Me.N4_ClockedOutputsTab.Size = New System.Drawing.Size(608, 456)
        Me.N4_ClockedOutputsTab.TabIndex = 15
        Me.N4_ClockedOutputsTab.Text = "Clocked Outputs"
        '
        'N4_PressureControlTab
        '
        Me.N4_PressureControlTab.BackColor = System.Drawing.Color.Transparent
        Me.N4_PressureControlTab.Controls.Add(Me.N4_PresConTabControl)
        Me.N4_PressureControlTab.Controls.Add(Me.N4_StartStopControlButton)
        Me.N4_PressureControlTab.Controls.Add(Me.N4_ControlStatusLabel)
        Me.N4_PressureControlTab.Controls.Add(Me.Label377)
        Me.N4_PressureControlTab.Location = New System.Drawing.Point(4, 22)
        Me.N4_PressureControlTab.Name = "N4_PressureControlTab"
        Me.N4_PressureControlTab.Size = New System.Drawing.Size(608, 456)
        Me.N4_PressureControlTab.TabIndex = 16
        Me.N4_PressureControlTab.Text = "Pressure Control"
        '
        'N4_PresConTabControl
        '
        Me.N4_PresConTabControl.Controls.Add(Me.N4_PresCon_StatusTab)
        Me.N4_PresConTabControl.Controls.Add(Me.N4_PresCon_SettingsTab)
        Me.N4_PresConTabControl.Controls.Add(Me.N4_PresCon_AlarmsTab)
        Me.N4_PresConTabControl.Location = New System.Drawing.Point(8, 31)
        Me.N4_PresConTabControl.Name = "N4_PresConTabControl"
        Me.N4_PresConTabControl.SelectedIndex = 0
        Me.N4_PresConTabControl.Size = New System.Drawing.Size(590, 425)
        Me.N4_PresConTabControl.TabIndex = 0
        '
        'N4_PresCon_StatusTab
        '
        Me.N4_PresCon_StatusTab.BackColor = System.Drawing.Color.Transparent
        Me.N4_PresCon_StatusTab.Controls.Add(Me.N4_InletPanel)
        Me.N4_PresCon_StatusTab.Controls.Add(Me.N4_OutletPanel)
        Me.N4_PresCon_StatusTab.Controls.Add(Me.N4_OutletTargetPanel)
        Me.N4_PresCon_StatusTab.Controls.Add(Me.N4_PRVPictureBox)
        Me.N4_PresCon_StatusTab.Controls.Add(Me.N4_OutletProfilePictureBox)
        Me.N4_PresCon_StatusTab.Location = New System.Drawing.Point(4, 22)
        Me.N4_PresCon_StatusTab.Name = "N4_PresCon_StatusTab"
        Me.N4_PresCon_StatusTab.Size = New System.Drawing.Size(582, 399)
        Me.N4_PresCon_StatusTab.TabIndex = 0
        Me.N4_PresCon_StatusTab.Text = "Status"
        '
        'N4_InletPanel
        '
        Me.N4_InletPanel.BackColor = System.Drawing.Color.Violet
        Me.N4_InletPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.N4_InletPanel.Controls.Add(Me.N4_InletLogLabel)
        Me.N4_InletPanel.Controls.Add(Me.N4_InletNameLabel)
        Me.N4_InletPanel.Controls.Add(Me.N4_InletValueLabel)
        Me.N4_InletPanel.Location = New System.Drawing.Point(8, 320)
        Me.N4_InletPanel.Name = "N4_InletPanel"
        Me.N4_InletPanel.Size = New System.Drawing.Size(160, 63)
        Me.N4_InletPanel.TabIndex = 1
        '
        'N4_InletLogLabel
        '
        Me.N4_InletLogLabel.BackColor = System.Drawing.Color.Violet
        Me.N4_InletLogLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_InletLogLabel.Location = New System.Drawing.Point(0, 0)
        Me.N4_InletLogLabel.Name = "N4_InletLogLabel"
        Me.N4_InletLogLabel.Size = New System.Drawing.Size(159, 18)
        Me.N4_InletLogLabel.TabIndex = 0
        Me.N4_InletLogLabel.Text = "Live"
        Me.N4_InletLogLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'N4_InletNameLabel
        '
        Me.N4_InletNameLabel.BackColor = System.Drawing.Color.Violet
        Me.N4_InletNameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_InletNameLabel.Location = New System.Drawing.Point(-1, 18)
        Me.N4_InletNameLabel.Name = "N4_InletNameLabel"
        Me.N4_InletNameLabel.Size = New System.Drawing.Size(159, 18)
        Me.N4_InletNameLabel.TabIndex = 1
        Me.N4_InletNameLabel.Text = "Inlet Pressure"
        Me.N4_InletNameLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'N4_InletValueLabel
        '
        Me.N4_InletValueLabel.BackColor = System.Drawing.Color.Violet
        Me.N4_InletValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_InletValueLabel.Location = New System.Drawing.Point(-1, 36)
        Me.N4_InletValueLabel.Name = "N4_InletValueLabel"
        Me.N4_InletValueLabel.Size = New System.Drawing.Size(159, 23)
        Me.N4_InletValueLabel.TabIndex = 2
        Me.N4_InletValueLabel.Text = "100.5 m"
        Me.N4_InletValueLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'N4_OutletPanel
        '
        Me.N4_OutletPanel.BackColor = System.Drawing.Color.Violet
        Me.N4_OutletPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.N4_OutletPanel.Controls.Add(Me.N4_OutletLogLabel)
        Me.N4_OutletPanel.Controls.Add(Me.N4_OutletValueLabel)
        Me.N4_OutletPanel.Controls.Add(Me.N4_OutletNameLabel)
        Me.N4_OutletPanel.Location = New System.Drawing.Point(411, 320)
        Me.N4_OutletPanel.Name = "N4_OutletPanel"
        Me.N4_OutletPanel.Size = New System.Drawing.Size(160, 63)
        Me.N4_OutletPanel.TabIndex = 2
        '
        'N4_OutletLogLabel
        '
        Me.N4_OutletLogLabel.BackColor = System.Drawing.Color.Violet
        Me.N4_OutletLogLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_OutletLogLabel.Location = New System.Drawing.Point(0, 0)
        Me.N4_OutletLogLabel.Name = "N4_OutletLogLabel"
        Me.N4_OutletLogLabel.Size = New System.Drawing.Size(160, 18)
        Me.N4_OutletLogLabel.TabIndex = 0
        Me.N4_OutletLogLabel.Text = "Live"
        Me.N4_OutletLogLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'N4_OutletValueLabel
        '
        Me.N4_OutletValueLabel.BackColor = System.Drawing.Color.Violet
        Me.N4_OutletValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_OutletValueLabel.Location = New System.Drawing.Point(0, 36)
        Me.N4_OutletValueLabel.Name = "N4_OutletValueLabel"
        Me.N4_OutletValueLabel.Size = New System.Drawing.Size(160, 23)
        Me.N4_OutletValueLabel.TabIndex = 2
        Me.N4_OutletValueLabel.Text = "50.4 m"
        Me.N4_OutletValueLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'N4_OutletNameLabel
        '
        Me.N4_OutletNameLabel.BackColor = System.Drawing.Color.Violet
        Me.N4_OutletNameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_OutletNameLabel.Location = New System.Drawing.Point(0, 18)
        Me.N4_OutletNameLabel.Name = "N4_OutletNameLabel"
        Me.N4_OutletNameLabel.Size = New System.Drawing.Size(160, 18)
        Me.N4_OutletNameLabel.TabIndex = 1
        Me.N4_OutletNameLabel.Text = "Outlet Pressure"
        Me.N4_OutletNameLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'N4_OutletTargetPanel
        '
        Me.N4_OutletTargetPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.N4_OutletTargetPanel.Controls.Add(Me.N4_OutletTargetLabel)
        Me.N4_OutletTargetPanel.Controls.Add(Me.N4_OutletThresholdLabel)
        Me.N4_OutletTargetPanel.Controls.Add(Me.N4_OutletThresholdNUD)
        Me.N4_OutletTargetPanel.Controls.Add(Me.N4_OutletThresholdUnitsLabel)
        Me.N4_OutletTargetPanel.Controls.Add(Me.N4_OutletTargetUnitsLabel)
        Me.N4_OutletTargetPanel.Controls.Add(Me.N4_OutletTargetValueLabel)
        Me.N4_OutletTargetPanel.Controls.Add(Me.N4_OutletTargetValueNUD)
        Me.N4_OutletTargetPanel.Location = New System.Drawing.Point(271, 174)
        Me.N4_OutletTargetPanel.Name = "N4_OutletTargetPanel"
        Me.N4_OutletTargetPanel.Size = New System.Drawing.Size(183, 52)
        Me.N4_OutletTargetPanel.TabIndex = 0
        '
        'N4_OutletTargetLabel
        '
        Me.N4_OutletTargetLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_OutletTargetLabel.Location = New System.Drawing.Point(10, 5)
        Me.N4_OutletTargetLabel.Name = "N4_OutletTargetLabel"
        Me.N4_OutletTargetLabel.Size = New System.Drawing.Size(47, 13)
        Me.N4_OutletTargetLabel.TabIndex = 0
        Me.N4_OutletTargetLabel.Text = "Target:"
        Me.N4_OutletTargetLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'N4_OutletThresholdLabel
        '
        Me.N4_OutletThresholdLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_OutletThresholdLabel.Location = New System.Drawing.Point(0, 29)
        Me.N4_OutletThresholdLabel.Name = "N4_OutletThresholdLabel"
        Me.N4_OutletThresholdLabel.Size = New System.Drawing.Size(57, 13)
        Me.N4_OutletThresholdLabel.TabIndex = 4
        Me.N4_OutletThresholdLabel.Text = "Threshold:"
        Me.N4_OutletThresholdLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'N4_OutletThresholdNUD
        '
        Me.N4_OutletThresholdNUD.Location = New System.Drawing.Point(63, 27)
        Me.N4_OutletThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.N4_OutletThresholdNUD.Name = "N4_OutletThresholdNUD"
        Me.N4_OutletThresholdNUD.Size = New System.Drawing.Size(60, 20)
        Me.N4_OutletThresholdNUD.TabIndex = 5
        Me.N4_OutletThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'N4_OutletThresholdUnitsLabel
        '
        Me.N4_OutletThresholdUnitsLabel.AutoSize = True
        Me.N4_OutletThresholdUnitsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_OutletThresholdUnitsLabel.Location = New System.Drawing.Point(129, 29)
        Me.N4_OutletThresholdUnitsLabel.Name = "N4_OutletThresholdUnitsLabel"
        Me.N4_OutletThresholdUnitsLabel.Size = New System.Drawing.Size(15, 13)
        Me.N4_OutletThresholdUnitsLabel.TabIndex = 6
        Me.N4_OutletThresholdUnitsLabel.Text = "m"
        Me.N4_OutletThresholdUnitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'N4_OutletTargetUnitsLabel
        '
        Me.N4_OutletTargetUnitsLabel.AutoSize = True
        Me.N4_OutletTargetUnitsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_OutletTargetUnitsLabel.Location = New System.Drawing.Point(129, 5)
        Me.N4_OutletTargetUnitsLabel.Name = "N4_OutletTargetUnitsLabel"
        Me.N4_OutletTargetUnitsLabel.Size = New System.Drawing.Size(15, 13)
        Me.N4_OutletTargetUnitsLabel.TabIndex = 3
        Me.N4_OutletTargetUnitsLabel.Text = "m"
        Me.N4_OutletTargetUnitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'N4_OutletTargetValueLabel
        '
        Me.N4_OutletTargetValueLabel.AutoSize = True
        Me.N4_OutletTargetValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_OutletTargetValueLabel.Location = New System.Drawing.Point(63, 5)
        Me.N4_OutletTargetValueLabel.Name = "N4_OutletTargetValueLabel"
        Me.N4_OutletTargetValueLabel.Size = New System.Drawing.Size(34, 13)
        Me.N4_OutletTargetValueLabel.TabIndex = 2
        Me.N4_OutletTargetValueLabel.Text = "100.5"
        Me.N4_OutletTargetValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'N4_OutletTargetValueNUD
        '
        Me.N4_OutletTargetValueNUD.Location = New System.Drawing.Point(63, 3)
        Me.N4_OutletTargetValueNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.N4_OutletTargetValueNUD.Name = "N4_OutletTargetValueNUD"
        Me.N4_OutletTargetValueNUD.Size = New System.Drawing.Size(60, 20)
        Me.N4_OutletTargetValueNUD.TabIndex = 32
        Me.N4_OutletTargetValueNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'N4_PRVPictureBox
        '
        Me.N4_PRVPictureBox.ErrorImage = Nothing
        Me.N4_PRVPictureBox.Image = My.Resources.Resources.PRV_Transparent
        Me.N4_PRVPictureBox.InitialImage = Nothing
        Me.N4_PRVPictureBox.Location = New System.Drawing.Point(165, 270)
        Me.N4_PRVPictureBox.Name = "N4_PRVPictureBox"
        Me.N4_PRVPictureBox.Size = New System.Drawing.Size(243, 90)
        Me.N4_PRVPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.N4_PRVPictureBox.TabIndex = 9
        Me.N4_PRVPictureBox.TabStop = False
        '
        'N4_OutletProfilePictureBox
        '
        Me.N4_OutletProfilePictureBox.Controls.Add(Me.N4_OutletProfileXLabel)
        Me.N4_OutletProfilePictureBox.Controls.Add(Me.N4_OutletProfileYLabel)
        Me.N4_OutletProfilePictureBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.N4_OutletProfilePictureBox.Image = CType(resources.GetObject("N4_OutletProfilePictureBox.Image"), System.Drawing.Image)
        Me.N4_OutletProfilePictureBox.Location = New System.Drawing.Point(323, 56)
        Me.N4_OutletProfilePictureBox.Name = "N4_OutletProfilePictureBox"
        Me.N4_OutletProfilePictureBox.Size = New System.Drawing.Size(80, 62)
        Me.N4_OutletProfilePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.N4_OutletProfilePictureBox.TabIndex = 49
        Me.N4_OutletProfilePictureBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.N4_OutletProfilePictureBox, "View and Edit Profile")
        '
        'N4_OutletProfileXLabel
        '
        Me.N4_OutletProfileXLabel.AutoSize = True
        Me.N4_OutletProfileXLabel.Location = New System.Drawing.Point(21, 46)
        Me.N4_OutletProfileXLabel.Name = "N4_OutletProfileXLabel"
        Me.N4_OutletProfileXLabel.Size = New System.Drawing.Size(39, 13)
        Me.N4_OutletProfileXLabel.TabIndex = 1
        Me.N4_OutletProfileXLabel.Text = "Daily 1"
        '
        'N4_OutletProfileYLabel
        '
        Me.N4_OutletProfileYLabel.AutoSize = True
        Me.N4_OutletProfileYLabel.Location = New System.Drawing.Point(0, 12)
        Me.N4_OutletProfileYLabel.Name = "N4_OutletProfileYLabel"
        Me.N4_OutletProfileYLabel.Size = New System.Drawing.Size(14, 13)
        Me.N4_OutletProfileYLabel.TabIndex = 0
        Me.N4_OutletProfileYLabel.Text = "P"
        '
        'N4_PresCon_SettingsTab
        '
        Me.N4_PresCon_SettingsTab.BackColor = System.Drawing.Color.Transparent
        Me.N4_PresCon_SettingsTab.Controls.Add(Me.ProfilingGroupBox)
        Me.N4_PresCon_SettingsTab.Controls.Add(Me.InferenceOfFlowGroupBox)
        Me.N4_PresCon_SettingsTab.Controls.Add(Me.N4_OutletGroupBox)
        Me.N4_PresCon_SettingsTab.Controls.Add(Me.N4_AdvancedSettingsCheckBox)
        Me.N4_PresCon_SettingsTab.Controls.Add(Me.N4_ValveParametearsGroupBox)
        Me.N4_PresCon_SettingsTab.Location = New System.Drawing.Point(4, 22)
        Me.N4_PresCon_SettingsTab.Name = "N4_PresCon_SettingsTab"
        Me.N4_PresCon_SettingsTab.Size = New System.Drawing.Size(582, 399)
        Me.N4_PresCon_SettingsTab.TabIndex = 2
        Me.N4_PresCon_SettingsTab.Text = "Settings"
        '
        'ProfilingGroupBox
        '
        Me.ProfilingGroupBox.Controls.Add(Me.N4_NextProfilePanel)
        Me.ProfilingGroupBox.Controls.Add(Me.N4_WeekdayLabel)
        Me.ProfilingGroupBox.Controls.Add(Me.N4_ProfileModeComboBox)
        Me.ProfilingGroupBox.Controls.Add(Me.Label274)
        Me.ProfilingGroupBox.Controls.Add(Me.N4_ProfilePressureOffsetUnitsLabel)
        Me.ProfilingGroupBox.Controls.Add(Me.N4_ProfilePressureOffsetNUD)
        Me.ProfilingGroupBox.Controls.Add(Me.Label273)
        Me.ProfilingGroupBox.Controls.Add(Me.N4_CurrentProfileComboBox)
        Me.ProfilingGroupBox.Controls.Add(Me.Label270)
        Me.ProfilingGroupBox.Controls.Add(Me.N4_StepRateLabel)
        Me.ProfilingGroupBox.Controls.Add(Me.Label136)
        Me.ProfilingGroupBox.Location = New System.Drawing.Point(6, 146)
        Me.ProfilingGroupBox.Name = "ProfilingGroupBox"
        Me.ProfilingGroupBox.Size = New System.Drawing.Size(325, 170)
        Me.ProfilingGroupBox.TabIndex = 2
        Me.ProfilingGroupBox.TabStop = False
        Me.ProfilingGroupBox.Text = "Profiling"
        '
        'N4_NextProfilePanel
        '
        Me.N4_NextProfilePanel.Controls.Add(Me.Label271)
        Me.N4_NextProfilePanel.Controls.Add(Me.N4_NextProfileComboBox)
        Me.N4_NextProfilePanel.Controls.Add(Me.Label272)
        Me.N4_NextProfilePanel.Controls.Add(Me.N4_ResetAtSwitchCheckBox)
        Me.N4_NextProfilePanel.Controls.Add(Me.N4_SwitchTimeDateTimePicker)
        Me.N4_NextProfilePanel.Location = New System.Drawing.Point(0, 88)
        Me.N4_NextProfilePanel.Name = "N4_NextProfilePanel"
        Me.N4_NextProfilePanel.Size = New System.Drawing.Size(319, 48)
        Me.N4_NextProfilePanel.TabIndex = 7
        '
        'Label271
        '
        Me.Label271.Location = New System.Drawing.Point(3, 4)
        Me.Label271.Name = "Label271"
        Me.Label271.Size = New System.Drawing.Size(91, 13)
        Me.Label271.TabIndex = 0
        Me.Label271.Text = "Next profile:"
        Me.Label271.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_NextProfileComboBox
        '
        Me.N4_NextProfileComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.N4_NextProfileComboBox.FormattingEnabled = True
        Me.N4_NextProfileComboBox.Location = New System.Drawing.Point(100, 1)
        Me.N4_NextProfileComboBox.Name = "N4_NextProfileComboBox"
        Me.N4_NextProfileComboBox.Size = New System.Drawing.Size(58, 21)
        Me.N4_NextProfileComboBox.TabIndex = 1
        '
        'Label272
        '
        Me.Label272.Location = New System.Drawing.Point(3, 28)
        Me.Label272.Name = "Label272"
        Me.Label272.Size = New System.Drawing.Size(91, 13)
        Me.Label272.TabIndex = 2
        Me.Label272.Text = "Switch time:"
        Me.Label272.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_ResetAtSwitchCheckBox
        '
        Me.N4_ResetAtSwitchCheckBox.AutoSize = True
        Me.N4_ResetAtSwitchCheckBox.Location = New System.Drawing.Point(166, 27)
        Me.N4_ResetAtSwitchCheckBox.Name = "N4_ResetAtSwitchCheckBox"
        Me.N4_ResetAtSwitchCheckBox.Size = New System.Drawing.Size(141, 17)
        Me.N4_ResetAtSwitchCheckBox.TabIndex = 4
        Me.N4_ResetAtSwitchCheckBox.Text = "Next = Daily1, Offset = 0"
        Me.N4_ResetAtSwitchCheckBox.UseVisualStyleBackColor = True
        '
        'N4_SwitchTimeDateTimePicker
        '
        Me.N4_SwitchTimeDateTimePicker.CustomFormat = "HH:mm"
        Me.N4_SwitchTimeDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.N4_SwitchTimeDateTimePicker.Location = New System.Drawing.Point(100, 25)
        Me.N4_SwitchTimeDateTimePicker.Name = "N4_SwitchTimeDateTimePicker"
        Me.N4_SwitchTimeDateTimePicker.ShowUpDown = True
        Me.N4_SwitchTimeDateTimePicker.Size = New System.Drawing.Size(58, 20)
        Me.N4_SwitchTimeDateTimePicker.TabIndex = 3
        Me.N4_SwitchTimeDateTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'N4_WeekdayLabel
        '
        Me.N4_WeekdayLabel.AutoSize = True
        Me.N4_WeekdayLabel.Location = New System.Drawing.Point(164, 68)
        Me.N4_WeekdayLabel.Name = "N4_WeekdayLabel"
        Me.N4_WeekdayLabel.Size = New System.Drawing.Size(12, 13)
        Me.N4_WeekdayLabel.TabIndex = 6
        Me.N4_WeekdayLabel.Text = "x"
        '
        'N4_ProfileModeComboBox
        '
        Me.N4_ProfileModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.N4_ProfileModeComboBox.FormattingEnabled = True
        Me.N4_ProfileModeComboBox.Location = New System.Drawing.Point(100, 41)
        Me.N4_ProfileModeComboBox.Name = "N4_ProfileModeComboBox"
        Me.N4_ProfileModeComboBox.Size = New System.Drawing.Size(132, 21)
        Me.N4_ProfileModeComboBox.TabIndex = 3
        '
        'Label274
        '
        Me.Label274.Location = New System.Drawing.Point(3, 44)
        Me.Label274.Name = "Label274"
        Me.Label274.Size = New System.Drawing.Size(91, 13)
        Me.Label274.TabIndex = 2
        Me.Label274.Text = "Mode:"
        Me.Label274.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_ProfilePressureOffsetUnitsLabel
        '
        Me.N4_ProfilePressureOffsetUnitsLabel.AutoSize = True
        Me.N4_ProfilePressureOffsetUnitsLabel.Location = New System.Drawing.Point(164, 140)
        Me.N4_ProfilePressureOffsetUnitsLabel.Name = "N4_ProfilePressureOffsetUnitsLabel"
        Me.N4_ProfilePressureOffsetUnitsLabel.Size = New System.Drawing.Size(46, 13)
        Me.N4_ProfilePressureOffsetUnitsLabel.TabIndex = 10
        Me.N4_ProfilePressureOffsetUnitsLabel.Text = "mbars-G"
        '
        'N4_ProfilePressureOffsetNUD
        '
        Me.N4_ProfilePressureOffsetNUD.DecimalPlaces = 2
        Me.N4_ProfilePressureOffsetNUD.Location = New System.Drawing.Point(100, 138)
        Me.N4_ProfilePressureOffsetNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.N4_ProfilePressureOffsetNUD.Name = "N4_ProfilePressureOffsetNUD"
        Me.N4_ProfilePressureOffsetNUD.Size = New System.Drawing.Size(58, 20)
        Me.N4_ProfilePressureOffsetNUD.TabIndex = 9
        Me.N4_ProfilePressureOffsetNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.N4_ProfilePressureOffsetNUD.Value = New Decimal(New Integer() {20000, 0, 0, 131072})
        '
        'Label273
        '
        Me.Label273.Location = New System.Drawing.Point(3, 140)
        Me.Label273.Name = "Label273"
        Me.Label273.Size = New System.Drawing.Size(91, 13)
        Me.Label273.TabIndex = 8
        Me.Label273.Text = "Pressure offset:"
        Me.Label273.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_CurrentProfileComboBox
        '
        Me.N4_CurrentProfileComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.N4_CurrentProfileComboBox.FormattingEnabled = True
        Me.N4_CurrentProfileComboBox.Location = New System.Drawing.Point(100, 65)
        Me.N4_CurrentProfileComboBox.Name = "N4_CurrentProfileComboBox"
        Me.N4_CurrentProfileComboBox.Size = New System.Drawing.Size(58, 21)
        Me.N4_CurrentProfileComboBox.TabIndex = 5
        '
        'Label270
        '
        Me.Label270.Location = New System.Drawing.Point(3, 68)
        Me.Label270.Name = "Label270"
        Me.Label270.Size = New System.Drawing.Size(91, 13)
        Me.Label270.TabIndex = 4
        Me.Label270.Text = "Current profile:"
        Me.Label270.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_StepRateLabel
        '
        Me.N4_StepRateLabel.AutoSize = True
        Me.N4_StepRateLabel.Location = New System.Drawing.Point(100, 20)
        Me.N4_StepRateLabel.Name = "N4_StepRateLabel"
        Me.N4_StepRateLabel.Size = New System.Drawing.Size(37, 13)
        Me.N4_StepRateLabel.TabIndex = 1
        Me.N4_StepRateLabel.Text = "5 mins"
        '
        'Label136
        '
        Me.Label136.Location = New System.Drawing.Point(3, 20)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(91, 13)
        Me.Label136.TabIndex = 0
        Me.Label136.Text = "Step rate:"
        Me.Label136.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'InferenceOfFlowGroupBox
        '
        Me.InferenceOfFlowGroupBox.Controls.Add(Me.N4_IoFEndTimeDateTimePicker)
        Me.InferenceOfFlowGroupBox.Controls.Add(Me.N4_IofStartTimeDateTimePicker)
        Me.InferenceOfFlowGroupBox.Controls.Add(Me.Label269)
        Me.InferenceOfFlowGroupBox.Controls.Add(Me.Label268)
        Me.InferenceOfFlowGroupBox.Controls.Add(Me.N4_IoFThresholdNUD)
    End Sub

End Class
