Partial Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart14()

        '
        'C4_High_ThresholdNUD 
        '
        Me.C4_High_ThresholdNUD.Name = "C4_High_ThresholdNUD"
        Me.C4_High_ThresholdNUD.Size = New System.Drawing.Size(58, 22)
        Me.C4_High_ThresholdNUD.TabIndex = 396
        Me.C4_High_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C4_NALow_ClearButton
        '
        Me.C4_NALow_ClearButton.Location = New System.Drawing.Point(328, 252)
        Me.C4_NALow_ClearButton.Name = "C4_NALow_ClearButton"
        Me.C4_NALow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C4_NALow_ClearButton.TabIndex = 434
        Me.C4_NALow_ClearButton.Text = "X"
        Me.C4_NALow_ClearButton.UseVisualStyleBackColor = True
        '
        'Label303
        '
        Me.Label303.AutoSize = True
        Me.Label303.Location = New System.Drawing.Point(94, 105)
        Me.Label303.Name = "Label303"
        Me.Label303.Size = New System.Drawing.Size(54, 13)
        Me.Label303.TabIndex = 398
        Me.Label303.Text = "Threshold"
        '
        'C4_NALow_AlarmStatusPictureBox
        '
        Me.C4_NALow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C4_NALow_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 257)
        Me.C4_NALow_AlarmStatusPictureBox.Name = "C4_NALow_AlarmStatusPictureBox"
        Me.C4_NALow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C4_NALow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C4_NALow_AlarmStatusPictureBox.TabIndex = 433
        Me.C4_NALow_AlarmStatusPictureBox.TabStop = False
        '
        'Label304
        '
        Me.Label304.AutoSize = True
        Me.Label304.Location = New System.Drawing.Point(272, 98)
        Me.Label304.Name = "Label304"
        Me.Label304.Size = New System.Drawing.Size(37, 26)
        Me.Label304.TabIndex = 399
        Me.Label304.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.Label304.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C4_NALow_DialOnAlarmCheckBox
        '
        Me.C4_NALow_DialOnAlarmCheckBox.AutoSize = True
        Me.C4_NALow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 257)
        Me.C4_NALow_DialOnAlarmCheckBox.Name = "C4_NALow_DialOnAlarmCheckBox"
        Me.C4_NALow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C4_NALow_DialOnAlarmCheckBox.TabIndex = 432
        Me.C4_NALow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'Label305
        '
        Me.Label305.AutoSize = True
        Me.Label305.Location = New System.Drawing.Point(381, 98)
        Me.Label305.Name = "Label305"
        Me.Label305.Size = New System.Drawing.Size(40, 26)
        Me.Label305.TabIndex = 401
        Me.Label305.Text = "Dial on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "alarm"
        Me.Label305.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C4_NALow_AlarmEnableCheckBox
        '
        Me.C4_NALow_AlarmEnableCheckBox.AutoSize = True
        Me.C4_NALow_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 257)
        Me.C4_NALow_AlarmEnableCheckBox.Name = "C4_NALow_AlarmEnableCheckBox"
        Me.C4_NALow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C4_NALow_AlarmEnableCheckBox.TabIndex = 431
        Me.C4_NALow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Label306
        '
        Me.Label306.AutoSize = True
        Me.Label306.Location = New System.Drawing.Point(328, 105)
        Me.Label306.Name = "Label306"
        Me.Label306.Size = New System.Drawing.Size(31, 13)
        Me.Label306.TabIndex = 400
        Me.Label306.Text = "Clear"
        '
        'C4_CurLow_ClearButton
        '
        Me.C4_CurLow_ClearButton.Location = New System.Drawing.Point(328, 228)
        Me.C4_CurLow_ClearButton.Name = "C4_CurLow_ClearButton"
        Me.C4_CurLow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C4_CurLow_ClearButton.TabIndex = 430
        Me.C4_CurLow_ClearButton.Text = "X"
        Me.C4_CurLow_ClearButton.UseVisualStyleBackColor = True
        '
        'C4_CurLow_AlarmStatusPictureBox
        '
        Me.C4_CurLow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C4_CurLow_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 233)
        Me.C4_CurLow_AlarmStatusPictureBox.Name = "C4_CurLow_AlarmStatusPictureBox"
        Me.C4_CurLow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C4_CurLow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C4_CurLow_AlarmStatusPictureBox.TabIndex = 429
        Me.C4_CurLow_AlarmStatusPictureBox.TabStop = False
        '
        'C4_CurLow_DialOnAlarmCheckBox
        '
        Me.C4_CurLow_DialOnAlarmCheckBox.AutoSize = True
        Me.C4_CurLow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 233)
        Me.C4_CurLow_DialOnAlarmCheckBox.Name = "C4_CurLow_DialOnAlarmCheckBox"
        Me.C4_CurLow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C4_CurLow_DialOnAlarmCheckBox.TabIndex = 428
        Me.C4_CurLow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'C4_High_AlarmEnableCheckBox
        '
        Me.C4_High_AlarmEnableCheckBox.AutoSize = True
        Me.C4_High_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 135)
        Me.C4_High_AlarmEnableCheckBox.Name = "C4_High_AlarmEnableCheckBox"
        Me.C4_High_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C4_High_AlarmEnableCheckBox.TabIndex = 402
        Me.C4_High_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'C4_CurLow_AlarmEnableCheckBox
        '
        Me.C4_CurLow_AlarmEnableCheckBox.AutoSize = True
        Me.C4_CurLow_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 233)
        Me.C4_CurLow_AlarmEnableCheckBox.Name = "C4_CurLow_AlarmEnableCheckBox"
        Me.C4_CurLow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C4_CurLow_AlarmEnableCheckBox.TabIndex = 427
        Me.C4_CurLow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'C4_High_DialOnAlarmCheckBox
        '
        Me.C4_High_DialOnAlarmCheckBox.AutoSize = True
        Me.C4_High_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 135)
        Me.C4_High_DialOnAlarmCheckBox.Name = "C4_High_DialOnAlarmCheckBox"
        Me.C4_High_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C4_High_DialOnAlarmCheckBox.TabIndex = 403
        Me.C4_High_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'C4_Low_ClearButton
        '
        Me.C4_Low_ClearButton.Location = New System.Drawing.Point(328, 204)
        Me.C4_Low_ClearButton.Name = "C4_Low_ClearButton"
        Me.C4_Low_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C4_Low_ClearButton.TabIndex = 426
        Me.C4_Low_ClearButton.Text = "X"
        Me.C4_Low_ClearButton.UseVisualStyleBackColor = True
        '
        'C4_High_AlarmStatusPictureBox
        '
        Me.C4_High_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C4_High_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 135)
        Me.C4_High_AlarmStatusPictureBox.Name = "C4_High_AlarmStatusPictureBox"
        Me.C4_High_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C4_High_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C4_High_AlarmStatusPictureBox.TabIndex = 404
        Me.C4_High_AlarmStatusPictureBox.TabStop = False
        '
        'C4_Low_AlarmStatusPictureBox
        '
        Me.C4_Low_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C4_Low_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 209)
        Me.C4_Low_AlarmStatusPictureBox.Name = "C4_Low_AlarmStatusPictureBox"
        Me.C4_Low_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C4_Low_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C4_Low_AlarmStatusPictureBox.TabIndex = 425
        Me.C4_Low_AlarmStatusPictureBox.TabStop = False
        '
        'C4_High_ClearButton
        '
        Me.C4_High_ClearButton.Location = New System.Drawing.Point(328, 130)
        Me.C4_High_ClearButton.Name = "C4_High_ClearButton"
        Me.C4_High_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C4_High_ClearButton.TabIndex = 405
        Me.C4_High_ClearButton.Text = "X"
        Me.C4_High_ClearButton.UseVisualStyleBackColor = True
        '
        'C4_Low_DialOnAlarmCheckBox
        '
        Me.C4_Low_DialOnAlarmCheckBox.AutoSize = True
        Me.C4_Low_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 209)
        Me.C4_Low_DialOnAlarmCheckBox.Name = "C4_Low_DialOnAlarmCheckBox"
        Me.C4_Low_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C4_Low_DialOnAlarmCheckBox.TabIndex = 424
        Me.C4_Low_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'C4_CurHigh_AlarmEnableCheckBox
        '
        Me.C4_CurHigh_AlarmEnableCheckBox.AutoSize = True
        Me.C4_CurHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 159)
        Me.C4_CurHigh_AlarmEnableCheckBox.Name = "C4_CurHigh_AlarmEnableCheckBox"
        Me.C4_CurHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C4_CurHigh_AlarmEnableCheckBox.TabIndex = 406
        Me.C4_CurHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'C4_Low_AlarmEnableCheckBox
        '
        Me.C4_Low_AlarmEnableCheckBox.AutoSize = True
        Me.C4_Low_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 209)
        Me.C4_Low_AlarmEnableCheckBox.Name = "C4_Low_AlarmEnableCheckBox"
        Me.C4_Low_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C4_Low_AlarmEnableCheckBox.TabIndex = 423
        Me.C4_Low_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'C4_CurHigh_DialOnAlarmCheckBox
        '
        Me.C4_CurHigh_DialOnAlarmCheckBox.AutoSize = True
        Me.C4_CurHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 159)
        Me.C4_CurHigh_DialOnAlarmCheckBox.Name = "C4_CurHigh_DialOnAlarmCheckBox"
        Me.C4_CurHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C4_CurHigh_DialOnAlarmCheckBox.TabIndex = 407
        Me.C4_CurHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'C4_NAHigh_ClearButton
        '
        Me.C4_NAHigh_ClearButton.Location = New System.Drawing.Point(328, 178)
        Me.C4_NAHigh_ClearButton.Name = "C4_NAHigh_ClearButton"
        Me.C4_NAHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C4_NAHigh_ClearButton.TabIndex = 422
        Me.C4_NAHigh_ClearButton.Text = "X"
        Me.C4_NAHigh_ClearButton.UseVisualStyleBackColor = True
        '
        'C4_CurHigh_AlarmStatusPictureBox
        '
        Me.C4_CurHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C4_CurHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 159)
        Me.C4_CurHigh_AlarmStatusPictureBox.Name = "C4_CurHigh_AlarmStatusPictureBox"
        Me.C4_CurHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C4_CurHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C4_CurHigh_AlarmStatusPictureBox.TabIndex = 408
        Me.C4_CurHigh_AlarmStatusPictureBox.TabStop = False
        '
        'C4_NAHigh_AlarmStatusPictureBox
        '
        Me.C4_NAHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C4_NAHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 183)
        Me.C4_NAHigh_AlarmStatusPictureBox.Name = "C4_NAHigh_AlarmStatusPictureBox"
        Me.C4_NAHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C4_NAHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C4_NAHigh_AlarmStatusPictureBox.TabIndex = 421
        Me.C4_NAHigh_AlarmStatusPictureBox.TabStop = False
        '
        'C4_CurHigh_ClearButton
        '
        Me.C4_CurHigh_ClearButton.Location = New System.Drawing.Point(328, 154)
        Me.C4_CurHigh_ClearButton.Name = "C4_CurHigh_ClearButton"
        Me.C4_CurHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C4_CurHigh_ClearButton.TabIndex = 409
        Me.C4_CurHigh_ClearButton.Text = "X"
        Me.C4_CurHigh_ClearButton.UseVisualStyleBackColor = True
        '
        'C4_NAHigh_DialOnAlarmCheckBox
        '
        Me.C4_NAHigh_DialOnAlarmCheckBox.AutoSize = True
        Me.C4_NAHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 183)
        Me.C4_NAHigh_DialOnAlarmCheckBox.Name = "C4_NAHigh_DialOnAlarmCheckBox"
        Me.C4_NAHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C4_NAHigh_DialOnAlarmCheckBox.TabIndex = 420
        Me.C4_NAHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'C4_Low_ThresholdNUD
        '
        Me.C4_Low_ThresholdNUD.Location = New System.Drawing.Point(65, 207)
        Me.C4_Low_ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C4_Low_ThresholdNUD.Name = "C4_Low_ThresholdNUD"
        Me.C4_Low_ThresholdNUD.Size = New System.Drawing.Size(58, 22)
        Me.C4_Low_ThresholdNUD.TabIndex = 410
        Me.C4_Low_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C4_NAHigh_AlarmEnableCheckBox
        '
        Me.C4_NAHigh_AlarmEnableCheckBox.AutoSize = True
        Me.C4_NAHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 183)
        Me.C4_NAHigh_AlarmEnableCheckBox.Name = "C4_NAHigh_AlarmEnableCheckBox"
        Me.C4_NAHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C4_NAHigh_AlarmEnableCheckBox.TabIndex = 419
        Me.C4_NAHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Label307
        '
        Me.Label307.AutoSize = True
        Me.Label307.Location = New System.Drawing.Point(451, 105)
        Me.Label307.Name = "Label307"
        Me.Label307.Size = New System.Drawing.Size(59, 13)
        Me.Label307.TabIndex = 411
        Me.Label307.Text = "Alarm Time"
        '
        'PictureBox63
        '
        Me.PictureBox63.Image = My.Resources.Resources.Alarm_Icons_Profile_Low2Normal
        Me.PictureBox63.Location = New System.Drawing.Point(194, 255)
        Me.PictureBox63.Name = "PictureBox63"
        Me.PictureBox63.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox63.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox63.TabIndex = 418
        Me.PictureBox63.TabStop = False
        '
        'C4_High_AlarmTimeLabel
        '
        Me.C4_High_AlarmTimeLabel.AutoSize = True
        Me.C4_High_AlarmTimeLabel.Location = New System.Drawing.Point(437, 135)
        Me.C4_High_AlarmTimeLabel.Name = "C4_High_AlarmTimeLabel"
        Me.C4_High_AlarmTimeLabel.Size = New System.Drawing.Size(83, 13)
        Me.C4_High_AlarmTimeLabel.TabIndex = 412
        Me.C4_High_AlarmTimeLabel.Text = "22/12/24 20:33"
        '
        'PictureBox64
        '
        Me.PictureBox64.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyLow
        Me.PictureBox64.Location = New System.Drawing.Point(194, 231)
        Me.PictureBox64.Name = "PictureBox64"
        Me.PictureBox64.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox64.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox64.TabIndex = 417
        Me.PictureBox64.TabStop = False
        '
        'PictureBox65
        '
        Me.PictureBox65.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2High
        Me.PictureBox65.Location = New System.Drawing.Point(194, 133)
        Me.PictureBox65.Name = "PictureBox65"
        Me.PictureBox65.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox65.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox65.TabIndex = 413
        Me.PictureBox65.TabStop = False
        '
        'PictureBox66
        '
        Me.PictureBox66.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2Low
        Me.PictureBox66.Location = New System.Drawing.Point(194, 207)
        Me.PictureBox66.Name = "PictureBox66"
        Me.PictureBox66.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox66.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox66.TabIndex = 416
        Me.PictureBox66.TabStop = False
        '
        'PictureBox67
        '
        Me.PictureBox67.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyHigh
        Me.PictureBox67.Location = New System.Drawing.Point(194, 157)
        Me.PictureBox67.Name = "PictureBox67"
        Me.PictureBox67.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox67.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox67.TabIndex = 414
        Me.PictureBox67.TabStop = False
        '
        'PictureBox68
        '
        Me.PictureBox68.Image = My.Resources.Resources.Alarm_Icons_Profile_High2Normal
        Me.PictureBox68.Location = New System.Drawing.Point(194, 181)
        Me.PictureBox68.Name = "PictureBox68"
        Me.PictureBox68.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox68.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox68.TabIndex = 415
        Me.PictureBox68.TabStop = False
        '
        'N4_CalibrateButton
        '
        Me.N4_CalibrateButton.Location = New System.Drawing.Point(439, 421)
        Me.N4_CalibrateButton.Name = "N4_CalibrateButton"
        Me.N4_CalibrateButton.Size = New System.Drawing.Size(75, 23)
        Me.N4_CalibrateButton.TabIndex = 345
        Me.N4_CalibrateButton.Text = "Calibrate"
        Me.N4_CalibrateButton.UseVisualStyleBackColor = True
        '
        'N4_DigitalAlarmsTab
        '
        Me.N4_DigitalAlarmsTab.BackColor = System.Drawing.Color.Transparent
        Me.N4_DigitalAlarmsTab.Controls.Add(Me.N4_DigitalAlarmsTab_Panel)
        Me.N4_DigitalAlarmsTab.Location = New System.Drawing.Point(4, 22)
        Me.N4_DigitalAlarmsTab.Name = "N4_DigitalAlarmsTab"
        Me.N4_DigitalAlarmsTab.Size = New System.Drawing.Size(608, 456)
        Me.N4_DigitalAlarmsTab.TabIndex = 14
        Me.N4_DigitalAlarmsTab.Text = "Digital Alarms"
        '
        'N4_DigitalAlarmsTab_Panel
        '
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.StopTestDigitalAlarmsButton)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.TestDigitalAlarmsButton)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.LiveUpdateWarningPanel)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.N4_DigitalAlarmsTab_Ch8Panel)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.N4_DigitalAlarmsTab_Ch7Panel)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch6_AlarmStatusPictureBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch5_AlarmStatusPictureBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch4_AlarmStatusPictureBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch3_AlarmStatusPictureBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch2_AlarmStatusPictureBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch1_AlarmStatusPictureBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch6_LivePictureBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch5_LivePictureBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch4_LivePictureBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch3_LivePictureBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch2_LivePictureBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch1_LivePictureBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Label180)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.N4_ScanTimeNUD)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Label179)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Label190)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch6_LastTimeLabel)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch6_FirstTimeLabel)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch6_DialOnClearCheckBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch6_DialOnAlarmCheckBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch6_AlarmEnableCheckBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch6_ClearButton)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Label187)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch5_LastTimeLabel)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch5_FirstTimeLabel)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch5_DialOnClearCheckBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch5_DialOnAlarmCheckBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch5_AlarmEnableCheckBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch5_ClearButton)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Label184)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch4_LastTimeLabel)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch4_FirstTimeLabel)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch4_DialOnClearCheckBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch4_DialOnAlarmCheckBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch4_AlarmEnableCheckBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch4_ClearButton)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Label181)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch3_LastTimeLabel)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch3_FirstTimeLabel)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch3_DialOnClearCheckBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch3_DialOnAlarmCheckBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch3_AlarmEnableCheckBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch3_ClearButton)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Label178)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch2_LastTimeLabel)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch2_FirstTimeLabel)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch2_DialOnClearCheckBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch2_DialOnAlarmCheckBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch2_AlarmEnableCheckBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch2_ClearButton)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Label177)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch1_NoLabel)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch1_LastTimeLabel)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch1_FirstTimeLabel)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch1_DialOnClearCheckBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch1_DialOnAlarmCheckBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch1_AlarmEnableCheckBox)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Ch1_ClearButton)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Label176)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Label175)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Label174)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Label173)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Label172)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Label171)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Label170)
        Me.N4_DigitalAlarmsTab_Panel.Controls.Add(Me.Label169)
        Me.N4_DigitalAlarmsTab_Panel.Location = New System.Drawing.Point(19, 18)
        Me.N4_DigitalAlarmsTab_Panel.Name = "N4_DigitalAlarmsTab_Panel"
        Me.N4_DigitalAlarmsTab_Panel.Size = New System.Drawing.Size(581, 331)
        Me.N4_DigitalAlarmsTab_Panel.TabIndex = 0
        '
        'StopTestDigitalAlarmsButton
        '
        Me.StopTestDigitalAlarmsButton.Location = New System.Drawing.Point(486, 286)
        Me.StopTestDigitalAlarmsButton.Name = "StopTestDigitalAlarmsButton"
        Me.StopTestDigitalAlarmsButton.Size = New System.Drawing.Size(75, 23)
        Me.StopTestDigitalAlarmsButton.TabIndex = 89
        Me.StopTestDigitalAlarmsButton.Text = "Stop test"
        Me.StopTestDigitalAlarmsButton.UseVisualStyleBackColor = True
        '
        'TestDigitalAlarmsButton
        '
        Me.TestDigitalAlarmsButton.Location = New System.Drawing.Point(486, 257)
        Me.TestDigitalAlarmsButton.Name = "TestDigitalAlarmsButton"
        Me.TestDigitalAlarmsButton.Size = New System.Drawing.Size(75, 23)
        Me.TestDigitalAlarmsButton.TabIndex = 2
        Me.TestDigitalAlarmsButton.Text = "Test"
        Me.TestDigitalAlarmsButton.UseVisualStyleBackColor = True
        '
        'LiveUpdateWarningPanel
        '
        Me.LiveUpdateWarningPanel.Controls.Add(Me.Label276)
        Me.LiveUpdateWarningPanel.Controls.Add(Me.LiveUpdateWarningPictureBox)
        Me.LiveUpdateWarningPanel.Location = New System.Drawing.Point(9, 292)
        Me.LiveUpdateWarningPanel.Name = "LiveUpdateWarningPanel"
        Me.LiveUpdateWarningPanel.Size = New System.Drawing.Size(408, 25)
        Me.LiveUpdateWarningPanel.TabIndex = 1
        '
        'Label276
        '
        Me.Label276.AutoSize = True
        Me.Label276.Location = New System.Drawing.Point(30, 5)
        Me.Label276.Name = "Label276"
        Me.Label276.Size = New System.Drawing.Size(242, 13)
        Me.Label276.TabIndex = 0
        Me.Label276.Text = "Live Status and Alarms only update when logging."
        '
        'LiveUpdateWarningPictureBox
        '
        Me.LiveUpdateWarningPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.LiveUpdateWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.LiveUpdateWarningPictureBox.Image = My.Resources.Resources.WarningTriangle_Gold_Transparent
        Me.LiveUpdateWarningPictureBox.Location = New System.Drawing.Point(3, 2)
        Me.LiveUpdateWarningPictureBox.Name = "LiveUpdateWarningPictureBox"
        Me.LiveUpdateWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.LiveUpdateWarningPictureBox.TabIndex = 89
        Me.LiveUpdateWarningPictureBox.TabStop = False
        '
        'N4_DigitalAlarmsTab_Ch8Panel
        '
        Me.N4_DigitalAlarmsTab_Ch8Panel.Controls.Add(Me.Label196)
        Me.N4_DigitalAlarmsTab_Ch8Panel.Controls.Add(Me.Ch8_ClearButton)
        Me.N4_DigitalAlarmsTab_Ch8Panel.Controls.Add(Me.Ch8_AlarmStatusPictureBox)
        Me.N4_DigitalAlarmsTab_Ch8Panel.Controls.Add(Me.Ch8_AlarmEnableCheckBox)
        Me.N4_DigitalAlarmsTab_Ch8Panel.Controls.Add(Me.Ch8_DialOnAlarmCheckBox)
        Me.N4_DigitalAlarmsTab_Ch8Panel.Controls.Add(Me.Ch8_DialOnClearCheckBox)
        Me.N4_DigitalAlarmsTab_Ch8Panel.Controls.Add(Me.Ch8_FirstTimeLabel)
        Me.N4_DigitalAlarmsTab_Ch8Panel.Controls.Add(Me.Ch8_LastTimeLabel)
        Me.N4_DigitalAlarmsTab_Ch8Panel.Controls.Add(Me.Ch8_LivePictureBox)
        Me.N4_DigitalAlarmsTab_Ch8Panel.Location = New System.Drawing.Point(9, 218)
        Me.N4_DigitalAlarmsTab_Ch8Panel.Name = "N4_DigitalAlarmsTab_Ch8Panel"
        Me.N4_DigitalAlarmsTab_Ch8Panel.Size = New System.Drawing.Size(569, 24)
        Me.N4_DigitalAlarmsTab_Ch8Panel.TabIndex = 88
        '
        'Label196
        '
        Me.Label196.AutoSize = True
        Me.Label196.Location = New System.Drawing.Point(0, 5)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(13, 13)
        Me.Label196.TabIndex = 58
        Me.Label196.Text = "8"
        '
        'Ch8_ClearButton
        '
        Me.Ch8_ClearButton.Location = New System.Drawing.Point(205, 0)
        Me.Ch8_ClearButton.Name = "Ch8_ClearButton"
        Me.Ch8_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.Ch8_ClearButton.TabIndex = 60
        Me.Ch8_ClearButton.Text = "X"
        Me.Ch8_ClearButton.UseVisualStyleBackColor = True
        '
        'Ch8_AlarmStatusPictureBox
        '
        Me.Ch8_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Ch8_AlarmStatusPictureBox.Location = New System.Drawing.Point(159, 5)
        Me.Ch8_AlarmStatusPictureBox.Name = "Ch8_AlarmStatusPictureBox"
        Me.Ch8_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Ch8_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ch8_AlarmStatusPictureBox.TabIndex = 86
        Me.Ch8_AlarmStatusPictureBox.TabStop = False
        '
        'Ch8_AlarmEnableCheckBox
        '
        Me.Ch8_AlarmEnableCheckBox.AutoSize = True
        Me.Ch8_AlarmEnableCheckBox.Location = New System.Drawing.Point(47, 5)
        Me.Ch8_AlarmEnableCheckBox.Name = "Ch8_AlarmEnableCheckBox"
        Me.Ch8_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch8_AlarmEnableCheckBox.TabIndex = 59
        Me.Ch8_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Ch8_DialOnAlarmCheckBox
        '
        Me.Ch8_DialOnAlarmCheckBox.AutoSize = True
        Me.Ch8_DialOnAlarmCheckBox.Location = New System.Drawing.Point(271, 5)
        Me.Ch8_DialOnAlarmCheckBox.Name = "Ch8_DialOnAlarmCheckBox"
        Me.Ch8_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch8_DialOnAlarmCheckBox.TabIndex = 61
        Me.Ch8_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch8_DialOnClearCheckBox
        '
        Me.Ch8_DialOnClearCheckBox.AutoSize = True
        Me.Ch8_DialOnClearCheckBox.Location = New System.Drawing.Point(327, 5)
        Me.Ch8_DialOnClearCheckBox.Name = "Ch8_DialOnClearCheckBox"
        Me.Ch8_DialOnClearCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch8_DialOnClearCheckBox.TabIndex = 62
        Me.Ch8_DialOnClearCheckBox.UseVisualStyleBackColor = True
        '
        'Ch8_FirstTimeLabel
        '
        Me.Ch8_FirstTimeLabel.AutoSize = True
        Me.Ch8_FirstTimeLabel.Location = New System.Drawing.Point(370, 5)
        Me.Ch8_FirstTimeLabel.Name = "Ch8_FirstTimeLabel"
        Me.Ch8_FirstTimeLabel.Size = New System.Drawing.Size(26, 13)
        Me.Ch8_FirstTimeLabel.TabIndex = 63
        Me.Ch8_FirstTimeLabel.Text = "x"
        '
        'Ch8_LastTimeLabel
        '
        Me.Ch8_LastTimeLabel.AutoSize = True
        Me.Ch8_LastTimeLabel.Location = New System.Drawing.Point(469, 5)
        Me.Ch8_LastTimeLabel.Name = "Ch8_LastTimeLabel"
        Me.Ch8_LastTimeLabel.Size = New System.Drawing.Size(26, 13)
        Me.Ch8_LastTimeLabel.TabIndex = 64
        Me.Ch8_LastTimeLabel.Text = "x"
        '
        'Ch8_LivePictureBox
        '
        Me.Ch8_LivePictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Ch8_LivePictureBox.Location = New System.Drawing.Point(103, 5)
        Me.Ch8_LivePictureBox.Name = "Ch8_LivePictureBox"
        Me.Ch8_LivePictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Ch8_LivePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ch8_LivePictureBox.TabIndex = 86
        Me.Ch8_LivePictureBox.TabStop = False
        '
        'N4_DigitalAlarmsTab_Ch7Panel
        '
        Me.N4_DigitalAlarmsTab_Ch7Panel.Controls.Add(Me.Label193)
        Me.N4_DigitalAlarmsTab_Ch7Panel.Controls.Add(Me.Ch7_ClearButton)
        Me.N4_DigitalAlarmsTab_Ch7Panel.Controls.Add(Me.Ch7_AlarmStatusPictureBox)
        Me.N4_DigitalAlarmsTab_Ch7Panel.Controls.Add(Me.Ch7_AlarmEnableCheckBox)
        Me.N4_DigitalAlarmsTab_Ch7Panel.Controls.Add(Me.Ch7_DialOnAlarmCheckBox)
        Me.N4_DigitalAlarmsTab_Ch7Panel.Controls.Add(Me.Ch7_DialOnClearCheckBox)
        Me.N4_DigitalAlarmsTab_Ch7Panel.Controls.Add(Me.Ch7_FirstTimeLabel)
        Me.N4_DigitalAlarmsTab_Ch7Panel.Controls.Add(Me.Ch7_LastTimeLabel)
        Me.N4_DigitalAlarmsTab_Ch7Panel.Controls.Add(Me.Ch7_LivePictureBox)
        Me.N4_DigitalAlarmsTab_Ch7Panel.Location = New System.Drawing.Point(9, 192)
        Me.N4_DigitalAlarmsTab_Ch7Panel.Name = "N4_DigitalAlarmsTab_Ch7Panel"
        Me.N4_DigitalAlarmsTab_Ch7Panel.Size = New System.Drawing.Size(569, 24)
        Me.N4_DigitalAlarmsTab_Ch7Panel.TabIndex = 87
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.Location = New System.Drawing.Point(0, 5)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(13, 13)
        Me.Label193.TabIndex = 51
        Me.Label193.Text = "7"
        '
        'Ch7_ClearButton
        '
        Me.Ch7_ClearButton.Location = New System.Drawing.Point(205, 0)
        Me.Ch7_ClearButton.Name = "Ch7_ClearButton"
        Me.Ch7_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.Ch7_ClearButton.TabIndex = 53
        Me.Ch7_ClearButton.Text = "X"
        Me.Ch7_ClearButton.UseVisualStyleBackColor = True
        '
        'Ch7_AlarmStatusPictureBox
        '
        Me.Ch7_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Ch7_AlarmStatusPictureBox.Location = New System.Drawing.Point(159, 5)
        Me.Ch7_AlarmStatusPictureBox.Name = "Ch7_AlarmStatusPictureBox"
        Me.Ch7_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Ch7_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ch7_AlarmStatusPictureBox.TabIndex = 86
        Me.Ch7_AlarmStatusPictureBox.TabStop = False
        '
        'Ch7_AlarmEnableCheckBox
        '
        Me.Ch7_AlarmEnableCheckBox.AutoSize = True
        Me.Ch7_AlarmEnableCheckBox.Location = New System.Drawing.Point(47, 5)
        Me.Ch7_AlarmEnableCheckBox.Name = "Ch7_AlarmEnableCheckBox"
        Me.Ch7_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch7_AlarmEnableCheckBox.TabIndex = 52
        Me.Ch7_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Ch7_DialOnAlarmCheckBox
        '
        Me.Ch7_DialOnAlarmCheckBox.AutoSize = True
        Me.Ch7_DialOnAlarmCheckBox.Location = New System.Drawing.Point(271, 5)
        Me.Ch7_DialOnAlarmCheckBox.Name = "Ch7_DialOnAlarmCheckBox"
        Me.Ch7_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch7_DialOnAlarmCheckBox.TabIndex = 54
        Me.Ch7_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch7_DialOnClearCheckBox
        '
        Me.Ch7_DialOnClearCheckBox.AutoSize = True
        Me.Ch7_DialOnClearCheckBox.Location = New System.Drawing.Point(327, 5)
        Me.Ch7_DialOnClearCheckBox.Name = "Ch7_DialOnClearCheckBox"
        Me.Ch7_DialOnClearCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch7_DialOnClearCheckBox.TabIndex = 55
        Me.Ch7_DialOnClearCheckBox.UseVisualStyleBackColor = True
        '
        'Ch7_FirstTimeLabel
        '
        Me.Ch7_FirstTimeLabel.AutoSize = True
        Me.Ch7_FirstTimeLabel.Location = New System.Drawing.Point(370, 5)
        Me.Ch7_FirstTimeLabel.Name = "Ch7_FirstTimeLabel"
        Me.Ch7_FirstTimeLabel.Size = New System.Drawing.Size(26, 13)
        Me.Ch7_FirstTimeLabel.TabIndex = 56
        Me.Ch7_FirstTimeLabel.Text = "x"
        '
        'Ch7_LastTimeLabel
        '
        Me.Ch7_LastTimeLabel.AutoSize = True
        Me.Ch7_LastTimeLabel.Location = New System.Drawing.Point(469, 5)
        Me.Ch7_LastTimeLabel.Name = "Ch7_LastTimeLabel"
        Me.Ch7_LastTimeLabel.Size = New System.Drawing.Size(26, 13)
        Me.Ch7_LastTimeLabel.TabIndex = 57
        Me.Ch7_LastTimeLabel.Text = "x"
        '
        'Ch7_LivePictureBox
        '
        Me.Ch7_LivePictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Ch7_LivePictureBox.Location = New System.Drawing.Point(103, 5)
        Me.Ch7_LivePictureBox.Name = "Ch7_LivePictureBox"
        Me.Ch7_LivePictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Ch7_LivePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ch7_LivePictureBox.TabIndex = 86
        Me.Ch7_LivePictureBox.TabStop = False
        '
        'Ch6_AlarmStatusPictureBox
        '
        Me.Ch6_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Ch6_AlarmStatusPictureBox.Location = New System.Drawing.Point(168, 171)
        Me.Ch6_AlarmStatusPictureBox.Name = "Ch6_AlarmStatusPictureBox"
        Me.Ch6_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Ch6_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ch6_AlarmStatusPictureBox.TabIndex = 86
        Me.Ch6_AlarmStatusPictureBox.TabStop = False
        '
        'Ch5_AlarmStatusPictureBox
        '
        Me.Ch5_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Ch5_AlarmStatusPictureBox.Location = New System.Drawing.Point(168, 145)
        Me.Ch5_AlarmStatusPictureBox.Name = "Ch5_AlarmStatusPictureBox"
        Me.Ch5_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Ch5_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ch5_AlarmStatusPictureBox.TabIndex = 86
        Me.Ch5_AlarmStatusPictureBox.TabStop = False
        '
        'Ch4_AlarmStatusPictureBox
        '
        Me.Ch4_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Ch4_AlarmStatusPictureBox.Location = New System.Drawing.Point(168, 119)
        Me.Ch4_AlarmStatusPictureBox.Name = "Ch4_AlarmStatusPictureBox"
        Me.Ch4_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Ch4_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ch4_AlarmStatusPictureBox.TabIndex = 86
        Me.Ch4_AlarmStatusPictureBox.TabStop = False
        '
        'Ch3_AlarmStatusPictureBox
        '
        Me.Ch3_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Ch3_AlarmStatusPictureBox.Location = New System.Drawing.Point(168, 93)
        Me.Ch3_AlarmStatusPictureBox.Name = "Ch3_AlarmStatusPictureBox"
        Me.Ch3_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Ch3_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ch3_AlarmStatusPictureBox.TabIndex = 86
        Me.Ch3_AlarmStatusPictureBox.TabStop = False
        '
        'Ch2_AlarmStatusPictureBox
        '
        Me.Ch2_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Ch2_AlarmStatusPictureBox.Location = New System.Drawing.Point(168, 67)
        Me.Ch2_AlarmStatusPictureBox.Name = "Ch2_AlarmStatusPictureBox"
        Me.Ch2_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Ch2_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ch2_AlarmStatusPictureBox.TabIndex = 86
        Me.Ch2_AlarmStatusPictureBox.TabStop = False
        '
        'Ch1_AlarmStatusPictureBox
        '
        Me.Ch1_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Ch1_AlarmStatusPictureBox.Location = New System.Drawing.Point(168, 41)
        Me.Ch1_AlarmStatusPictureBox.Name = "Ch1_AlarmStatusPictureBox"
        Me.Ch1_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Ch1_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ch1_AlarmStatusPictureBox.TabIndex = 86
        Me.Ch1_AlarmStatusPictureBox.TabStop = False
        '
        'Ch6_LivePictureBox
        '
        Me.Ch6_LivePictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Ch6_LivePictureBox.Location = New System.Drawing.Point(112, 171)
        Me.Ch6_LivePictureBox.Name = "Ch6_LivePictureBox"
        Me.Ch6_LivePictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Ch6_LivePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ch6_LivePictureBox.TabIndex = 86
        Me.Ch6_LivePictureBox.TabStop = False
        '
        'Ch5_LivePictureBox
        '
        Me.Ch5_LivePictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Ch5_LivePictureBox.Location = New System.Drawing.Point(112, 145)
        Me.Ch5_LivePictureBox.Name = "Ch5_LivePictureBox"
        Me.Ch5_LivePictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Ch5_LivePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ch5_LivePictureBox.TabIndex = 86
        Me.Ch5_LivePictureBox.TabStop = False
        '
        'Ch4_LivePictureBox
        '
        Me.Ch4_LivePictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Ch4_LivePictureBox.Location = New System.Drawing.Point(112, 119)
        Me.Ch4_LivePictureBox.Name = "Ch4_LivePictureBox"
        Me.Ch4_LivePictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Ch4_LivePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ch4_LivePictureBox.TabIndex = 86
        Me.Ch4_LivePictureBox.TabStop = False
        '
        'Ch3_LivePictureBox
        '
        Me.Ch3_LivePictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Ch3_LivePictureBox.Location = New System.Drawing.Point(112, 93)
        Me.Ch3_LivePictureBox.Name = "Ch3_LivePictureBox"
        Me.Ch3_LivePictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Ch3_LivePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ch3_LivePictureBox.TabIndex = 86
        Me.Ch3_LivePictureBox.TabStop = False
        '
        'Ch2_LivePictureBox
        '
        Me.Ch2_LivePictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Ch2_LivePictureBox.Location = New System.Drawing.Point(112, 67)
        Me.Ch2_LivePictureBox.Name = "Ch2_LivePictureBox"
        Me.Ch2_LivePictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Ch2_LivePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ch2_LivePictureBox.TabIndex = 85
        Me.Ch2_LivePictureBox.TabStop = False
        '
        'Ch1_LivePictureBox
        '
        Me.Ch1_LivePictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.Ch1_LivePictureBox.Location = New System.Drawing.Point(112, 41)
        Me.Ch1_LivePictureBox.Name = "Ch1_LivePictureBox"
        Me.Ch1_LivePictureBox.Size = New System.Drawing.Size(13, 13)
        Me.Ch1_LivePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ch1_LivePictureBox.TabIndex = 84
        Me.Ch1_LivePictureBox.TabStop = False
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Location = New System.Drawing.Point(124, 262)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(29, 13)
        Me.Label180.TabIndex = 67
        Me.Label180.Text = "secs"
        '
        'N4_ScanTimeNUD
        '
        Me.N4_ScanTimeNUD.Location = New System.Drawing.Point(77, 260)
        Me.N4_ScanTimeNUD.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.N4_ScanTimeNUD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.N4_ScanTimeNUD.Name = "N4_ScanTimeNUD"
        Me.N4_ScanTimeNUD.Size = New System.Drawing.Size(41, 22)
        Me.N4_ScanTimeNUD.TabIndex = 66
        Me.N4_ScanTimeNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.N4_ScanTimeNUD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label179
        '
        Me.Label179.Location = New System.Drawing.Point(8, 262)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(63, 13)
        Me.Label179.TabIndex = 65
        Me.Label179.Text = "Scan time:"
        Me.Label179.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.Location = New System.Drawing.Point(9, 171)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(13, 13)
        Me.Label190.TabIndex = 44
        Me.Label190.Text = "6"
        '
        'Ch6_LastTimeLabel
        '
        Me.Ch6_LastTimeLabel.AutoSize = True
        Me.Ch6_LastTimeLabel.Location = New System.Drawing.Point(478, 171)
        Me.Ch6_LastTimeLabel.Name = "Ch6_LastTimeLabel"
        Me.Ch6_LastTimeLabel.Size = New System.Drawing.Size(26, 13)
        Me.Ch6_LastTimeLabel.TabIndex = 50
        Me.Ch6_LastTimeLabel.Text = "x"
        '
        'Ch6_FirstTimeLabel
        '
        Me.Ch6_FirstTimeLabel.AutoSize = True
        Me.Ch6_FirstTimeLabel.Location = New System.Drawing.Point(379, 171)
        Me.Ch6_FirstTimeLabel.Name = "Ch6_FirstTimeLabel"
        Me.Ch6_FirstTimeLabel.Size = New System.Drawing.Size(26, 13)
        Me.Ch6_FirstTimeLabel.TabIndex = 49
        Me.Ch6_FirstTimeLabel.Text = "x"
        '
        'Ch6_DialOnClearCheckBox
        '
        Me.Ch6_DialOnClearCheckBox.AutoSize = True
        Me.Ch6_DialOnClearCheckBox.Location = New System.Drawing.Point(336, 171)
        Me.Ch6_DialOnClearCheckBox.Name = "Ch6_DialOnClearCheckBox"
        Me.Ch6_DialOnClearCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch6_DialOnClearCheckBox.TabIndex = 48
        Me.Ch6_DialOnClearCheckBox.UseVisualStyleBackColor = True
        '
        'Ch6_DialOnAlarmCheckBox
        '
        Me.Ch6_DialOnAlarmCheckBox.AutoSize = True
        Me.Ch6_DialOnAlarmCheckBox.Location = New System.Drawing.Point(280, 171)
        Me.Ch6_DialOnAlarmCheckBox.Name = "Ch6_DialOnAlarmCheckBox"
        Me.Ch6_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch6_DialOnAlarmCheckBox.TabIndex = 47
        Me.Ch6_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch6_AlarmEnableCheckBox
        '
        Me.Ch6_AlarmEnableCheckBox.AutoSize = True
        Me.Ch6_AlarmEnableCheckBox.Location = New System.Drawing.Point(56, 171)
        Me.Ch6_AlarmEnableCheckBox.Name = "Ch6_AlarmEnableCheckBox"
        Me.Ch6_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch6_AlarmEnableCheckBox.TabIndex = 45
        Me.Ch6_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Ch6_ClearButton
        '
        Me.Ch6_ClearButton.Location = New System.Drawing.Point(214, 166)
        Me.Ch6_ClearButton.Name = "Ch6_ClearButton"
        Me.Ch6_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.Ch6_ClearButton.TabIndex = 46
        Me.Ch6_ClearButton.Text = "X"
        Me.Ch6_ClearButton.UseVisualStyleBackColor = True
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.Location = New System.Drawing.Point(9, 145)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(13, 13)
        Me.Label187.TabIndex = 37
        Me.Label187.Text = "5"
        '
        'Ch5_LastTimeLabel
        '
        Me.Ch5_LastTimeLabel.AutoSize = True
        Me.Ch5_LastTimeLabel.Location = New System.Drawing.Point(478, 145)
        Me.Ch5_LastTimeLabel.Name = "Ch5_LastTimeLabel"
        Me.Ch5_LastTimeLabel.Size = New System.Drawing.Size(26, 13)
        Me.Ch5_LastTimeLabel.TabIndex = 43
        Me.Ch5_LastTimeLabel.Text = "x"
        '
        'Ch5_FirstTimeLabel
        '
        Me.Ch5_FirstTimeLabel.AutoSize = True
        Me.Ch5_FirstTimeLabel.Location = New System.Drawing.Point(379, 145)
        Me.Ch5_FirstTimeLabel.Name = "Ch5_FirstTimeLabel"
        Me.Ch5_FirstTimeLabel.Size = New System.Drawing.Size(26, 13)
        Me.Ch5_FirstTimeLabel.TabIndex = 42
        Me.Ch5_FirstTimeLabel.Text = "x"
        '
        'Ch5_DialOnClearCheckBox
        '
        Me.Ch5_DialOnClearCheckBox.AutoSize = True
        Me.Ch5_DialOnClearCheckBox.Location = New System.Drawing.Point(336, 145)
        Me.Ch5_DialOnClearCheckBox.Name = "Ch5_DialOnClearCheckBox"
        Me.Ch5_DialOnClearCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch5_DialOnClearCheckBox.TabIndex = 41
        Me.Ch5_DialOnClearCheckBox.UseVisualStyleBackColor = True
        '
        'Ch5_DialOnAlarmCheckBox
        '
        Me.Ch5_DialOnAlarmCheckBox.AutoSize = True
        Me.Ch5_DialOnAlarmCheckBox.Location = New System.Drawing.Point(280, 145)
        Me.Ch5_DialOnAlarmCheckBox.Name = "Ch5_DialOnAlarmCheckBox"
        Me.Ch5_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch5_DialOnAlarmCheckBox.TabIndex = 40
        Me.Ch5_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch5_AlarmEnableCheckBox
        '
        Me.Ch5_AlarmEnableCheckBox.AutoSize = True
        Me.Ch5_AlarmEnableCheckBox.Location = New System.Drawing.Point(56, 145)
        Me.Ch5_AlarmEnableCheckBox.Name = "Ch5_AlarmEnableCheckBox"
        Me.Ch5_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch5_AlarmEnableCheckBox.TabIndex = 38
        Me.Ch5_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Ch5_ClearButton
        '
        Me.Ch5_ClearButton.Location = New System.Drawing.Point(214, 140)
        Me.Ch5_ClearButton.Name = "Ch5_ClearButton"
        Me.Ch5_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.Ch5_ClearButton.TabIndex = 39
        Me.Ch5_ClearButton.Text = "X"
        Me.Ch5_ClearButton.UseVisualStyleBackColor = True
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Location = New System.Drawing.Point(9, 119)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(13, 13)
        Me.Label184.TabIndex = 30
        Me.Label184.Text = "4"
        '
        'Ch4_LastTimeLabel
        '
        Me.Ch4_LastTimeLabel.AutoSize = True
        Me.Ch4_LastTimeLabel.Location = New System.Drawing.Point(478, 119)
        Me.Ch4_LastTimeLabel.Name = "Ch4_LastTimeLabel"
        Me.Ch4_LastTimeLabel.Size = New System.Drawing.Size(26, 13)
        Me.Ch4_LastTimeLabel.TabIndex = 36
        Me.Ch4_LastTimeLabel.Text = "x"
        '
        'Ch4_FirstTimeLabel
        '
        Me.Ch4_FirstTimeLabel.AutoSize = True
        Me.Ch4_FirstTimeLabel.Location = New System.Drawing.Point(379, 119)
        Me.Ch4_FirstTimeLabel.Name = "Ch4_FirstTimeLabel"
        Me.Ch4_FirstTimeLabel.Size = New System.Drawing.Size(26, 13)
        Me.Ch4_FirstTimeLabel.TabIndex = 35
        Me.Ch4_FirstTimeLabel.Text = "x"
        '
        'Ch4_DialOnClearCheckBox
        '
        Me.Ch4_DialOnClearCheckBox.AutoSize = True
        Me.Ch4_DialOnClearCheckBox.Location = New System.Drawing.Point(336, 119)
        Me.Ch4_DialOnClearCheckBox.Name = "Ch4_DialOnClearCheckBox"
        Me.Ch4_DialOnClearCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch4_DialOnClearCheckBox.TabIndex = 34
        Me.Ch4_DialOnClearCheckBox.UseVisualStyleBackColor = True
        '
        'Ch4_DialOnAlarmCheckBox
        '
        Me.Ch4_DialOnAlarmCheckBox.AutoSize = True
        Me.Ch4_DialOnAlarmCheckBox.Location = New System.Drawing.Point(280, 119)
        Me.Ch4_DialOnAlarmCheckBox.Name = "Ch4_DialOnAlarmCheckBox"
        Me.Ch4_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch4_DialOnAlarmCheckBox.TabIndex = 33
        Me.Ch4_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch4_AlarmEnableCheckBox
        '
        Me.Ch4_AlarmEnableCheckBox.AutoSize = True
        Me.Ch4_AlarmEnableCheckBox.Location = New System.Drawing.Point(56, 119)
        Me.Ch4_AlarmEnableCheckBox.Name = "Ch4_AlarmEnableCheckBox"
        Me.Ch4_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch4_AlarmEnableCheckBox.TabIndex = 31
        Me.Ch4_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Ch4_ClearButton
        '
        Me.Ch4_ClearButton.Location = New System.Drawing.Point(214, 114)
        Me.Ch4_ClearButton.Name = "Ch4_ClearButton"
        Me.Ch4_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.Ch4_ClearButton.TabIndex = 32
        Me.Ch4_ClearButton.Text = "X"
        Me.Ch4_ClearButton.UseVisualStyleBackColor = True
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Location = New System.Drawing.Point(9, 93)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(13, 13)
        Me.Label181.TabIndex = 23
        Me.Label181.Text = "3"
        '
        'Ch3_LastTimeLabel
        '
        Me.Ch3_LastTimeLabel.AutoSize = True
        Me.Ch3_LastTimeLabel.Location = New System.Drawing.Point(478, 93)
        Me.Ch3_LastTimeLabel.Name = "Ch3_LastTimeLabel"
        Me.Ch3_LastTimeLabel.Size = New System.Drawing.Size(26, 13)
        Me.Ch3_LastTimeLabel.TabIndex = 29
        Me.Ch3_LastTimeLabel.Text = "x"
        '
        'Ch3_FirstTimeLabel
        '
        Me.Ch3_FirstTimeLabel.AutoSize = True
        Me.Ch3_FirstTimeLabel.Location = New System.Drawing.Point(379, 93)
        Me.Ch3_FirstTimeLabel.Name = "Ch3_FirstTimeLabel"
        Me.Ch3_FirstTimeLabel.Size = New System.Drawing.Size(26, 13)
        Me.Ch3_FirstTimeLabel.TabIndex = 28
        Me.Ch3_FirstTimeLabel.Text = "x"
        '
        'Ch3_DialOnClearCheckBox
        '
        Me.Ch3_DialOnClearCheckBox.AutoSize = True
        Me.Ch3_DialOnClearCheckBox.Location = New System.Drawing.Point(336, 93)
        Me.Ch3_DialOnClearCheckBox.Name = "Ch3_DialOnClearCheckBox"
        Me.Ch3_DialOnClearCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch3_DialOnClearCheckBox.TabIndex = 27
        Me.Ch3_DialOnClearCheckBox.UseVisualStyleBackColor = True
        '
        'Ch3_DialOnAlarmCheckBox
        '
        Me.Ch3_DialOnAlarmCheckBox.AutoSize = True
        Me.Ch3_DialOnAlarmCheckBox.Location = New System.Drawing.Point(280, 93)
        Me.Ch3_DialOnAlarmCheckBox.Name = "Ch3_DialOnAlarmCheckBox"
        Me.Ch3_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch3_DialOnAlarmCheckBox.TabIndex = 26
        Me.Ch3_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch3_AlarmEnableCheckBox
        '
        Me.Ch3_AlarmEnableCheckBox.AutoSize = True
        Me.Ch3_AlarmEnableCheckBox.Location = New System.Drawing.Point(56, 93)
        Me.Ch3_AlarmEnableCheckBox.Name = "Ch3_AlarmEnableCheckBox"
        Me.Ch3_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
    End Sub

End Class
