Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart13()
        Me.C2_High_ThresholdUnitLabel.AutoSize = True
        Me.C2_High_ThresholdUnitLabel.Location = New System.Drawing.Point(129, 135)
        Me.C2_High_ThresholdUnitLabel.Name = "C2_High_ThresholdUnitLabel"
        Me.C2_High_ThresholdUnitLabel.Size = New System.Drawing.Size(12, 13)
        Me.C2_High_ThresholdUnitLabel.TabIndex = 427
        Me.C2_High_ThresholdUnitLabel.Text = "x"
        '
        'Label225
        '
        Me.Label225.AutoSize = True
        Me.Label225.Location = New System.Drawing.Point(214, 105)
        Me.Label225.Name = "Label225"
        Me.Label225.Size = New System.Drawing.Size(37, 13)
        Me.Label225.TabIndex = 386
        Me.Label225.Text = "Enable"
        Me.Label225.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C2_Low_AlarmTimeLabel
        '
        Me.C2_Low_AlarmTimeLabel.AutoSize = True
        Me.C2_Low_AlarmTimeLabel.Location = New System.Drawing.Point(437, 209)
        Me.C2_Low_AlarmTimeLabel.Name = "C2_Low_AlarmTimeLabel"
        Me.C2_Low_AlarmTimeLabel.Size = New System.Drawing.Size(12, 13)
        Me.C2_Low_AlarmTimeLabel.TabIndex = 426
        Me.C2_Low_AlarmTimeLabel.Text = "x"
        '
        'C2_High_ThresholdNUD
        '
        Me.C2_High_ThresholdNUD.Location = New System.Drawing.Point(65, 133)
        Me.C2_High_ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C2_High_ThresholdNUD.Name = "C2_High_ThresholdNUD"
        Me.C2_High_ThresholdNUD.Size = New System.Drawing.Size(58, 20)
        Me.C2_High_ThresholdNUD.TabIndex = 385
        Me.C2_High_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C2_NALow_ClearButton
        '
        Me.C2_NALow_ClearButton.Location = New System.Drawing.Point(328, 252)
        Me.C2_NALow_ClearButton.Name = "C2_NALow_ClearButton"
        Me.C2_NALow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C2_NALow_ClearButton.TabIndex = 425
        Me.C2_NALow_ClearButton.Text = "X"
        Me.C2_NALow_ClearButton.UseVisualStyleBackColor = True
        '
        'Label234
        '
        Me.Label234.AutoSize = True
        Me.Label234.Location = New System.Drawing.Point(94, 105)
        Me.Label234.Name = "Label234"
        Me.Label234.Size = New System.Drawing.Size(54, 13)
        Me.Label234.TabIndex = 387
        Me.Label234.Text = "Threshold"
        '
        'C2_NALow_AlarmStatusPictureBox
        '
        Me.C2_NALow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C2_NALow_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 257)
        Me.C2_NALow_AlarmStatusPictureBox.Name = "C2_NALow_AlarmStatusPictureBox"
        Me.C2_NALow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C2_NALow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C2_NALow_AlarmStatusPictureBox.TabIndex = 424
        Me.C2_NALow_AlarmStatusPictureBox.TabStop = False
        '
        'Label235
        '
        Me.Label235.AutoSize = True
        Me.Label235.Location = New System.Drawing.Point(272, 98)
        Me.Label235.Name = "Label235"
        Me.Label235.Size = New System.Drawing.Size(37, 26)
        Me.Label235.TabIndex = 388
        Me.Label235.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.Label235.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C2_NALow_DialOnAlarmCheckBox
        '
        Me.C2_NALow_DialOnAlarmCheckBox.AutoSize = True
        Me.C2_NALow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 257)
        Me.C2_NALow_DialOnAlarmCheckBox.Name = "C2_NALow_DialOnAlarmCheckBox"
        Me.C2_NALow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C2_NALow_DialOnAlarmCheckBox.TabIndex = 423
        Me.C2_NALow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'Label236
        '
        Me.Label236.AutoSize = True
        Me.Label236.Location = New System.Drawing.Point(381, 98)
        Me.Label236.Name = "Label236"
        Me.Label236.Size = New System.Drawing.Size(37, 26)
        Me.Label236.TabIndex = 390
        Me.Label236.Text = "Dial on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "alarm"
        Me.Label236.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C2_NALow_AlarmEnableCheckBox
        '
        Me.C2_NALow_AlarmEnableCheckBox.AutoSize = True
        Me.C2_NALow_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 257)
        Me.C2_NALow_AlarmEnableCheckBox.Name = "C2_NALow_AlarmEnableCheckBox"
        Me.C2_NALow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C2_NALow_AlarmEnableCheckBox.TabIndex = 422
        Me.C2_NALow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Label237
        '
        Me.Label237.AutoSize = True
        Me.Label237.Location = New System.Drawing.Point(328, 105)
        Me.Label237.Name = "Label237"
        Me.Label237.Size = New System.Drawing.Size(31, 13)
        Me.Label237.TabIndex = 389
        Me.Label237.Text = "Clear"
        '
        'C2_CurLow_ClearButton
        '
        Me.C2_CurLow_ClearButton.Location = New System.Drawing.Point(328, 228)
        Me.C2_CurLow_ClearButton.Name = "C2_CurLow_ClearButton"
        Me.C2_CurLow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C2_CurLow_ClearButton.TabIndex = 421
        Me.C2_CurLow_ClearButton.Text = "X"
        Me.C2_CurLow_ClearButton.UseVisualStyleBackColor = True
        '
        'C2_CurLow_AlarmStatusPictureBox
        '
        Me.C2_CurLow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C2_CurLow_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 233)
        Me.C2_CurLow_AlarmStatusPictureBox.Name = "C2_CurLow_AlarmStatusPictureBox"
        Me.C2_CurLow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C2_CurLow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C2_CurLow_AlarmStatusPictureBox.TabIndex = 420
        Me.C2_CurLow_AlarmStatusPictureBox.TabStop = False
        '
        'C2_CurLow_DialOnAlarmCheckBox
        '
        Me.C2_CurLow_DialOnAlarmCheckBox.AutoSize = True
        Me.C2_CurLow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 233)
        Me.C2_CurLow_DialOnAlarmCheckBox.Name = "C2_CurLow_DialOnAlarmCheckBox"
        Me.C2_CurLow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C2_CurLow_DialOnAlarmCheckBox.TabIndex = 419
        Me.C2_CurLow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'C2_High_AlarmEnableCheckBox
        '
        Me.C2_High_AlarmEnableCheckBox.AutoSize = True
        Me.C2_High_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 135)
        Me.C2_High_AlarmEnableCheckBox.Name = "C2_High_AlarmEnableCheckBox"
        Me.C2_High_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C2_High_AlarmEnableCheckBox.TabIndex = 393
        Me.C2_High_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'C2_CurLow_AlarmEnableCheckBox
        '
        Me.C2_CurLow_AlarmEnableCheckBox.AutoSize = True
        Me.C2_CurLow_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 233)
        Me.C2_CurLow_AlarmEnableCheckBox.Name = "C2_CurLow_AlarmEnableCheckBox"
        Me.C2_CurLow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C2_CurLow_AlarmEnableCheckBox.TabIndex = 418
        Me.C2_CurLow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'C2_High_DialOnAlarmCheckBox
        '
        Me.C2_High_DialOnAlarmCheckBox.AutoSize = True
        Me.C2_High_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 135)
        Me.C2_High_DialOnAlarmCheckBox.Name = "C2_High_DialOnAlarmCheckBox"
        Me.C2_High_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C2_High_DialOnAlarmCheckBox.TabIndex = 394
        Me.C2_High_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'C2_Low_ClearButton
        '
        Me.C2_Low_ClearButton.Location = New System.Drawing.Point(328, 204)
        Me.C2_Low_ClearButton.Name = "C2_Low_ClearButton"
        Me.C2_Low_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C2_Low_ClearButton.TabIndex = 417
        Me.C2_Low_ClearButton.Text = "X"
        Me.C2_Low_ClearButton.UseVisualStyleBackColor = True
        '
        'C2_High_AlarmStatusPictureBox
        '
        Me.C2_High_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C2_High_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 135)
        Me.C2_High_AlarmStatusPictureBox.Name = "C2_High_AlarmStatusPictureBox"
        Me.C2_High_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C2_High_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C2_High_AlarmStatusPictureBox.TabIndex = 395
        Me.C2_High_AlarmStatusPictureBox.TabStop = False
        '
        'C2_Low_AlarmStatusPictureBox
        '
        Me.C2_Low_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C2_Low_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 209)
        Me.C2_Low_AlarmStatusPictureBox.Name = "C2_Low_AlarmStatusPictureBox"
        Me.C2_Low_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C2_Low_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C2_Low_AlarmStatusPictureBox.TabIndex = 416
        Me.C2_Low_AlarmStatusPictureBox.TabStop = False
        '
        'C2_High_ClearButton
        '
        Me.C2_High_ClearButton.Location = New System.Drawing.Point(328, 130)
        Me.C2_High_ClearButton.Name = "C2_High_ClearButton"
        Me.C2_High_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C2_High_ClearButton.TabIndex = 396
        Me.C2_High_ClearButton.Text = "X"
        Me.C2_High_ClearButton.UseVisualStyleBackColor = True
        '
        'C2_Low_DialOnAlarmCheckBox
        '
        Me.C2_Low_DialOnAlarmCheckBox.AutoSize = True
        Me.C2_Low_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 209)
        Me.C2_Low_DialOnAlarmCheckBox.Name = "C2_Low_DialOnAlarmCheckBox"
        Me.C2_Low_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C2_Low_DialOnAlarmCheckBox.TabIndex = 415
        Me.C2_Low_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'C2_CurHigh_AlarmEnableCheckBox
        '
        Me.C2_CurHigh_AlarmEnableCheckBox.AutoSize = True
        Me.C2_CurHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 159)
        Me.C2_CurHigh_AlarmEnableCheckBox.Name = "C2_CurHigh_AlarmEnableCheckBox"
        Me.C2_CurHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C2_CurHigh_AlarmEnableCheckBox.TabIndex = 397
        Me.C2_CurHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'C2_Low_AlarmEnableCheckBox
        '
        Me.C2_Low_AlarmEnableCheckBox.AutoSize = True
        Me.C2_Low_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 209)
        Me.C2_Low_AlarmEnableCheckBox.Name = "C2_Low_AlarmEnableCheckBox"
        Me.C2_Low_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C2_Low_AlarmEnableCheckBox.TabIndex = 414
        Me.C2_Low_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'C2_CurHigh_DialOnAlarmCheckBox
        '
        Me.C2_CurHigh_DialOnAlarmCheckBox.AutoSize = True
        Me.C2_CurHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 159)
        Me.C2_CurHigh_DialOnAlarmCheckBox.Name = "C2_CurHigh_DialOnAlarmCheckBox"
        Me.C2_CurHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C2_CurHigh_DialOnAlarmCheckBox.TabIndex = 398
        Me.C2_CurHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'C2_NAHigh_ClearButton
        '
        Me.C2_NAHigh_ClearButton.Location = New System.Drawing.Point(328, 178)
        Me.C2_NAHigh_ClearButton.Name = "C2_NAHigh_ClearButton"
        Me.C2_NAHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C2_NAHigh_ClearButton.TabIndex = 413
        Me.C2_NAHigh_ClearButton.Text = "X"
        Me.C2_NAHigh_ClearButton.UseVisualStyleBackColor = True
        '
        'C2_CurHigh_AlarmStatusPictureBox
        '
        Me.C2_CurHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C2_CurHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 159)
        Me.C2_CurHigh_AlarmStatusPictureBox.Name = "C2_CurHigh_AlarmStatusPictureBox"
        Me.C2_CurHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C2_CurHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C2_CurHigh_AlarmStatusPictureBox.TabIndex = 399
        Me.C2_CurHigh_AlarmStatusPictureBox.TabStop = False
        '
        'C2_NAHigh_AlarmStatusPictureBox
        '
        Me.C2_NAHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C2_NAHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 183)
        Me.C2_NAHigh_AlarmStatusPictureBox.Name = "C2_NAHigh_AlarmStatusPictureBox"
        Me.C2_NAHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C2_NAHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C2_NAHigh_AlarmStatusPictureBox.TabIndex = 412
        Me.C2_NAHigh_AlarmStatusPictureBox.TabStop = False
        '
        'C2_CurHigh_ClearButton
        '
        Me.C2_CurHigh_ClearButton.Location = New System.Drawing.Point(328, 154)
        Me.C2_CurHigh_ClearButton.Name = "C2_CurHigh_ClearButton"
        Me.C2_CurHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C2_CurHigh_ClearButton.TabIndex = 400
        Me.C2_CurHigh_ClearButton.Text = "X"
        Me.C2_CurHigh_ClearButton.UseVisualStyleBackColor = True
        '
        'C2_NAHigh_DialOnAlarmCheckBox
        '
        Me.C2_NAHigh_DialOnAlarmCheckBox.AutoSize = True
        Me.C2_NAHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 183)
        Me.C2_NAHigh_DialOnAlarmCheckBox.Name = "C2_NAHigh_DialOnAlarmCheckBox"
        Me.C2_NAHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C2_NAHigh_DialOnAlarmCheckBox.TabIndex = 411
        Me.C2_NAHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'C2_Low_ThresholdNUD
        '
        Me.C2_Low_ThresholdNUD.Location = New System.Drawing.Point(65, 207)
        Me.C2_Low_ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C2_Low_ThresholdNUD.Name = "C2_Low_ThresholdNUD"
        Me.C2_Low_ThresholdNUD.Size = New System.Drawing.Size(58, 20)
        Me.C2_Low_ThresholdNUD.TabIndex = 401
        Me.C2_Low_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C2_NAHigh_AlarmEnableCheckBox
        '
        Me.C2_NAHigh_AlarmEnableCheckBox.AutoSize = True
        Me.C2_NAHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 183)
        Me.C2_NAHigh_AlarmEnableCheckBox.Name = "C2_NAHigh_AlarmEnableCheckBox"
        Me.C2_NAHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C2_NAHigh_AlarmEnableCheckBox.TabIndex = 410
        Me.C2_NAHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Label240
        '
        Me.Label240.AutoSize = True
        Me.Label240.Location = New System.Drawing.Point(451, 105)
        Me.Label240.Name = "Label240"
        Me.Label240.Size = New System.Drawing.Size(59, 13)
        Me.Label240.TabIndex = 402
        Me.Label240.Text = "Alarm Time"
        '
        'PictureBox39
        '
        Me.PictureBox39.Image = My.Resources.Resources.Alarm_Icons_Profile_Low2Normal
        Me.PictureBox39.Location = New System.Drawing.Point(194, 255)
        Me.PictureBox39.Name = "PictureBox39"
        Me.PictureBox39.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox39.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox39.TabIndex = 409
        Me.PictureBox39.TabStop = False
        '
        'C2_High_AlarmTimeLabel
        '
        Me.C2_High_AlarmTimeLabel.AutoSize = True
        Me.C2_High_AlarmTimeLabel.Location = New System.Drawing.Point(437, 135)
        Me.C2_High_AlarmTimeLabel.Name = "C2_High_AlarmTimeLabel"
        Me.C2_High_AlarmTimeLabel.Size = New System.Drawing.Size(83, 13)
        Me.C2_High_AlarmTimeLabel.TabIndex = 403
        Me.C2_High_AlarmTimeLabel.Text = "22/12/24 20:33"
        '
        'PictureBox40
        '
        Me.PictureBox40.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyLow
        Me.PictureBox40.Location = New System.Drawing.Point(194, 231)
        Me.PictureBox40.Name = "PictureBox40"
        Me.PictureBox40.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox40.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox40.TabIndex = 408
        Me.PictureBox40.TabStop = False
        '
        'PictureBox41
        '
        Me.PictureBox41.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2High
        Me.PictureBox41.Location = New System.Drawing.Point(194, 133)
        Me.PictureBox41.Name = "PictureBox41"
        Me.PictureBox41.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox41.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox41.TabIndex = 404
        Me.PictureBox41.TabStop = False
        '
        'PictureBox42
        '
        Me.PictureBox42.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2Low
        Me.PictureBox42.Location = New System.Drawing.Point(194, 207)
        Me.PictureBox42.Name = "PictureBox42"
        Me.PictureBox42.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox42.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox42.TabIndex = 407
        Me.PictureBox42.TabStop = False
        '
        'PictureBox43
        '
        Me.PictureBox43.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyHigh
        Me.PictureBox43.Location = New System.Drawing.Point(194, 157)
        Me.PictureBox43.Name = "PictureBox43"
        Me.PictureBox43.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox43.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox43.TabIndex = 405
        Me.PictureBox43.TabStop = False
        '
        'PictureBox44
        '
        Me.PictureBox44.Image = My.Resources.Resources.Alarm_Icons_Profile_High2Normal
        Me.PictureBox44.Location = New System.Drawing.Point(194, 181)
        Me.PictureBox44.Name = "PictureBox44"
        Me.PictureBox44.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox44.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox44.TabIndex = 406
        Me.PictureBox44.TabStop = False
        '
        'N4_Channels_C3Tab
        '
        Me.N4_Channels_C3Tab.BackColor = System.Drawing.Color.Transparent
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_StoredPointsLabel)
        Me.N4_Channels_C3Tab.Controls.Add(Me.Label278)
        Me.N4_Channels_C3Tab.Controls.Add(Me.Label279)
        Me.N4_Channels_C3Tab.Controls.Add(Me.Label280)
        Me.N4_Channels_C3Tab.Controls.Add(Me.Label281)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_RateComboBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_RangeTextBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_UnitComboBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_LiveLabel)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_Low_ThresholdUnitLabel)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_High_ThresholdUnitLabel)
        Me.N4_Channels_C3Tab.Controls.Add(Me.Label285)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_Low_AlarmTimeLabel)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_High_ThresholdNUD)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_NALow_ClearButton)
        Me.N4_Channels_C3Tab.Controls.Add(Me.Label287)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_NALow_AlarmStatusPictureBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.Label288)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_NALow_DialOnAlarmCheckBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.Label289)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_NALow_AlarmEnableCheckBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.Label290)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_CurLow_ClearButton)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_CurLow_AlarmStatusPictureBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_CurLow_DialOnAlarmCheckBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_High_AlarmEnableCheckBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_CurLow_AlarmEnableCheckBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_High_DialOnAlarmCheckBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_Low_ClearButton)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_High_AlarmStatusPictureBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_Low_AlarmStatusPictureBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_High_ClearButton)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_Low_DialOnAlarmCheckBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_CurHigh_AlarmEnableCheckBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_Low_AlarmEnableCheckBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_CurHigh_DialOnAlarmCheckBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_NAHigh_ClearButton)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_CurHigh_AlarmStatusPictureBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_NAHigh_AlarmStatusPictureBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_CurHigh_ClearButton)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_NAHigh_DialOnAlarmCheckBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_Low_ThresholdNUD)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_NAHigh_AlarmEnableCheckBox)
        Me.N4_Channels_C3Tab.Controls.Add(Me.Label291)
        Me.N4_Channels_C3Tab.Controls.Add(Me.PictureBox48)
        Me.N4_Channels_C3Tab.Controls.Add(Me.C3_High_AlarmTimeLabel)
        Me.N4_Channels_C3Tab.Controls.Add(Me.PictureBox49)
        Me.N4_Channels_C3Tab.Controls.Add(Me.PictureBox51)
        Me.N4_Channels_C3Tab.Controls.Add(Me.PictureBox54)
        Me.N4_Channels_C3Tab.Controls.Add(Me.PictureBox55)
        Me.N4_Channels_C3Tab.Controls.Add(Me.PictureBox56)
        Me.N4_Channels_C3Tab.Location = New System.Drawing.Point(4, 22)
        Me.N4_Channels_C3Tab.Name = "N4_Channels_C3Tab"
        Me.N4_Channels_C3Tab.Padding = New System.Windows.Forms.Padding(3)
        Me.N4_Channels_C3Tab.Size = New System.Drawing.Size(582, 292)
        Me.N4_Channels_C3Tab.TabIndex = 7
        Me.N4_Channels_C3Tab.Text = "Inlet Valve"
        '
        'C3_StoredPointsLabel
        '
        Me.C3_StoredPointsLabel.AutoSize = True
        Me.C3_StoredPointsLabel.Location = New System.Drawing.Point(328, 37)
        Me.C3_StoredPointsLabel.Name = "C3_StoredPointsLabel"
        Me.C3_StoredPointsLabel.Size = New System.Drawing.Size(12, 13)
        Me.C3_StoredPointsLabel.TabIndex = 446
        Me.C3_StoredPointsLabel.Text = "x"
        '
        'Label278
        '
        Me.Label278.Location = New System.Drawing.Point(245, 37)
        Me.Label278.Name = "Label278"
        Me.Label278.Size = New System.Drawing.Size(77, 13)
        Me.Label278.TabIndex = 445
        Me.Label278.Text = "Stored points:"
        Me.Label278.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label279
        '
        Me.Label279.Location = New System.Drawing.Point(245, 14)
        Me.Label279.Name = "Label279"
        Me.Label279.Size = New System.Drawing.Size(77, 13)
        Me.Label279.TabIndex = 444
        Me.Label279.Text = "Rate:"
        Me.Label279.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label280
        '
        Me.Label280.Location = New System.Drawing.Point(25, 63)
        Me.Label280.Name = "Label280"
        Me.Label280.Size = New System.Drawing.Size(77, 13)
        Me.Label280.TabIndex = 443
        Me.Label280.Text = "Live:"
        Me.Label280.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label281
        '
        Me.Label281.Location = New System.Drawing.Point(25, 14)
        Me.Label281.Name = "Label281"
        Me.Label281.Size = New System.Drawing.Size(77, 13)
        Me.Label281.TabIndex = 439
        Me.Label281.Text = "1 pulse ="
        Me.Label281.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'C3_RateComboBox
        '
        Me.C3_RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C3_RateComboBox.FormattingEnabled = True
        Me.C3_RateComboBox.Location = New System.Drawing.Point(328, 8)
        Me.C3_RateComboBox.Name = "C3_RateComboBox"
        Me.C3_RateComboBox.Size = New System.Drawing.Size(62, 21)
        Me.C3_RateComboBox.TabIndex = 440
        '
        'C3_RangeTextBox
        '
        Me.C3_RangeTextBox.Location = New System.Drawing.Point(108, 8)
        Me.C3_RangeTextBox.Name = "C3_RangeTextBox"
        Me.C3_RangeTextBox.Size = New System.Drawing.Size(52, 20)
        Me.C3_RangeTextBox.TabIndex = 441
        '
        'C3_UnitComboBox
        '
        Me.C3_UnitComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C3_UnitComboBox.FormattingEnabled = True
        Me.C3_UnitComboBox.Location = New System.Drawing.Point(166, 8)
        Me.C3_UnitComboBox.Name = "C3_UnitComboBox"
        Me.C3_UnitComboBox.Size = New System.Drawing.Size(62, 21)
        Me.C3_UnitComboBox.TabIndex = 442
        '
        'C3_LiveLabel
        '
        Me.C3_LiveLabel.AutoSize = True
        Me.C3_LiveLabel.Location = New System.Drawing.Point(108, 63)
        Me.C3_LiveLabel.Name = "C3_LiveLabel"
        Me.C3_LiveLabel.Size = New System.Drawing.Size(12, 13)
        Me.C3_LiveLabel.TabIndex = 438
        Me.C3_LiveLabel.Text = "x"
        '
        'C3_Low_ThresholdUnitLabel
        '
        Me.C3_Low_ThresholdUnitLabel.AutoSize = True
        Me.C3_Low_ThresholdUnitLabel.Location = New System.Drawing.Point(130, 209)
        Me.C3_Low_ThresholdUnitLabel.Name = "C3_Low_ThresholdUnitLabel"
        Me.C3_Low_ThresholdUnitLabel.Size = New System.Drawing.Size(12, 13)
        Me.C3_Low_ThresholdUnitLabel.TabIndex = 437
        Me.C3_Low_ThresholdUnitLabel.Text = "x"
        '
        'C3_High_ThresholdUnitLabel
        '
        Me.C3_High_ThresholdUnitLabel.AutoSize = True
        Me.C3_High_ThresholdUnitLabel.Location = New System.Drawing.Point(129, 135)
        Me.C3_High_ThresholdUnitLabel.Name = "C3_High_ThresholdUnitLabel"
        Me.C3_High_ThresholdUnitLabel.Size = New System.Drawing.Size(12, 13)
        Me.C3_High_ThresholdUnitLabel.TabIndex = 436
        Me.C3_High_ThresholdUnitLabel.Text = "x"
        '
        'Label285
        '
        Me.Label285.AutoSize = True
        Me.Label285.Location = New System.Drawing.Point(214, 105)
        Me.Label285.Name = "Label285"
        Me.Label285.Size = New System.Drawing.Size(37, 13)
        Me.Label285.TabIndex = 397
        Me.Label285.Text = "Enable"
        Me.Label285.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C3_Low_AlarmTimeLabel
        '
        Me.C3_Low_AlarmTimeLabel.AutoSize = True
        Me.C3_Low_AlarmTimeLabel.Location = New System.Drawing.Point(437, 209)
        Me.C3_Low_AlarmTimeLabel.Name = "C3_Low_AlarmTimeLabel"
        Me.C3_Low_AlarmTimeLabel.Size = New System.Drawing.Size(12, 13)
        Me.C3_Low_AlarmTimeLabel.TabIndex = 435
        Me.C3_Low_AlarmTimeLabel.Text = "x"
        '
        'C3_High_ThresholdNUD
        '
        Me.C3_High_ThresholdNUD.Location = New System.Drawing.Point(65, 133)
        Me.C3_High_ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C3_High_ThresholdNUD.Name = "C3_High_ThresholdNUD"
        Me.C3_High_ThresholdNUD.Size = New System.Drawing.Size(58, 20)
        Me.C3_High_ThresholdNUD.TabIndex = 396
        Me.C3_High_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C3_NALow_ClearButton
        '
        Me.C3_NALow_ClearButton.Location = New System.Drawing.Point(328, 252)
        Me.C3_NALow_ClearButton.Name = "C3_NALow_ClearButton"
        Me.C3_NALow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C3_NALow_ClearButton.TabIndex = 434
        Me.C3_NALow_ClearButton.Text = "X"
        Me.C3_NALow_ClearButton.UseVisualStyleBackColor = True
        '
        'Label287
        '
        Me.Label287.AutoSize = True
        Me.Label287.Location = New System.Drawing.Point(94, 105)
        Me.Label287.Name = "Label287"
        Me.Label287.Size = New System.Drawing.Size(54, 13)
        Me.Label287.TabIndex = 398
        Me.Label287.Text = "Threshold"
        '
        'C3_NALow_AlarmStatusPictureBox
        '
        Me.C3_NALow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C3_NALow_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 257)
        Me.C3_NALow_AlarmStatusPictureBox.Name = "C3_NALow_AlarmStatusPictureBox"
        Me.C3_NALow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C3_NALow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C3_NALow_AlarmStatusPictureBox.TabIndex = 433
        Me.C3_NALow_AlarmStatusPictureBox.TabStop = False
        '
        'Label288
        '
        Me.Label288.AutoSize = True
        Me.Label288.Location = New System.Drawing.Point(272, 98)
        Me.Label288.Name = "Label288"
        Me.Label288.Size = New System.Drawing.Size(37, 26)
        Me.Label288.TabIndex = 399
        Me.Label288.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.Label288.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C3_NALow_DialOnAlarmCheckBox
        '
        Me.C3_NALow_DialOnAlarmCheckBox.AutoSize = True
        Me.C3_NALow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 257)
        Me.C3_NALow_DialOnAlarmCheckBox.Name = "C3_NALow_DialOnAlarmCheckBox"
        Me.C3_NALow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C3_NALow_DialOnAlarmCheckBox.TabIndex = 432
        Me.C3_NALow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'Label289
        '
        Me.Label289.AutoSize = True
        Me.Label289.Location = New System.Drawing.Point(381, 98)
        Me.Label289.Name = "Label289"
        Me.Label289.Size = New System.Drawing.Size(37, 26)
        Me.Label289.TabIndex = 401
        Me.Label289.Text = "Dial on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "alarm"
        Me.Label289.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C3_NALow_AlarmEnableCheckBox
        '
        Me.C3_NALow_AlarmEnableCheckBox.AutoSize = True
        Me.C3_NALow_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 257)
        Me.C3_NALow_AlarmEnableCheckBox.Name = "C3_NALow_AlarmEnableCheckBox"
        Me.C3_NALow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C3_NALow_AlarmEnableCheckBox.TabIndex = 431
        Me.C3_NALow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Label290
        '
        Me.Label290.AutoSize = True
        Me.Label290.Location = New System.Drawing.Point(328, 105)
        Me.Label290.Name = "Label290"
        Me.Label290.Size = New System.Drawing.Size(31, 13)
        Me.Label290.TabIndex = 400
        Me.Label290.Text = "Clear"
        '
        'C3_CurLow_ClearButton
        '
        Me.C3_CurLow_ClearButton.Location = New System.Drawing.Point(328, 228)
        Me.C3_CurLow_ClearButton.Name = "C3_CurLow_ClearButton"
        Me.C3_CurLow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C3_CurLow_ClearButton.TabIndex = 430
        Me.C3_CurLow_ClearButton.Text = "X"
        Me.C3_CurLow_ClearButton.UseVisualStyleBackColor = True
        '
        'C3_CurLow_AlarmStatusPictureBox
        '
        Me.C3_CurLow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C3_CurLow_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 233)
        Me.C3_CurLow_AlarmStatusPictureBox.Name = "C3_CurLow_AlarmStatusPictureBox"
        Me.C3_CurLow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C3_CurLow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C3_CurLow_AlarmStatusPictureBox.TabIndex = 429
        Me.C3_CurLow_AlarmStatusPictureBox.TabStop = False
        '
        'C3_CurLow_DialOnAlarmCheckBox
        '
        Me.C3_CurLow_DialOnAlarmCheckBox.AutoSize = True
        Me.C3_CurLow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 233)
        Me.C3_CurLow_DialOnAlarmCheckBox.Name = "C3_CurLow_DialOnAlarmCheckBox"
        Me.C3_CurLow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C3_CurLow_DialOnAlarmCheckBox.TabIndex = 428
        Me.C3_CurLow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'C3_High_AlarmEnableCheckBox
        '
        Me.C3_High_AlarmEnableCheckBox.AutoSize = True
        Me.C3_High_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 135)
        Me.C3_High_AlarmEnableCheckBox.Name = "C3_High_AlarmEnableCheckBox"
        Me.C3_High_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C3_High_AlarmEnableCheckBox.TabIndex = 402
        Me.C3_High_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'C3_CurLow_AlarmEnableCheckBox
        '
        Me.C3_CurLow_AlarmEnableCheckBox.AutoSize = True
        Me.C3_CurLow_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 233)
        Me.C3_CurLow_AlarmEnableCheckBox.Name = "C3_CurLow_AlarmEnableCheckBox"
        Me.C3_CurLow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C3_CurLow_AlarmEnableCheckBox.TabIndex = 427
        Me.C3_CurLow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'C3_High_DialOnAlarmCheckBox
        '
        Me.C3_High_DialOnAlarmCheckBox.AutoSize = True
        Me.C3_High_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 135)
        Me.C3_High_DialOnAlarmCheckBox.Name = "C3_High_DialOnAlarmCheckBox"
        Me.C3_High_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C3_High_DialOnAlarmCheckBox.TabIndex = 403
        Me.C3_High_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'C3_Low_ClearButton
        '
        Me.C3_Low_ClearButton.Location = New System.Drawing.Point(328, 204)
        Me.C3_Low_ClearButton.Name = "C3_Low_ClearButton"
        Me.C3_Low_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C3_Low_ClearButton.TabIndex = 426
        Me.C3_Low_ClearButton.Text = "X"
        Me.C3_Low_ClearButton.UseVisualStyleBackColor = True
        '
        'C3_High_AlarmStatusPictureBox
        '
        Me.C3_High_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C3_High_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 135)
        Me.C3_High_AlarmStatusPictureBox.Name = "C3_High_AlarmStatusPictureBox"
        Me.C3_High_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C3_High_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C3_High_AlarmStatusPictureBox.TabIndex = 404
        Me.C3_High_AlarmStatusPictureBox.TabStop = False
        '
        'C3_Low_AlarmStatusPictureBox
        '
        Me.C3_Low_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C3_Low_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 209)
        Me.C3_Low_AlarmStatusPictureBox.Name = "C3_Low_AlarmStatusPictureBox"
        Me.C3_Low_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C3_Low_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C3_Low_AlarmStatusPictureBox.TabIndex = 425
        Me.C3_Low_AlarmStatusPictureBox.TabStop = False
        '
        'C3_High_ClearButton
        '
        Me.C3_High_ClearButton.Location = New System.Drawing.Point(328, 130)
        Me.C3_High_ClearButton.Name = "C3_High_ClearButton"
        Me.C3_High_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C3_High_ClearButton.TabIndex = 405
        Me.C3_High_ClearButton.Text = "X"
        Me.C3_High_ClearButton.UseVisualStyleBackColor = True
        '
        'C3_Low_DialOnAlarmCheckBox
        '
        Me.C3_Low_DialOnAlarmCheckBox.AutoSize = True
        Me.C3_Low_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 209)
        Me.C3_Low_DialOnAlarmCheckBox.Name = "C3_Low_DialOnAlarmCheckBox"
        Me.C3_Low_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C3_Low_DialOnAlarmCheckBox.TabIndex = 424
        Me.C3_Low_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'C3_CurHigh_AlarmEnableCheckBox
        '
        Me.C3_CurHigh_AlarmEnableCheckBox.AutoSize = True
        Me.C3_CurHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 159)
        Me.C3_CurHigh_AlarmEnableCheckBox.Name = "C3_CurHigh_AlarmEnableCheckBox"
        Me.C3_CurHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C3_CurHigh_AlarmEnableCheckBox.TabIndex = 406
        Me.C3_CurHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'C3_Low_AlarmEnableCheckBox
        '
        Me.C3_Low_AlarmEnableCheckBox.AutoSize = True
        Me.C3_Low_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 209)
        Me.C3_Low_AlarmEnableCheckBox.Name = "C3_Low_AlarmEnableCheckBox"
        Me.C3_Low_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C3_Low_AlarmEnableCheckBox.TabIndex = 423
        Me.C3_Low_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'C3_CurHigh_DialOnAlarmCheckBox
        '
        Me.C3_CurHigh_DialOnAlarmCheckBox.AutoSize = True
        Me.C3_CurHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 159)
        Me.C3_CurHigh_DialOnAlarmCheckBox.Name = "C3_CurHigh_DialOnAlarmCheckBox"
        Me.C3_CurHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C3_CurHigh_DialOnAlarmCheckBox.TabIndex = 407
        Me.C3_CurHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'C3_NAHigh_ClearButton
        '
        Me.C3_NAHigh_ClearButton.Location = New System.Drawing.Point(328, 178)
        Me.C3_NAHigh_ClearButton.Name = "C3_NAHigh_ClearButton"
        Me.C3_NAHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C3_NAHigh_ClearButton.TabIndex = 422
        Me.C3_NAHigh_ClearButton.Text = "X"
        Me.C3_NAHigh_ClearButton.UseVisualStyleBackColor = True
        '
        'C3_CurHigh_AlarmStatusPictureBox
        '
        Me.C3_CurHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C3_CurHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 159)
        Me.C3_CurHigh_AlarmStatusPictureBox.Name = "C3_CurHigh_AlarmStatusPictureBox"
        Me.C3_CurHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C3_CurHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C3_CurHigh_AlarmStatusPictureBox.TabIndex = 408
        Me.C3_CurHigh_AlarmStatusPictureBox.TabStop = False
        '
        'C3_NAHigh_AlarmStatusPictureBox
        '
        Me.C3_NAHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C3_NAHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 183)
        Me.C3_NAHigh_AlarmStatusPictureBox.Name = "C3_NAHigh_AlarmStatusPictureBox"
        Me.C3_NAHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C3_NAHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C3_NAHigh_AlarmStatusPictureBox.TabIndex = 421
        Me.C3_NAHigh_AlarmStatusPictureBox.TabStop = False
        '
        'C3_CurHigh_ClearButton
        '
        Me.C3_CurHigh_ClearButton.Location = New System.Drawing.Point(328, 154)
        Me.C3_CurHigh_ClearButton.Name = "C3_CurHigh_ClearButton"
        Me.C3_CurHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C3_CurHigh_ClearButton.TabIndex = 409
        Me.C3_CurHigh_ClearButton.Text = "X"
        Me.C3_CurHigh_ClearButton.UseVisualStyleBackColor = True
        '
        'C3_NAHigh_DialOnAlarmCheckBox
        '
        Me.C3_NAHigh_DialOnAlarmCheckBox.AutoSize = True
        Me.C3_NAHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 183)
        Me.C3_NAHigh_DialOnAlarmCheckBox.Name = "C3_NAHigh_DialOnAlarmCheckBox"
        Me.C3_NAHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C3_NAHigh_DialOnAlarmCheckBox.TabIndex = 420
        Me.C3_NAHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'C3_Low_ThresholdNUD
        '
        Me.C3_Low_ThresholdNUD.Location = New System.Drawing.Point(65, 207)
        Me.C3_Low_ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C3_Low_ThresholdNUD.Name = "C3_Low_ThresholdNUD"
        Me.C3_Low_ThresholdNUD.Size = New System.Drawing.Size(58, 20)
        Me.C3_Low_ThresholdNUD.TabIndex = 410
        Me.C3_Low_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C3_NAHigh_AlarmEnableCheckBox
        '
        Me.C3_NAHigh_AlarmEnableCheckBox.AutoSize = True
        Me.C3_NAHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 183)
        Me.C3_NAHigh_AlarmEnableCheckBox.Name = "C3_NAHigh_AlarmEnableCheckBox"
        Me.C3_NAHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C3_NAHigh_AlarmEnableCheckBox.TabIndex = 419
        Me.C3_NAHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Label291
        '
        Me.Label291.AutoSize = True
        Me.Label291.Location = New System.Drawing.Point(451, 105)
        Me.Label291.Name = "Label291"
        Me.Label291.Size = New System.Drawing.Size(59, 13)
        Me.Label291.TabIndex = 411
        Me.Label291.Text = "Alarm Time"
        '
        'PictureBox48
        '
        Me.PictureBox48.Image = My.Resources.Resources.Alarm_Icons_Profile_Low2Normal
        Me.PictureBox48.Location = New System.Drawing.Point(194, 255)
        Me.PictureBox48.Name = "PictureBox48"
        Me.PictureBox48.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox48.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox48.TabIndex = 418
        Me.PictureBox48.TabStop = False
        '
        'C3_High_AlarmTimeLabel
        '
        Me.C3_High_AlarmTimeLabel.AutoSize = True
        Me.C3_High_AlarmTimeLabel.Location = New System.Drawing.Point(437, 135)
        Me.C3_High_AlarmTimeLabel.Name = "C3_High_AlarmTimeLabel"
        Me.C3_High_AlarmTimeLabel.Size = New System.Drawing.Size(83, 13)
        Me.C3_High_AlarmTimeLabel.TabIndex = 412
        Me.C3_High_AlarmTimeLabel.Text = "22/12/24 20:33"
        '
        'PictureBox49
        '
        Me.PictureBox49.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyLow
        Me.PictureBox49.Location = New System.Drawing.Point(194, 231)
        Me.PictureBox49.Name = "PictureBox49"
        Me.PictureBox49.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox49.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox49.TabIndex = 417
        Me.PictureBox49.TabStop = False
        '
        'PictureBox51
        '
        Me.PictureBox51.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2High
        Me.PictureBox51.Location = New System.Drawing.Point(194, 133)
        Me.PictureBox51.Name = "PictureBox51"
        Me.PictureBox51.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox51.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox51.TabIndex = 413
        Me.PictureBox51.TabStop = False
        '
        'PictureBox54
        '
        Me.PictureBox54.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2Low
        Me.PictureBox54.Location = New System.Drawing.Point(194, 207)
        Me.PictureBox54.Name = "PictureBox54"
        Me.PictureBox54.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox54.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox54.TabIndex = 416
        Me.PictureBox54.TabStop = False
        '
        'PictureBox55
        '
        Me.PictureBox55.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyHigh
        Me.PictureBox55.Location = New System.Drawing.Point(194, 157)
        Me.PictureBox55.Name = "PictureBox55"
        Me.PictureBox55.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox55.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox55.TabIndex = 414
        Me.PictureBox55.TabStop = False
        '
        'PictureBox56
        '
        Me.PictureBox56.Image = My.Resources.Resources.Alarm_Icons_Profile_High2Normal
        Me.PictureBox56.Location = New System.Drawing.Point(194, 181)
        Me.PictureBox56.Name = "PictureBox56"
        Me.PictureBox56.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox56.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox56.TabIndex = 415
        Me.PictureBox56.TabStop = False
        '
        'N4_Channels_C4Tab
        '
        Me.N4_Channels_C4Tab.BackColor = System.Drawing.Color.Transparent
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_StoredPointsLabel)
        Me.N4_Channels_C4Tab.Controls.Add(Me.Label294)
        Me.N4_Channels_C4Tab.Controls.Add(Me.Label295)
        Me.N4_Channels_C4Tab.Controls.Add(Me.Label296)
        Me.N4_Channels_C4Tab.Controls.Add(Me.Label297)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_RateComboBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_RangeTextBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_UnitComboBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_LiveLabel)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_Low_ThresholdUnitLabel)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_High_ThresholdUnitLabel)
        Me.N4_Channels_C4Tab.Controls.Add(Me.Label301)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_Low_AlarmTimeLabel)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_High_ThresholdNUD)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_NALow_ClearButton)
        Me.N4_Channels_C4Tab.Controls.Add(Me.Label303)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_NALow_AlarmStatusPictureBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.Label304)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_NALow_DialOnAlarmCheckBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.Label305)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_NALow_AlarmEnableCheckBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.Label306)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_CurLow_ClearButton)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_CurLow_AlarmStatusPictureBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_CurLow_DialOnAlarmCheckBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_High_AlarmEnableCheckBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_CurLow_AlarmEnableCheckBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_High_DialOnAlarmCheckBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_Low_ClearButton)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_High_AlarmStatusPictureBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_Low_AlarmStatusPictureBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_High_ClearButton)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_Low_DialOnAlarmCheckBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_CurHigh_AlarmEnableCheckBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_Low_AlarmEnableCheckBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_CurHigh_DialOnAlarmCheckBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_NAHigh_ClearButton)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_CurHigh_AlarmStatusPictureBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_NAHigh_AlarmStatusPictureBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_CurHigh_ClearButton)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_NAHigh_DialOnAlarmCheckBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_Low_ThresholdNUD)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_NAHigh_AlarmEnableCheckBox)
        Me.N4_Channels_C4Tab.Controls.Add(Me.Label307)
        Me.N4_Channels_C4Tab.Controls.Add(Me.PictureBox63)
        Me.N4_Channels_C4Tab.Controls.Add(Me.C4_High_AlarmTimeLabel)
        Me.N4_Channels_C4Tab.Controls.Add(Me.PictureBox64)
        Me.N4_Channels_C4Tab.Controls.Add(Me.PictureBox65)
        Me.N4_Channels_C4Tab.Controls.Add(Me.PictureBox66)
        Me.N4_Channels_C4Tab.Controls.Add(Me.PictureBox67)
        Me.N4_Channels_C4Tab.Controls.Add(Me.PictureBox68)
        Me.N4_Channels_C4Tab.Location = New System.Drawing.Point(4, 22)
        Me.N4_Channels_C4Tab.Name = "N4_Channels_C4Tab"
        Me.N4_Channels_C4Tab.Padding = New System.Windows.Forms.Padding(3)
        Me.N4_Channels_C4Tab.Size = New System.Drawing.Size(582, 292)
        Me.N4_Channels_C4Tab.TabIndex = 8
        Me.N4_Channels_C4Tab.Text = "Exhaust Valve"
        '
        'C4_StoredPointsLabel
        '
        Me.C4_StoredPointsLabel.AutoSize = True
        Me.C4_StoredPointsLabel.Location = New System.Drawing.Point(328, 37)
        Me.C4_StoredPointsLabel.Name = "C4_StoredPointsLabel"
        Me.C4_StoredPointsLabel.Size = New System.Drawing.Size(12, 13)
        Me.C4_StoredPointsLabel.TabIndex = 446
        Me.C4_StoredPointsLabel.Text = "x"
        '
        'Label294
        '
        Me.Label294.Location = New System.Drawing.Point(245, 37)
        Me.Label294.Name = "Label294"
        Me.Label294.Size = New System.Drawing.Size(77, 13)
        Me.Label294.TabIndex = 445
        Me.Label294.Text = "Stored points:"
        Me.Label294.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label295
        '
        Me.Label295.Location = New System.Drawing.Point(245, 14)
        Me.Label295.Name = "Label295"
        Me.Label295.Size = New System.Drawing.Size(77, 13)
        Me.Label295.TabIndex = 444
        Me.Label295.Text = "Rate:"
        Me.Label295.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label296
        '
        Me.Label296.Location = New System.Drawing.Point(25, 63)
        Me.Label296.Name = "Label296"
        Me.Label296.Size = New System.Drawing.Size(77, 13)
        Me.Label296.TabIndex = 443
        Me.Label296.Text = "Live:"
        Me.Label296.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label297
        '
        Me.Label297.Location = New System.Drawing.Point(25, 14)
        Me.Label297.Name = "Label297"
        Me.Label297.Size = New System.Drawing.Size(77, 13)
        Me.Label297.TabIndex = 439
        Me.Label297.Text = "1 pulse ="
        Me.Label297.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'C4_RateComboBox
        '
        Me.C4_RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C4_RateComboBox.FormattingEnabled = True
        Me.C4_RateComboBox.Location = New System.Drawing.Point(328, 8)
        Me.C4_RateComboBox.Name = "C4_RateComboBox"
        Me.C4_RateComboBox.Size = New System.Drawing.Size(62, 21)
        Me.C4_RateComboBox.TabIndex = 440
        '
        'C4_RangeTextBox
        '
        Me.C4_RangeTextBox.Location = New System.Drawing.Point(108, 8)
        Me.C4_RangeTextBox.Name = "C4_RangeTextBox"
        Me.C4_RangeTextBox.Size = New System.Drawing.Size(52, 20)
        Me.C4_RangeTextBox.TabIndex = 441
        '
        'C4_UnitComboBox
        '
        Me.C4_UnitComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C4_UnitComboBox.FormattingEnabled = True
        Me.C4_UnitComboBox.Location = New System.Drawing.Point(166, 8)
        Me.C4_UnitComboBox.Name = "C4_UnitComboBox"
        Me.C4_UnitComboBox.Size = New System.Drawing.Size(62, 21)
        Me.C4_UnitComboBox.TabIndex = 442
        '
        'C4_LiveLabel
        '
        Me.C4_LiveLabel.AutoSize = True
        Me.C4_LiveLabel.Location = New System.Drawing.Point(108, 63)
        Me.C4_LiveLabel.Name = "C4_LiveLabel"
        Me.C4_LiveLabel.Size = New System.Drawing.Size(12, 13)
        Me.C4_LiveLabel.TabIndex = 438
        Me.C4_LiveLabel.Text = "x"
        '
        'C4_Low_ThresholdUnitLabel
        '
        Me.C4_Low_ThresholdUnitLabel.AutoSize = True
        Me.C4_Low_ThresholdUnitLabel.Location = New System.Drawing.Point(130, 209)
        Me.C4_Low_ThresholdUnitLabel.Name = "C4_Low_ThresholdUnitLabel"
        Me.C4_Low_ThresholdUnitLabel.Size = New System.Drawing.Size(12, 13)
        Me.C4_Low_ThresholdUnitLabel.TabIndex = 437
        Me.C4_Low_ThresholdUnitLabel.Text = "x"
        '
        'C4_High_ThresholdUnitLabel
        '
        Me.C4_High_ThresholdUnitLabel.AutoSize = True
        Me.C4_High_ThresholdUnitLabel.Location = New System.Drawing.Point(129, 135)
        Me.C4_High_ThresholdUnitLabel.Name = "C4_High_ThresholdUnitLabel"
        Me.C4_High_ThresholdUnitLabel.Size = New System.Drawing.Size(12, 13)
        Me.C4_High_ThresholdUnitLabel.TabIndex = 436
        Me.C4_High_ThresholdUnitLabel.Text = "x"
        '
        'Label301
        '
        Me.Label301.AutoSize = True
        Me.Label301.Location = New System.Drawing.Point(214, 105)
        Me.Label301.Name = "Label301"
        Me.Label301.Size = New System.Drawing.Size(37, 13)
        Me.Label301.TabIndex = 397
        Me.Label301.Text = "Enable"
        Me.Label301.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C4_Low_AlarmTimeLabel
        '
        Me.C4_Low_AlarmTimeLabel.AutoSize = True
        Me.C4_Low_AlarmTimeLabel.Location = New System.Drawing.Point(437, 209)
        Me.C4_Low_AlarmTimeLabel.Name = "C4_Low_AlarmTimeLabel"
        Me.C4_Low_AlarmTimeLabel.Size = New System.Drawing.Size(12, 13)
        Me.C4_Low_AlarmTimeLabel.TabIndex = 435
        Me.C4_Low_AlarmTimeLabel.Text = "x"
        '
        'C4_High_ThresholdNUD
        '
        Me.C4_High_ThresholdNUD.Location = New System.Drawing.Point(65, 133)
        Me.C4_High_ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
    End Sub
End Class
