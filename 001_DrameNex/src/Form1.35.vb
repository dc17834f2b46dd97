Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter


    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart10()
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(40, 13)
        Me.Label206.TabIndex = 176
        Me.Label206.Text = "Enable"
        Me.Label206.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'A1_Low_AlarmTimeLabel
        '
        Me.A1_Low_AlarmTimeLabel.AutoSize = True
        Me.A1_Low_AlarmTimeLabel.Location = New System.Drawing.Point(437, 209)
        Me.A1_Low_AlarmTimeLabel.Name = "A1_Low_AlarmTimeLabel"
        Me.A1_Low_AlarmTimeLabel.Size = New System.Drawing.Size(12, 13)
        Me.A1_Low_AlarmTimeLabel.TabIndex = 216
        Me.A1_Low_AlarmTimeLabel.Text = "x"
        '
        'A1_High_ThresholdNUD
        '
        Me.A1_High_ThresholdNUD.Location = New System.Drawing.Point(65, 133)
        Me.A1_High_ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.A1_High_ThresholdNUD.Name = "A1_High_ThresholdNUD"
        Me.A1_High_ThresholdNUD.Size = New System.Drawing.Size(58, 20)
        Me.A1_High_ThresholdNUD.TabIndex = 175
        Me.A1_High_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'A1_NALow_ClearButton
        '
        Me.A1_NALow_ClearButton.Location = New System.Drawing.Point(328, 252)
        Me.A1_NALow_ClearButton.Name = "A1_NALow_ClearButton"
        Me.A1_NALow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A1_NALow_ClearButton.TabIndex = 215
        Me.A1_NALow_ClearButton.Text = "X"
        Me.A1_NALow_ClearButton.UseVisualStyleBackColor = True
        '
        'Label207
        '
        Me.Label207.AutoSize = True
        Me.Label207.Location = New System.Drawing.Point(94, 105)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(54, 13)
        Me.Label207.TabIndex = 177
        Me.Label207.Text = LV_THRESHOLD
        '
        'A1_NALow_AlarmStatusPictureBox
        '
        Me.A1_NALow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A1_NALow_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 257)
        Me.A1_NALow_AlarmStatusPictureBox.Name = "A1_NALow_AlarmStatusPictureBox"
        Me.A1_NALow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A1_NALow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A1_NALow_AlarmStatusPictureBox.TabIndex = 214
        Me.A1_NALow_AlarmStatusPictureBox.TabStop = False
        '
        'Label205
        '
        Me.Label205.AutoSize = True
        Me.Label205.Location = New System.Drawing.Point(272, 98)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(37, 26)
        Me.Label205.TabIndex = 178
        Me.Label205.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.Label205.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'A1_NALow_DialOnAlarmCheckBox
        '
        Me.A1_NALow_DialOnAlarmCheckBox.AutoSize = True
        Me.A1_NALow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 257)
        Me.A1_NALow_DialOnAlarmCheckBox.Name = "A1_NALow_DialOnAlarmCheckBox"
        Me.A1_NALow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A1_NALow_DialOnAlarmCheckBox.TabIndex = 213
        Me.A1_NALow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'Label204
        '
        Me.Label204.AutoSize = True
        Me.Label204.Location = New System.Drawing.Point(381, 98)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(40, 26)
        Me.Label204.TabIndex = 180
        Me.Label204.Text = "Dial on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "alarm"
        Me.Label204.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'A1_NALow_AlarmEnableCheckBox
        '
        Me.A1_NALow_AlarmEnableCheckBox.AutoSize = True
        Me.A1_NALow_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 257)
        Me.A1_NALow_AlarmEnableCheckBox.Name = "A1_NALow_AlarmEnableCheckBox"
        Me.A1_NALow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A1_NALow_AlarmEnableCheckBox.TabIndex = 212
        Me.A1_NALow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Label203
        '
        Me.Label203.AutoSize = True
        Me.Label203.Location = New System.Drawing.Point(328, 105)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(31, 13)
        Me.Label203.TabIndex = 179
        Me.Label203.Text = "Clear"
        '
        'A1_CurLow_ClearButton
        '
        Me.A1_CurLow_ClearButton.Location = New System.Drawing.Point(328, 228)
        Me.A1_CurLow_ClearButton.Name = "A1_CurLow_ClearButton"
        Me.A1_CurLow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A1_CurLow_ClearButton.TabIndex = 211
        Me.A1_CurLow_ClearButton.Text = "X"
        Me.A1_CurLow_ClearButton.UseVisualStyleBackColor = True
        '
        'A1_CurLow_AlarmStatusPictureBox
        '
        Me.A1_CurLow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A1_CurLow_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 233)
        Me.A1_CurLow_AlarmStatusPictureBox.Name = "A1_CurLow_AlarmStatusPictureBox"
        Me.A1_CurLow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A1_CurLow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A1_CurLow_AlarmStatusPictureBox.TabIndex = 210
        Me.A1_CurLow_AlarmStatusPictureBox.TabStop = False
        '
        'A1_LiveLabel
        '
        Me.A1_LiveLabel.AutoSize = True
        Me.A1_LiveLabel.Location = New System.Drawing.Point(108, 63)
        Me.A1_LiveLabel.Name = "A1_LiveLabel"
        Me.A1_LiveLabel.Size = New System.Drawing.Size(67, 13)
        Me.A1_LiveLabel.TabIndex = 182
        Me.A1_LiveLabel.Text = "100 mbars-G"
        '
        'A1_CurLow_DialOnAlarmCheckBox
        '
        Me.A1_CurLow_DialOnAlarmCheckBox.AutoSize = True
        Me.A1_CurLow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 233)
        Me.A1_CurLow_DialOnAlarmCheckBox.Name = "A1_CurLow_DialOnAlarmCheckBox"
        Me.A1_CurLow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A1_CurLow_DialOnAlarmCheckBox.TabIndex = 209
        Me.A1_CurLow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'A1_High_AlarmEnableCheckBox
        '
        Me.A1_High_AlarmEnableCheckBox.AutoSize = True
        Me.A1_High_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 135)
        Me.A1_High_AlarmEnableCheckBox.Name = "A1_High_AlarmEnableCheckBox"
        Me.A1_High_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A1_High_AlarmEnableCheckBox.TabIndex = 183
        Me.A1_High_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'A1_CurLow_AlarmEnableCheckBox
        '
        Me.A1_CurLow_AlarmEnableCheckBox.AutoSize = True
        Me.A1_CurLow_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 233)
        Me.A1_CurLow_AlarmEnableCheckBox.Name = "A1_CurLow_AlarmEnableCheckBox"
        Me.A1_CurLow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A1_CurLow_AlarmEnableCheckBox.TabIndex = 208
        Me.A1_CurLow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'A1_High_DialOnAlarmCheckBox
        '
        Me.A1_High_DialOnAlarmCheckBox.AutoSize = True
        Me.A1_High_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 135)
        Me.A1_High_DialOnAlarmCheckBox.Name = "A1_High_DialOnAlarmCheckBox"
        Me.A1_High_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A1_High_DialOnAlarmCheckBox.TabIndex = 184
        Me.A1_High_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'A1_Low_ClearButton
        '
        Me.A1_Low_ClearButton.Location = New System.Drawing.Point(328, 204)
        Me.A1_Low_ClearButton.Name = "A1_Low_ClearButton"
        Me.A1_Low_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A1_Low_ClearButton.TabIndex = 207
        Me.A1_Low_ClearButton.Text = "X"
        Me.A1_Low_ClearButton.UseVisualStyleBackColor = True
        '
        'A1_High_AlarmStatusPictureBox
        '
        Me.A1_High_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A1_High_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 135)
        Me.A1_High_AlarmStatusPictureBox.Name = "A1_High_AlarmStatusPictureBox"
        Me.A1_High_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A1_High_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A1_High_AlarmStatusPictureBox.TabIndex = 185
        Me.A1_High_AlarmStatusPictureBox.TabStop = False
        '
        'A1_Low_AlarmStatusPictureBox
        '
        Me.A1_Low_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A1_Low_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 209)
        Me.A1_Low_AlarmStatusPictureBox.Name = "A1_Low_AlarmStatusPictureBox"
        Me.A1_Low_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A1_Low_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A1_Low_AlarmStatusPictureBox.TabIndex = 206
        Me.A1_Low_AlarmStatusPictureBox.TabStop = False
        '
        'A1_High_ClearButton
        '
        Me.A1_High_ClearButton.Location = New System.Drawing.Point(328, 130)
        Me.A1_High_ClearButton.Name = "A1_High_ClearButton"
        Me.A1_High_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A1_High_ClearButton.TabIndex = 186
        Me.A1_High_ClearButton.Text = "X"
        Me.A1_High_ClearButton.UseVisualStyleBackColor = True
        '
        'A1_Low_DialOnAlarmCheckBox
        '
        Me.A1_Low_DialOnAlarmCheckBox.AutoSize = True
        Me.A1_Low_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 209)
        Me.A1_Low_DialOnAlarmCheckBox.Name = "A1_Low_DialOnAlarmCheckBox"
        Me.A1_Low_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A1_Low_DialOnAlarmCheckBox.TabIndex = 205
        Me.A1_Low_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'A1_CurHigh_AlarmEnableCheckBox
        '
        Me.A1_CurHigh_AlarmEnableCheckBox.AutoSize = True
        Me.A1_CurHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 159)
        Me.A1_CurHigh_AlarmEnableCheckBox.Name = "A1_CurHigh_AlarmEnableCheckBox"
        Me.A1_CurHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A1_CurHigh_AlarmEnableCheckBox.TabIndex = 187
        Me.A1_CurHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'A1_Low_AlarmEnableCheckBox
        '
        Me.A1_Low_AlarmEnableCheckBox.AutoSize = True
        Me.A1_Low_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 209)
        Me.A1_Low_AlarmEnableCheckBox.Name = "A1_Low_AlarmEnableCheckBox"
        Me.A1_Low_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A1_Low_AlarmEnableCheckBox.TabIndex = 204
        Me.A1_Low_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'A1_CurHigh_DialOnAlarmCheckBox
        '
        Me.A1_CurHigh_DialOnAlarmCheckBox.AutoSize = True
        Me.A1_CurHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 159)
        Me.A1_CurHigh_DialOnAlarmCheckBox.Name = "A1_CurHigh_DialOnAlarmCheckBox"
        Me.A1_CurHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A1_CurHigh_DialOnAlarmCheckBox.TabIndex = 188
        Me.A1_CurHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'A1_NAHigh_ClearButton
        '
        Me.A1_NAHigh_ClearButton.Location = New System.Drawing.Point(328, 178)
        Me.A1_NAHigh_ClearButton.Name = "A1_NAHigh_ClearButton"
        Me.A1_NAHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A1_NAHigh_ClearButton.TabIndex = 203
        Me.A1_NAHigh_ClearButton.Text = "X"
        Me.A1_NAHigh_ClearButton.UseVisualStyleBackColor = True
        '
        'A1_CurHigh_AlarmStatusPictureBox
        '
        Me.A1_CurHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A1_CurHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 159)
        Me.A1_CurHigh_AlarmStatusPictureBox.Name = "A1_CurHigh_AlarmStatusPictureBox"
        Me.A1_CurHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A1_CurHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A1_CurHigh_AlarmStatusPictureBox.TabIndex = 189
        Me.A1_CurHigh_AlarmStatusPictureBox.TabStop = False
        '
        'A1_NAHigh_AlarmStatusPictureBox
        '
        Me.A1_NAHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A1_NAHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 183)
        Me.A1_NAHigh_AlarmStatusPictureBox.Name = "A1_NAHigh_AlarmStatusPictureBox"
        Me.A1_NAHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A1_NAHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A1_NAHigh_AlarmStatusPictureBox.TabIndex = 202
        Me.A1_NAHigh_AlarmStatusPictureBox.TabStop = False
        '
        'A1_CurHigh_ClearButton
        '
        Me.A1_CurHigh_ClearButton.Location = New System.Drawing.Point(328, 154)
        Me.A1_CurHigh_ClearButton.Name = "A1_CurHigh_ClearButton"
        Me.A1_CurHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A1_CurHigh_ClearButton.TabIndex = 190
        Me.A1_CurHigh_ClearButton.Text = "X"
        Me.A1_CurHigh_ClearButton.UseVisualStyleBackColor = True
        '
        'A1_NAHigh_DialOnAlarmCheckBox
        '
        Me.A1_NAHigh_DialOnAlarmCheckBox.AutoSize = True
        Me.A1_NAHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 183)
        Me.A1_NAHigh_DialOnAlarmCheckBox.Name = "A1_NAHigh_DialOnAlarmCheckBox"
        Me.A1_NAHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A1_NAHigh_DialOnAlarmCheckBox.TabIndex = 201
        Me.A1_NAHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'A1_Low_ThresholdNUD
        '
        Me.A1_Low_ThresholdNUD.Location = New System.Drawing.Point(65, 207)
        Me.A1_Low_ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.A1_Low_ThresholdNUD.Name = "A1_Low_ThresholdNUD"
        Me.A1_Low_ThresholdNUD.Size = New System.Drawing.Size(58, 20)
        Me.A1_Low_ThresholdNUD.TabIndex = 191
        Me.A1_Low_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'A1_NAHigh_AlarmEnableCheckBox
        '
        Me.A1_NAHigh_AlarmEnableCheckBox.AutoSize = True
        Me.A1_NAHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 183)
        Me.A1_NAHigh_AlarmEnableCheckBox.Name = "A1_NAHigh_AlarmEnableCheckBox"
        Me.A1_NAHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A1_NAHigh_AlarmEnableCheckBox.TabIndex = 200
        Me.A1_NAHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Label210
        '
        Me.Label210.AutoSize = True
        Me.Label210.Location = New System.Drawing.Point(451, 105)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(59, 13)
        Me.Label210.TabIndex = 192
        Me.Label210.Text = "Alarm Time"
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = My.Resources.Resources.Alarm_Icons_Profile_Low2Normal
        Me.PictureBox15.Location = New System.Drawing.Point(194, 255)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox15.TabIndex = 199
        Me.PictureBox15.TabStop = False
        '
        'A1_High_AlarmTimeLabel
        '
        Me.A1_High_AlarmTimeLabel.AutoSize = True
        Me.A1_High_AlarmTimeLabel.Location = New System.Drawing.Point(437, 135)
        Me.A1_High_AlarmTimeLabel.Name = "A1_High_AlarmTimeLabel"
        Me.A1_High_AlarmTimeLabel.Size = New System.Drawing.Size(83, 13)
        Me.A1_High_AlarmTimeLabel.TabIndex = 193
        Me.A1_High_AlarmTimeLabel.Text = "22/12/24 20:33"
        '
        'ThresholdCurrentlyLowPictureBox
        '
        Me.ThresholdCurrentlyLowPictureBox.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyLow
        Me.ThresholdCurrentlyLowPictureBox.Location = New System.Drawing.Point(194, 231)
        Me.ThresholdCurrentlyLowPictureBox.Name = "ThresholdCurrentlyLowPictureBox"
        Me.ThresholdCurrentlyLowPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ThresholdCurrentlyLowPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ThresholdCurrentlyLowPictureBox.TabIndex = 198
        Me.ThresholdCurrentlyLowPictureBox.TabStop = False
        '
        'ThresholdNormal2HighPictureBox
        '
        Me.ThresholdNormal2HighPictureBox.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2High
        Me.ThresholdNormal2HighPictureBox.Location = New System.Drawing.Point(194, 133)
        Me.ThresholdNormal2HighPictureBox.Name = "ThresholdNormal2HighPictureBox"
        Me.ThresholdNormal2HighPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ThresholdNormal2HighPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ThresholdNormal2HighPictureBox.TabIndex = 194
        Me.ThresholdNormal2HighPictureBox.TabStop = False
        '
        'PictureBox16
        '
        Me.PictureBox16.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2Low
        Me.PictureBox16.Location = New System.Drawing.Point(194, 207)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox16.TabIndex = 197
        Me.PictureBox16.TabStop = False
        '
        'ThresholdCurrentlyHighPictureBox
        '
        Me.ThresholdCurrentlyHighPictureBox.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyHigh
        Me.ThresholdCurrentlyHighPictureBox.Location = New System.Drawing.Point(194, 157)
        Me.ThresholdCurrentlyHighPictureBox.Name = "ThresholdCurrentlyHighPictureBox"
        Me.ThresholdCurrentlyHighPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ThresholdCurrentlyHighPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ThresholdCurrentlyHighPictureBox.TabIndex = 195
        Me.ThresholdCurrentlyHighPictureBox.TabStop = False
        '
        'ThresholdHigh2NormalPictureBox
        '
        Me.ThresholdHigh2NormalPictureBox.Image = My.Resources.Resources.Alarm_Icons_Profile_High2Normal
        Me.ThresholdHigh2NormalPictureBox.Location = New System.Drawing.Point(194, 181)
        Me.ThresholdHigh2NormalPictureBox.Name = "ThresholdHigh2NormalPictureBox"
        Me.ThresholdHigh2NormalPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ThresholdHigh2NormalPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ThresholdHigh2NormalPictureBox.TabIndex = 196
        Me.ThresholdHigh2NormalPictureBox.TabStop = False
        '
        'N4_Channels_A2Tab
        '
        Me.N4_Channels_A2Tab.BackColor = System.Drawing.Color.Transparent
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_OffsetUnitLabel)
        Me.N4_Channels_A2Tab.Controls.Add(Me.Label251)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_OffsetNUD)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_StoredPointsLabel)
        Me.N4_Channels_A2Tab.Controls.Add(Me.Label247)
        Me.N4_Channels_A2Tab.Controls.Add(Me.Label195)
        Me.N4_Channels_A2Tab.Controls.Add(Me.Label202)
        Me.N4_Channels_A2Tab.Controls.Add(Me.Label209)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_RateComboBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_RangeTextBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_UnitComboBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_LiveLabel)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_Low_ThresholdUnitLabel)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_High_ThresholdUnitLabel)
        Me.N4_Channels_A2Tab.Controls.Add(Me.Label197)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_Low_AlarmTimeLabel)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_High_ThresholdNUD)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_NALow_ClearButton)
        Me.N4_Channels_A2Tab.Controls.Add(Me.Label199)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_NALow_AlarmStatusPictureBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.Label200)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_NALow_DialOnAlarmCheckBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.Label201)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_NALow_AlarmEnableCheckBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.Label208)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_CurLow_ClearButton)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_CurLow_AlarmStatusPictureBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_CurLow_DialOnAlarmCheckBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_High_AlarmEnableCheckBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_CurLow_AlarmEnableCheckBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_High_DialOnAlarmCheckBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_Low_ClearButton)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_High_AlarmStatusPictureBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_Low_AlarmStatusPictureBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_High_ClearButton)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_Low_DialOnAlarmCheckBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_CurHigh_AlarmEnableCheckBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_Low_AlarmEnableCheckBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_CurHigh_DialOnAlarmCheckBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_NAHigh_ClearButton)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_CurHigh_AlarmStatusPictureBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_NAHigh_AlarmStatusPictureBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_CurHigh_ClearButton)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_NAHigh_DialOnAlarmCheckBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_Low_ThresholdNUD)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_NAHigh_AlarmEnableCheckBox)
        Me.N4_Channels_A2Tab.Controls.Add(Me.Label212)
        Me.N4_Channels_A2Tab.Controls.Add(Me.PictureBox13)
        Me.N4_Channels_A2Tab.Controls.Add(Me.A2_High_AlarmTimeLabel)
        Me.N4_Channels_A2Tab.Controls.Add(Me.PictureBox14)
        Me.N4_Channels_A2Tab.Controls.Add(Me.PictureBox17)
        Me.N4_Channels_A2Tab.Controls.Add(Me.PictureBox18)
        Me.N4_Channels_A2Tab.Controls.Add(Me.PictureBox19)
        Me.N4_Channels_A2Tab.Controls.Add(Me.PictureBox20)
        Me.N4_Channels_A2Tab.Location = New System.Drawing.Point(4, 22)
        Me.N4_Channels_A2Tab.Name = "N4_Channels_A2Tab"
        Me.N4_Channels_A2Tab.Size = New System.Drawing.Size(582, 292)
        Me.N4_Channels_A2Tab.TabIndex = 2
        Me.N4_Channels_A2Tab.Text = "A2"
        '
        'A2_OffsetUnitLabel
        '
        Me.A2_OffsetUnitLabel.AutoSize = True
        Me.A2_OffsetUnitLabel.Location = New System.Drawing.Point(172, 37)
        Me.A2_OffsetUnitLabel.Name = "A2_OffsetUnitLabel"
        Me.A2_OffsetUnitLabel.Size = New System.Drawing.Size(12, 13)
        Me.A2_OffsetUnitLabel.TabIndex = 273
        Me.A2_OffsetUnitLabel.Text = "x"
        '
        'Label251
        '
        Me.Label251.Location = New System.Drawing.Point(25, 37)
        Me.Label251.Name = "Label251"
        Me.Label251.Size = New System.Drawing.Size(77, 13)
        Me.Label251.TabIndex = 272
        Me.Label251.Text = "Offset:"
        Me.Label251.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'A2_OffsetNUD
        '
        Me.A2_OffsetNUD.Location = New System.Drawing.Point(108, 35)
        Me.A2_OffsetNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.A2_OffsetNUD.Name = "A2_OffsetNUD"
        Me.A2_OffsetNUD.Size = New System.Drawing.Size(58, 20)
        Me.A2_OffsetNUD.TabIndex = 271
        Me.A2_OffsetNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'A2_StoredPointsLabel
        '
        Me.A2_StoredPointsLabel.AutoSize = True
        Me.A2_StoredPointsLabel.Location = New System.Drawing.Point(328, 37)
        Me.A2_StoredPointsLabel.Name = "A2_StoredPointsLabel"
        Me.A2_StoredPointsLabel.Size = New System.Drawing.Size(12, 13)
        Me.A2_StoredPointsLabel.TabIndex = 270
        Me.A2_StoredPointsLabel.Text = "x"
        '
        'Label247
        '
        Me.Label247.Location = New System.Drawing.Point(245, 37)
        Me.Label247.Name = "Label247"
        Me.Label247.Size = New System.Drawing.Size(77, 13)
        Me.Label247.TabIndex = 269
        Me.Label247.Text = "Stored points:"
        Me.Label247.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label195
        '
        Me.Label195.Location = New System.Drawing.Point(245, 11)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(77, 13)
        Me.Label195.TabIndex = 268
        Me.Label195.Text = "Rate:"
        Me.Label195.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label202
        '
        Me.Label202.Location = New System.Drawing.Point(25, 63)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(77, 13)
        Me.Label202.TabIndex = 267
        Me.Label202.Text = "Live:"
        Me.Label202.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label209
        '
        Me.Label209.Location = New System.Drawing.Point(25, 11)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(77, 13)
        Me.Label209.TabIndex = 263
        Me.Label209.Text = "Range:"
        Me.Label209.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'A2_RateComboBox
        '
        Me.A2_RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.A2_RateComboBox.FormattingEnabled = True
        Me.A2_RateComboBox.Location = New System.Drawing.Point(328, 8)
        Me.A2_RateComboBox.Name = "A2_RateComboBox"
        Me.A2_RateComboBox.Size = New System.Drawing.Size(62, 21)
        Me.A2_RateComboBox.TabIndex = 264
        '
        'A2_RangeTextBox
        '
        Me.A2_RangeTextBox.Location = New System.Drawing.Point(108, 8)
        Me.A2_RangeTextBox.Name = "A2_RangeTextBox"
        Me.A2_RangeTextBox.Size = New System.Drawing.Size(52, 20)
        Me.A2_RangeTextBox.TabIndex = 265
        '
        'A2_UnitComboBox
        '
        Me.A2_UnitComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.A2_UnitComboBox.FormattingEnabled = True
        Me.A2_UnitComboBox.Location = New System.Drawing.Point(166, 8)
        Me.A2_UnitComboBox.Name = "A2_UnitComboBox"
        Me.A2_UnitComboBox.Size = New System.Drawing.Size(62, 21)
        Me.A2_UnitComboBox.TabIndex = 266
        '
        'A2_LiveLabel
        '
        Me.A2_LiveLabel.AutoSize = True
        Me.A2_LiveLabel.Location = New System.Drawing.Point(108, 63)
        Me.A2_LiveLabel.Name = "A2_LiveLabel"
        Me.A2_LiveLabel.Size = New System.Drawing.Size(12, 13)
        Me.A2_LiveLabel.TabIndex = 262
        Me.A2_LiveLabel.Text = "x"
        '
        'A2_Low_ThresholdUnitLabel
        '
        Me.A2_Low_ThresholdUnitLabel.AutoSize = True
        Me.A2_Low_ThresholdUnitLabel.Location = New System.Drawing.Point(130, 209)
        Me.A2_Low_ThresholdUnitLabel.Name = "A2_Low_ThresholdUnitLabel"
        Me.A2_Low_ThresholdUnitLabel.Size = New System.Drawing.Size(12, 13)
        Me.A2_Low_ThresholdUnitLabel.TabIndex = 260
        Me.A2_Low_ThresholdUnitLabel.Text = "x"
        '
        'A2_High_ThresholdUnitLabel
        '
        Me.A2_High_ThresholdUnitLabel.AutoSize = True
        Me.A2_High_ThresholdUnitLabel.Location = New System.Drawing.Point(129, 135)
        Me.A2_High_ThresholdUnitLabel.Name = "A2_High_ThresholdUnitLabel"
        Me.A2_High_ThresholdUnitLabel.Size = New System.Drawing.Size(12, 13)
        Me.A2_High_ThresholdUnitLabel.TabIndex = 259
        Me.A2_High_ThresholdUnitLabel.Text = "x"
        '
        'Label197
        '
        Me.Label197.AutoSize = True
        Me.Label197.Location = New System.Drawing.Point(214, 105)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(40, 13)
        Me.Label197.TabIndex = 218
        Me.Label197.Text = "Enable"
        Me.Label197.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'A2_Low_AlarmTimeLabel
        '
        Me.A2_Low_AlarmTimeLabel.AutoSize = True
        Me.A2_Low_AlarmTimeLabel.Location = New System.Drawing.Point(437, 209)
        Me.A2_Low_AlarmTimeLabel.Name = "A2_Low_AlarmTimeLabel"
        Me.A2_Low_AlarmTimeLabel.Size = New System.Drawing.Size(12, 13)
        Me.A2_Low_AlarmTimeLabel.TabIndex = 258
        Me.A2_Low_AlarmTimeLabel.Text = "x"
        '
        'A2_High_ThresholdNUD
        '
        Me.A2_High_ThresholdNUD.Location = New System.Drawing.Point(65, 133)
        Me.A2_High_ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.A2_High_ThresholdNUD.Name = "A2_High_ThresholdNUD"
        Me.A2_High_ThresholdNUD.Size = New System.Drawing.Size(58, 20)
        Me.A2_High_ThresholdNUD.TabIndex = 217
        Me.A2_High_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'A2_NALow_ClearButton
        '
        Me.A2_NALow_ClearButton.Location = New System.Drawing.Point(328, 252)
        Me.A2_NALow_ClearButton.Name = "A2_NALow_ClearButton"
        Me.A2_NALow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A2_NALow_ClearButton.TabIndex = 257
        Me.A2_NALow_ClearButton.Text = "X"
        Me.A2_NALow_ClearButton.UseVisualStyleBackColor = True
        '
        'Label199
        '
        Me.Label199.AutoSize = True
        Me.Label199.Location = New System.Drawing.Point(94, 105)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(54, 13)
        Me.Label199.TabIndex = 219
        Me.Label199.Text = LV_THRESHOLD
        '
        'A2_NALow_AlarmStatusPictureBox
        '
        Me.A2_NALow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A2_NALow_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 257)
        Me.A2_NALow_AlarmStatusPictureBox.Name = "A2_NALow_AlarmStatusPictureBox"
        Me.A2_NALow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A2_NALow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A2_NALow_AlarmStatusPictureBox.TabIndex = 256
        Me.A2_NALow_AlarmStatusPictureBox.TabStop = False
        '
        'Label200
        '
        Me.Label200.AutoSize = True
        Me.Label200.Location = New System.Drawing.Point(272, 98)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(37, 26)
        Me.Label200.TabIndex = 220
        Me.Label200.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.Label200.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'A2_NALow_DialOnAlarmCheckBox
        '
        Me.A2_NALow_DialOnAlarmCheckBox.AutoSize = True
        Me.A2_NALow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 257)
        Me.A2_NALow_DialOnAlarmCheckBox.Name = "A2_NALow_DialOnAlarmCheckBox"
        Me.A2_NALow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A2_NALow_DialOnAlarmCheckBox.TabIndex = 255
        Me.A2_NALow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'Label201
        '
        Me.Label201.AutoSize = True
        Me.Label201.Location = New System.Drawing.Point(381, 98)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(40, 26)
        Me.Label201.TabIndex = 222
        Me.Label201.Text = "Dial on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "alarm"
        Me.Label201.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'A2_NALow_AlarmEnableCheckBox
        '
        Me.A2_NALow_AlarmEnableCheckBox.AutoSize = True
        Me.A2_NALow_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 257)
        Me.A2_NALow_AlarmEnableCheckBox.Name = "A2_NALow_AlarmEnableCheckBox"
        Me.A2_NALow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A2_NALow_AlarmEnableCheckBox.TabIndex = 254
        Me.A2_NALow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Label208
        '
        Me.Label208.AutoSize = True
        Me.Label208.Location = New System.Drawing.Point(328, 105)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(31, 13)
        Me.Label208.TabIndex = 221
        Me.Label208.Text = "Clear"
        '
        'A2_CurLow_ClearButton
        '
        Me.A2_CurLow_ClearButton.Location = New System.Drawing.Point(328, 228)
        Me.A2_CurLow_ClearButton.Name = "A2_CurLow_ClearButton"
        Me.A2_CurLow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A2_CurLow_ClearButton.TabIndex = 253
        Me.A2_CurLow_ClearButton.Text = "X"
        Me.A2_CurLow_ClearButton.UseVisualStyleBackColor = True
        '
        'A2_CurLow_AlarmStatusPictureBox
        '
        Me.A2_CurLow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A2_CurLow_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 233)
        Me.A2_CurLow_AlarmStatusPictureBox.Name = "A2_CurLow_AlarmStatusPictureBox"
        Me.A2_CurLow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A2_CurLow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A2_CurLow_AlarmStatusPictureBox.TabIndex = 252
        Me.A2_CurLow_AlarmStatusPictureBox.TabStop = False
        '
        'A2_CurLow_DialOnAlarmCheckBox
        '
        Me.A2_CurLow_DialOnAlarmCheckBox.AutoSize = True
        Me.A2_CurLow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 233)
        Me.A2_CurLow_DialOnAlarmCheckBox.Name = "A2_CurLow_DialOnAlarmCheckBox"
        Me.A2_CurLow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A2_CurLow_DialOnAlarmCheckBox.TabIndex = 251
        Me.A2_CurLow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'A2_High_AlarmEnableCheckBox
        '
        Me.A2_High_AlarmEnableCheckBox.AutoSize = True
        Me.A2_High_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 135)
        Me.A2_High_AlarmEnableCheckBox.Name = "A2_High_AlarmEnableCheckBox"
        Me.A2_High_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A2_High_AlarmEnableCheckBox.TabIndex = 225
        Me.A2_High_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'A2_CurLow_AlarmEnableCheckBox
        '
        Me.A2_CurLow_AlarmEnableCheckBox.AutoSize = True
        Me.A2_CurLow_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 233)
        Me.A2_CurLow_AlarmEnableCheckBox.Name = "A2_CurLow_AlarmEnableCheckBox"
        Me.A2_CurLow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A2_CurLow_AlarmEnableCheckBox.TabIndex = 250
        Me.A2_CurLow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'A2_High_DialOnAlarmCheckBox
        '
        Me.A2_High_DialOnAlarmCheckBox.AutoSize = True
        Me.A2_High_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 135)
        Me.A2_High_DialOnAlarmCheckBox.Name = "A2_High_DialOnAlarmCheckBox"
        Me.A2_High_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A2_High_DialOnAlarmCheckBox.TabIndex = 226
        Me.A2_High_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'A2_Low_ClearButton
        '
        Me.A2_Low_ClearButton.Location = New System.Drawing.Point(328, 204)
        Me.A2_Low_ClearButton.Name = "A2_Low_ClearButton"
        Me.A2_Low_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A2_Low_ClearButton.TabIndex = 249
        Me.A2_Low_ClearButton.Text = "X"
        Me.A2_Low_ClearButton.UseVisualStyleBackColor = True
        '
        'A2_High_AlarmStatusPictureBox
        '
        Me.A2_High_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A2_High_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 135)
        Me.A2_High_AlarmStatusPictureBox.Name = "A2_High_AlarmStatusPictureBox"
        Me.A2_High_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A2_High_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A2_High_AlarmStatusPictureBox.TabIndex = 227
        Me.A2_High_AlarmStatusPictureBox.TabStop = False
        '
        'A2_Low_AlarmStatusPictureBox
        '
        Me.A2_Low_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A2_Low_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 209)
        Me.A2_Low_AlarmStatusPictureBox.Name = "A2_Low_AlarmStatusPictureBox"
        Me.A2_Low_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A2_Low_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A2_Low_AlarmStatusPictureBox.TabIndex = 248
        Me.A2_Low_AlarmStatusPictureBox.TabStop = False
        '
        'A2_High_ClearButton
        '
        Me.A2_High_ClearButton.Location = New System.Drawing.Point(328, 130)
        Me.A2_High_ClearButton.Name = "A2_High_ClearButton"
        Me.A2_High_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A2_High_ClearButton.TabIndex = 228
        Me.A2_High_ClearButton.Text = "X"
        Me.A2_High_ClearButton.UseVisualStyleBackColor = True
        '
        'A2_Low_DialOnAlarmCheckBox
        '
        Me.A2_Low_DialOnAlarmCheckBox.AutoSize = True
        Me.A2_Low_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 209)
        Me.A2_Low_DialOnAlarmCheckBox.Name = "A2_Low_DialOnAlarmCheckBox"
        Me.A2_Low_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A2_Low_DialOnAlarmCheckBox.TabIndex = 247
        Me.A2_Low_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'A2_CurHigh_AlarmEnableCheckBox
        '
        Me.A2_CurHigh_AlarmEnableCheckBox.AutoSize = True
        Me.A2_CurHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 159)
        Me.A2_CurHigh_AlarmEnableCheckBox.Name = "A2_CurHigh_AlarmEnableCheckBox"
        Me.A2_CurHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A2_CurHigh_AlarmEnableCheckBox.TabIndex = 229
        Me.A2_CurHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'A2_Low_AlarmEnableCheckBox
        '
        Me.A2_Low_AlarmEnableCheckBox.AutoSize = True
        Me.A2_Low_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 209)
        Me.A2_Low_AlarmEnableCheckBox.Name = "A2_Low_AlarmEnableCheckBox"
        Me.A2_Low_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A2_Low_AlarmEnableCheckBox.TabIndex = 246
        Me.A2_Low_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'A2_CurHigh_DialOnAlarmCheckBox
        '
        Me.A2_CurHigh_DialOnAlarmCheckBox.AutoSize = True
        Me.A2_CurHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 159)
        Me.A2_CurHigh_DialOnAlarmCheckBox.Name = "A2_CurHigh_DialOnAlarmCheckBox"
        Me.A2_CurHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A2_CurHigh_DialOnAlarmCheckBox.TabIndex = 230
        Me.A2_CurHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'A2_NAHigh_ClearButton
        '
        Me.A2_NAHigh_ClearButton.Location = New System.Drawing.Point(328, 178)
        Me.A2_NAHigh_ClearButton.Name = "A2_NAHigh_ClearButton"
        Me.A2_NAHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A2_NAHigh_ClearButton.TabIndex = 245
        Me.A2_NAHigh_ClearButton.Text = "X"
        Me.A2_NAHigh_ClearButton.UseVisualStyleBackColor = True
        '
        'A2_CurHigh_AlarmStatusPictureBox
        '
        Me.A2_CurHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A2_CurHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 159)
        Me.A2_CurHigh_AlarmStatusPictureBox.Name = "A2_CurHigh_AlarmStatusPictureBox"
        Me.A2_CurHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A2_CurHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A2_CurHigh_AlarmStatusPictureBox.TabIndex = 231
        Me.A2_CurHigh_AlarmStatusPictureBox.TabStop = False
        '
        'A2_NAHigh_AlarmStatusPictureBox
        '
        Me.A2_NAHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A2_NAHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 183)
        Me.A2_NAHigh_AlarmStatusPictureBox.Name = "A2_NAHigh_AlarmStatusPictureBox"
        Me.A2_NAHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A2_NAHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A2_NAHigh_AlarmStatusPictureBox.TabIndex = 244
        Me.A2_NAHigh_AlarmStatusPictureBox.TabStop = False
        '
        'A2_CurHigh_ClearButton
        '
        Me.A2_CurHigh_ClearButton.Location = New System.Drawing.Point(328, 154)
        Me.A2_CurHigh_ClearButton.Name = "A2_CurHigh_ClearButton"
        Me.A2_CurHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A2_CurHigh_ClearButton.TabIndex = 232
        Me.A2_CurHigh_ClearButton.Text = "X"
        Me.A2_CurHigh_ClearButton.UseVisualStyleBackColor = True
        '
        'A2_NAHigh_DialOnAlarmCheckBox
        '
        Me.A2_NAHigh_DialOnAlarmCheckBox.AutoSize = True
        Me.A2_NAHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 183)
        Me.A2_NAHigh_DialOnAlarmCheckBox.Name = "A2_NAHigh_DialOnAlarmCheckBox"
        Me.A2_NAHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A2_NAHigh_DialOnAlarmCheckBox.TabIndex = 243
        Me.A2_NAHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'A2_Low_ThresholdNUD
        '
        Me.A2_Low_ThresholdNUD.Location = New System.Drawing.Point(65, 207)
        Me.A2_Low_ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.A2_Low_ThresholdNUD.Name = "A2_Low_ThresholdNUD"
        Me.A2_Low_ThresholdNUD.Size = New System.Drawing.Size(58, 20)
        Me.A2_Low_ThresholdNUD.TabIndex = 233
        Me.A2_Low_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'A2_NAHigh_AlarmEnableCheckBox
        '
        Me.A2_NAHigh_AlarmEnableCheckBox.AutoSize = True
        Me.A2_NAHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 183)
        Me.A2_NAHigh_AlarmEnableCheckBox.Name = "A2_NAHigh_AlarmEnableCheckBox"
        Me.A2_NAHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A2_NAHigh_AlarmEnableCheckBox.TabIndex = 242
        Me.A2_NAHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Label212
        '
        Me.Label212.AutoSize = True
        Me.Label212.Location = New System.Drawing.Point(451, 105)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New System.Drawing.Size(59, 13)
        Me.Label212.TabIndex = 234
        Me.Label212.Text = "Alarm Time"
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = My.Resources.Resources.Alarm_Icons_Profile_Low2Normal
        Me.PictureBox13.Location = New System.Drawing.Point(194, 255)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox13.TabIndex = 241
        Me.PictureBox13.TabStop = False
        '
        'A2_High_AlarmTimeLabel
        '
        Me.A2_High_AlarmTimeLabel.AutoSize = True
        Me.A2_High_AlarmTimeLabel.Location = New System.Drawing.Point(437, 135)
        Me.A2_High_AlarmTimeLabel.Name = "A2_High_AlarmTimeLabel"
        Me.A2_High_AlarmTimeLabel.Size = New System.Drawing.Size(83, 13)
        Me.A2_High_AlarmTimeLabel.TabIndex = 235
        Me.A2_High_AlarmTimeLabel.Text = "22/12/24 20:33"
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyLow
        Me.PictureBox14.Location = New System.Drawing.Point(194, 231)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox14.TabIndex = 240
        Me.PictureBox14.TabStop = False
        '
        'PictureBox17
        '
        Me.PictureBox17.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2High
        Me.PictureBox17.Location = New System.Drawing.Point(194, 133)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox17.TabIndex = 236
        Me.PictureBox17.TabStop = False
        '
        'PictureBox18
        '
        Me.PictureBox18.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2Low
        Me.PictureBox18.Location = New System.Drawing.Point(194, 207)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox18.TabIndex = 239
        Me.PictureBox18.TabStop = False
        '
        'PictureBox19
        '
        Me.PictureBox19.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyHigh
        Me.PictureBox19.Location = New System.Drawing.Point(194, 157)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox19.TabIndex = 237
        Me.PictureBox19.TabStop = False
        '
        'PictureBox20
        '
        Me.PictureBox20.Image = My.Resources.Resources.Alarm_Icons_Profile_High2Normal
        Me.PictureBox20.Location = New System.Drawing.Point(194, 181)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox20.TabIndex = 238
        Me.PictureBox20.TabStop = False
        '
        'N4_Channels_A3Tab
        '
        Me.N4_Channels_A3Tab.BackColor = System.Drawing.Color.Transparent
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_OffsetUnitLabel)
        Me.N4_Channels_A3Tab.Controls.Add(Me.Label253)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_OffsetNUD)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_StoredPointsLabel)
        Me.N4_Channels_A3Tab.Controls.Add(Me.Label252)
        Me.N4_Channels_A3Tab.Controls.Add(Me.Label224)
        Me.N4_Channels_A3Tab.Controls.Add(Me.Label231)
        Me.N4_Channels_A3Tab.Controls.Add(Me.Label232)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_RateComboBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_RangeTextBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_UnitComboBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_LiveLabel)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_Low_ThresholdUnitLabel)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_High_ThresholdUnitLabel)
        Me.N4_Channels_A3Tab.Controls.Add(Me.Label198)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_Low_AlarmTimeLabel)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_High_ThresholdNUD)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_NALow_ClearButton)
        Me.N4_Channels_A3Tab.Controls.Add(Me.Label213)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_NALow_AlarmStatusPictureBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.Label214)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_NALow_DialOnAlarmCheckBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.Label215)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_NALow_AlarmEnableCheckBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.Label216)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_CurLow_ClearButton)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_CurLow_AlarmStatusPictureBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_CurLow_DialOnAlarmCheckBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_High_AlarmEnableCheckBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_CurLow_AlarmEnableCheckBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_High_DialOnAlarmCheckBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_Low_ClearButton)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_High_AlarmStatusPictureBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_Low_AlarmStatusPictureBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_High_ClearButton)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_Low_DialOnAlarmCheckBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_CurHigh_AlarmEnableCheckBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_Low_AlarmEnableCheckBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_CurHigh_DialOnAlarmCheckBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_NAHigh_ClearButton)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_CurHigh_AlarmStatusPictureBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_NAHigh_AlarmStatusPictureBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_CurHigh_ClearButton)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_NAHigh_DialOnAlarmCheckBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_Low_ThresholdNUD)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_NAHigh_AlarmEnableCheckBox)
        Me.N4_Channels_A3Tab.Controls.Add(Me.Label219)
        Me.N4_Channels_A3Tab.Controls.Add(Me.PictureBox21)
        Me.N4_Channels_A3Tab.Controls.Add(Me.A3_High_AlarmTimeLabel)
        Me.N4_Channels_A3Tab.Controls.Add(Me.PictureBox22)
        Me.N4_Channels_A3Tab.Controls.Add(Me.PictureBox23)
        Me.N4_Channels_A3Tab.Controls.Add(Me.PictureBox24)
        Me.N4_Channels_A3Tab.Controls.Add(Me.PictureBox25)
        Me.N4_Channels_A3Tab.Controls.Add(Me.PictureBox26)
        Me.N4_Channels_A3Tab.Location = New System.Drawing.Point(4, 22)
        Me.N4_Channels_A3Tab.Name = "N4_Channels_A3Tab"
        Me.N4_Channels_A3Tab.Size = New System.Drawing.Size(582, 292)
        Me.N4_Channels_A3Tab.TabIndex = 3
        Me.N4_Channels_A3Tab.Text = "A3"
        '
        'A3_OffsetUnitLabel
        '
        Me.A3_OffsetUnitLabel.AutoSize = True
        Me.A3_OffsetUnitLabel.Location = New System.Drawing.Point(172, 37)
        Me.A3_OffsetUnitLabel.Name = "A3_OffsetUnitLabel"
        Me.A3_OffsetUnitLabel.Size = New System.Drawing.Size(12, 13)
        Me.A3_OffsetUnitLabel.TabIndex = 315
        Me.A3_OffsetUnitLabel.Text = "x"
        '
        'Label253
        '
        Me.Label253.Location = New System.Drawing.Point(25, 37)
        Me.Label253.Name = "Label253"
        Me.Label253.Size = New System.Drawing.Size(77, 13)
        Me.Label253.TabIndex = 314
        Me.Label253.Text = "Offset:"
        Me.Label253.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'A3_OffsetNUD
        '
        Me.A3_OffsetNUD.Location = New System.Drawing.Point(108, 35)
        Me.A3_OffsetNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.A3_OffsetNUD.Name = "A3_OffsetNUD"
        Me.A3_OffsetNUD.Size = New System.Drawing.Size(58, 20)
        Me.A3_OffsetNUD.TabIndex = 313
        Me.A3_OffsetNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'A3_StoredPointsLabel
        '
        Me.A3_StoredPointsLabel.AutoSize = True
        Me.A3_StoredPointsLabel.Location = New System.Drawing.Point(328, 37)
        Me.A3_StoredPointsLabel.Name = "A3_StoredPointsLabel"
        Me.A3_StoredPointsLabel.Size = New System.Drawing.Size(12, 13)
        Me.A3_StoredPointsLabel.TabIndex = 312
        Me.A3_StoredPointsLabel.Text = "x"
        '
        'Label252
        '
        Me.Label252.Location = New System.Drawing.Point(245, 37)
        Me.Label252.Name = "Label252"
        Me.Label252.Size = New System.Drawing.Size(77, 13)
        Me.Label252.TabIndex = 311
        Me.Label252.Text = "Stored points:"
        Me.Label252.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label224
        '
        Me.Label224.Location = New System.Drawing.Point(245, 11)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(77, 13)
        Me.Label224.TabIndex = 310
        Me.Label224.Text = "Rate:"
        Me.Label224.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label231
        '
        Me.Label231.Location = New System.Drawing.Point(25, 63)
        Me.Label231.Name = "Label231"
        Me.Label231.Size = New System.Drawing.Size(77, 13)
        Me.Label231.TabIndex = 309
        Me.Label231.Text = "Live:"
        Me.Label231.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label232
        '
        Me.Label232.Location = New System.Drawing.Point(25, 11)
        Me.Label232.Name = "Label232"
        Me.Label232.Size = New System.Drawing.Size(77, 13)
        Me.Label232.TabIndex = 305
        Me.Label232.Text = "Range:"
        Me.Label232.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'A3_RateComboBox
        '
        Me.A3_RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.A3_RateComboBox.FormattingEnabled = True
        Me.A3_RateComboBox.Location = New System.Drawing.Point(328, 8)
        Me.A3_RateComboBox.Name = "A3_RateComboBox"
    End Sub
End Class
