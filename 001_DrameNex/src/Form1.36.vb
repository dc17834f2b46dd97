Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter


#Region " * Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart11()
        Me.A3_RateComboBox.Size = New System.Drawing.Size(62, 21)
        Me.A3_RateComboBox.TabIndex = 306
        Me.A3_RangeTextBox.Location = New System.Drawing.Point(108, 8)
        Me.A3_RangeTextBox.Name = "A3_RangeTextBox"
        Me.A3_RangeTextBox.Size = New System.Drawing.Size(52, 20)
        Me.A3_RangeTextBox.TabIndex = 307
        Me.A3_UnitComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.A3_UnitComboBox.FormattingEnabled = True
        Me.A3_UnitComboBox.Location = New System.Drawing.Point(166, 8)
        Me.A3_UnitComboBox.Name = "A3_UnitComboBox"
        Me.A3_UnitComboBox.Size = New System.Drawing.Size(62, 21)
        Me.A3_UnitComboBox.TabIndex = 308
        Me.A3_LiveLabel.AutoSize = True
        Me.A3_LiveLabel.Location = New System.Drawing.Point(108, 63)
        Me.A3_LiveLabel.Name = "A3_LiveLabel"
        Me.A3_LiveLabel.Size = New System.Drawing.Size(12, 13)
        Me.A3_LiveLabel.TabIndex = 304
        Me.A3_LiveLabel.Text = "x"
        Me.A3_Low_ThresholdUnitLabel.AutoSize = True
        Me.A3_Low_ThresholdUnitLabel.Location = New System.Drawing.Point(130, 209)
        Me.A3_Low_ThresholdUnitLabel.Name = "A3_Low_ThresholdUnitLabel"
        Me.A3_Low_ThresholdUnitLabel.Size = New System.Drawing.Size(12, 13)
        Me.A3_Low_ThresholdUnitLabel.TabIndex = 302
        Me.A3_Low_ThresholdUnitLabel.Text = "x"
        Me.A3_High_ThresholdUnitLabel.AutoSize = True
        Me.A3_High_ThresholdUnitLabel.Location = New System.Drawing.Point(129, 135)
        Me.A3_High_ThresholdUnitLabel.Name = "A3_High_ThresholdUnitLabel"
        Me.A3_High_ThresholdUnitLabel.Size = New System.Drawing.Size(12, 13)
        Me.A3_High_ThresholdUnitLabel.TabIndex = 301
        Me.A3_High_ThresholdUnitLabel.Text = "x"
        Me.Label198.AutoSize = True
        Me.Label198.Location = New System.Drawing.Point(214, 105)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(40, 13)
        Me.Label198.TabIndex = 260
        Me.Label198.Text = "Enable"
        Me.Label198.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.A3_Low_AlarmTimeLabel.AutoSize = True
        Me.A3_Low_AlarmTimeLabel.Location = New System.Drawing.Point(437, 209)
        Me.A3_Low_AlarmTimeLabel.Name = "A3_Low_AlarmTimeLabel"
        Me.A3_Low_AlarmTimeLabel.Size = New System.Drawing.Size(12, 13)
        Me.A3_Low_AlarmTimeLabel.TabIndex = 300
        Me.A3_Low_AlarmTimeLabel.Text = "x"
        Me.A3_High_ThresholdNUD.Location = New System.Drawing.Point(65, 133)
        Me.A3_High_ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.A3_High_ThresholdNUD.Name = "A3_High_ThresholdNUD"
        Me.A3_High_ThresholdNUD.Size = New System.Drawing.Size(58, 20)
        Me.A3_High_ThresholdNUD.TabIndex = 259
        Me.A3_High_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.A3_NALow_ClearButton.Location = New System.Drawing.Point(328, 252)
        Me.A3_NALow_ClearButton.Name = "A3_NALow_ClearButton"
        Me.A3_NALow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A3_NALow_ClearButton.TabIndex = 299
        Me.A3_NALow_ClearButton.Text = "X"
        Me.A3_NALow_ClearButton.UseVisualStyleBackColor = True
        Me.Label213.AutoSize = True
        Me.Label213.Location = New System.Drawing.Point(94, 105)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(54, 13)
        Me.Label213.TabIndex = 261
        Me.Label213.Text = LV_THRESHOLD
        Me.A3_NALow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A3_NALow_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 257)
        Me.A3_NALow_AlarmStatusPictureBox.Name = "A3_NALow_AlarmStatusPictureBox"
        Me.A3_NALow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A3_NALow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A3_NALow_AlarmStatusPictureBox.TabIndex = 298
        Me.A3_NALow_AlarmStatusPictureBox.TabStop = False
        Me.Label214.AutoSize = True
        Me.Label214.Location = New System.Drawing.Point(272, 98)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(37, 26)
        Me.Label214.TabIndex = 262
        Me.Label214.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.Label214.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.A3_NALow_DialOnAlarmCheckBox.AutoSize = True
        Me.A3_NALow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 257)
        Me.A3_NALow_DialOnAlarmCheckBox.Name = "A3_NALow_DialOnAlarmCheckBox"
        Me.A3_NALow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A3_NALow_DialOnAlarmCheckBox.TabIndex = 297
        Me.A3_NALow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        Me.Label215.AutoSize = True
        Me.Label215.Location = New System.Drawing.Point(381, 98)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(40, 26)
        Me.Label215.TabIndex = 264
        Me.Label215.Text = "Dial on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "alarm"
        Me.Label215.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.A3_NALow_AlarmEnableCheckBox.AutoSize = True
        Me.A3_NALow_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 257)
        Me.A3_NALow_AlarmEnableCheckBox.Name = "A3_NALow_AlarmEnableCheckBox"
        Me.A3_NALow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A3_NALow_AlarmEnableCheckBox.TabIndex = 296
        Me.A3_NALow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        Me.Label216.AutoSize = True
        Me.Label216.Location = New System.Drawing.Point(328, 105)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(31, 13)
        Me.Label216.TabIndex = 263
        Me.Label216.Text = "Clear"
        Me.A3_CurLow_ClearButton.Location = New System.Drawing.Point(328, 228)
        Me.A3_CurLow_ClearButton.Name = "A3_CurLow_ClearButton"
        Me.A3_CurLow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A3_CurLow_ClearButton.TabIndex = 295
        Me.A3_CurLow_ClearButton.Text = "X"
        Me.A3_CurLow_ClearButton.UseVisualStyleBackColor = True
        Me.A3_CurLow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A3_CurLow_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 233)
        Me.A3_CurLow_AlarmStatusPictureBox.Name = "A3_CurLow_AlarmStatusPictureBox"
        Me.A3_CurLow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A3_CurLow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A3_CurLow_AlarmStatusPictureBox.TabIndex = 294
        Me.A3_CurLow_AlarmStatusPictureBox.TabStop = False
        Me.A3_CurLow_DialOnAlarmCheckBox.AutoSize = True
        Me.A3_CurLow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 233)
        Me.A3_CurLow_DialOnAlarmCheckBox.Name = "A3_CurLow_DialOnAlarmCheckBox"
        Me.A3_CurLow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A3_CurLow_DialOnAlarmCheckBox.TabIndex = 293
        Me.A3_CurLow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        Me.A3_High_AlarmEnableCheckBox.AutoSize = True
        Me.A3_High_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 135)
        Me.A3_High_AlarmEnableCheckBox.Name = "A3_High_AlarmEnableCheckBox"
        Me.A3_High_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A3_High_AlarmEnableCheckBox.TabIndex = 267
        Me.A3_High_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        Me.A3_CurLow_AlarmEnableCheckBox.AutoSize = True
        Me.A3_CurLow_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 233)
        Me.A3_CurLow_AlarmEnableCheckBox.Name = "A3_CurLow_AlarmEnableCheckBox"
        Me.A3_CurLow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A3_CurLow_AlarmEnableCheckBox.TabIndex = 292
        Me.A3_CurLow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        Me.A3_High_DialOnAlarmCheckBox.AutoSize = True
        Me.A3_High_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 135)
        Me.A3_High_DialOnAlarmCheckBox.Name = "A3_High_DialOnAlarmCheckBox"
        Me.A3_High_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A3_High_DialOnAlarmCheckBox.TabIndex = 268
        Me.A3_High_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        Me.A3_Low_ClearButton.Location = New System.Drawing.Point(328, 204)
        Me.A3_Low_ClearButton.Name = "A3_Low_ClearButton"
        Me.A3_Low_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A3_Low_ClearButton.TabIndex = 291
        Me.A3_Low_ClearButton.Text = "X"
        Me.A3_Low_ClearButton.UseVisualStyleBackColor = True
        Me.A3_High_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A3_High_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 135)
        Me.A3_High_AlarmStatusPictureBox.Name = "A3_High_AlarmStatusPictureBox"
        Me.A3_High_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A3_High_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A3_High_AlarmStatusPictureBox.TabIndex = 269
        Me.A3_High_AlarmStatusPictureBox.TabStop = False
        Me.A3_Low_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A3_Low_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 209)
        Me.A3_Low_AlarmStatusPictureBox.Name = "A3_Low_AlarmStatusPictureBox"
        Me.A3_Low_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A3_Low_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A3_Low_AlarmStatusPictureBox.TabIndex = 290
        Me.A3_Low_AlarmStatusPictureBox.TabStop = False
        Me.A3_High_ClearButton.Location = New System.Drawing.Point(328, 130)
        Me.A3_High_ClearButton.Name = "A3_High_ClearButton"
        Me.A3_High_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A3_High_ClearButton.TabIndex = 270
        Me.A3_High_ClearButton.Text = "X"
        Me.A3_High_ClearButton.UseVisualStyleBackColor = True
        Me.A3_Low_DialOnAlarmCheckBox.AutoSize = True
        Me.A3_Low_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 209)
        Me.A3_Low_DialOnAlarmCheckBox.Name = "A3_Low_DialOnAlarmCheckBox"
        Me.A3_Low_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A3_Low_DialOnAlarmCheckBox.TabIndex = 289
        Me.A3_Low_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        Me.A3_CurHigh_AlarmEnableCheckBox.AutoSize = True
        Me.A3_CurHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 159)
        Me.A3_CurHigh_AlarmEnableCheckBox.Name = "A3_CurHigh_AlarmEnableCheckBox"
        Me.A3_CurHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A3_CurHigh_AlarmEnableCheckBox.TabIndex = 271
        Me.A3_CurHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        Me.A3_Low_AlarmEnableCheckBox.AutoSize = True
        Me.A3_Low_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 209)
        Me.A3_Low_AlarmEnableCheckBox.Name = "A3_Low_AlarmEnableCheckBox"
        Me.A3_Low_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A3_Low_AlarmEnableCheckBox.TabIndex = 288
        Me.A3_Low_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        Me.A3_CurHigh_DialOnAlarmCheckBox.AutoSize = True
        Me.A3_CurHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 159)
        Me.A3_CurHigh_DialOnAlarmCheckBox.Name = "A3_CurHigh_DialOnAlarmCheckBox"
        Me.A3_CurHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A3_CurHigh_DialOnAlarmCheckBox.TabIndex = 272
        Me.A3_CurHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        Me.A3_NAHigh_ClearButton.Location = New System.Drawing.Point(328, 178)
        Me.A3_NAHigh_ClearButton.Name = "A3_NAHigh_ClearButton"
        Me.A3_NAHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A3_NAHigh_ClearButton.TabIndex = 287
        Me.A3_NAHigh_ClearButton.Text = "X"
        Me.A3_NAHigh_ClearButton.UseVisualStyleBackColor = True
        Me.A3_CurHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A3_CurHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 159)
        Me.A3_CurHigh_AlarmStatusPictureBox.Name = "A3_CurHigh_AlarmStatusPictureBox"
        Me.A3_CurHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A3_CurHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A3_CurHigh_AlarmStatusPictureBox.TabIndex = 273
        Me.A3_CurHigh_AlarmStatusPictureBox.TabStop = False
        Me.A3_NAHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A3_NAHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 183)
        Me.A3_NAHigh_AlarmStatusPictureBox.Name = "A3_NAHigh_AlarmStatusPictureBox"
        Me.A3_NAHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A3_NAHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A3_NAHigh_AlarmStatusPictureBox.TabIndex = 286
        Me.A3_NAHigh_AlarmStatusPictureBox.TabStop = False
        Me.A3_CurHigh_ClearButton.Location = New System.Drawing.Point(328, 154)
        Me.A3_CurHigh_ClearButton.Name = "A3_CurHigh_ClearButton"
        Me.A3_CurHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A3_CurHigh_ClearButton.TabIndex = 274
        Me.A3_CurHigh_ClearButton.Text = "X"
        Me.A3_CurHigh_ClearButton.UseVisualStyleBackColor = True
        Me.A3_NAHigh_DialOnAlarmCheckBox.AutoSize = True
        Me.A3_NAHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 183)
        Me.A3_NAHigh_DialOnAlarmCheckBox.Name = "A3_NAHigh_DialOnAlarmCheckBox"
        Me.A3_NAHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A3_NAHigh_DialOnAlarmCheckBox.TabIndex = 285
        Me.A3_NAHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        Me.A3_Low_ThresholdNUD.Location = New System.Drawing.Point(65, 207)
        Me.A3_Low_ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.A3_Low_ThresholdNUD.Name = "A3_Low_ThresholdNUD"
        Me.A3_Low_ThresholdNUD.Size = New System.Drawing.Size(58, 20)
        Me.A3_Low_ThresholdNUD.TabIndex = 275
        Me.A3_Low_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.A3_NAHigh_AlarmEnableCheckBox.AutoSize = True
        Me.A3_NAHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 183)
        Me.A3_NAHigh_AlarmEnableCheckBox.Name = "A3_NAHigh_AlarmEnableCheckBox"
        Me.A3_NAHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A3_NAHigh_AlarmEnableCheckBox.TabIndex = 284
        Me.A3_NAHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        Me.Label219.AutoSize = True
        Me.Label219.Location = New System.Drawing.Point(451, 105)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(59, 13)
        Me.Label219.TabIndex = 276
        Me.Label219.Text = "Alarm Time"
        Me.PictureBox21.Image = My.Resources.Resources.Alarm_Icons_Profile_Low2Normal
        Me.PictureBox21.Location = New System.Drawing.Point(194, 255)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox21.TabIndex = 283
        Me.PictureBox21.TabStop = False
        Me.A3_High_AlarmTimeLabel.AutoSize = True
        Me.A3_High_AlarmTimeLabel.Location = New System.Drawing.Point(437, 135)
        Me.A3_High_AlarmTimeLabel.Name = "A3_High_AlarmTimeLabel"
        Me.A3_High_AlarmTimeLabel.Size = New System.Drawing.Size(83, 13)
        Me.A3_High_AlarmTimeLabel.TabIndex = 277
        Me.A3_High_AlarmTimeLabel.Text = "22/12/24 20:33"
        Me.PictureBox22.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyLow
        Me.PictureBox22.Location = New System.Drawing.Point(194, 231)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox22.TabIndex = 282
        Me.PictureBox22.TabStop = False
        Me.PictureBox23.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2High
        Me.PictureBox23.Location = New System.Drawing.Point(194, 133)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox23.TabIndex = 278
        Me.PictureBox23.TabStop = False
        Me.PictureBox24.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2Low
        Me.PictureBox24.Location = New System.Drawing.Point(194, 207)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox24.TabIndex = 281
        Me.PictureBox24.TabStop = False
        Me.PictureBox25.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyHigh
        Me.PictureBox25.Location = New System.Drawing.Point(194, 157)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox25.TabIndex = 279
        Me.PictureBox25.TabStop = False
        Me.PictureBox26.Image = My.Resources.Resources.Alarm_Icons_Profile_High2Normal
        Me.PictureBox26.Location = New System.Drawing.Point(194, 181)
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox26.TabIndex = 280
        Me.PictureBox26.TabStop = False
        Me.N4_Channels_A4Tab.BackColor = System.Drawing.Color.Transparent
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_OffsetUnitLabel)
        Me.N4_Channels_A4Tab.Controls.Add(Me.Label255)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_OffsetNUD)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_StoredPointsLabel)
        Me.N4_Channels_A4Tab.Controls.Add(Me.Label254)
        Me.N4_Channels_A4Tab.Controls.Add(Me.Label239)
        Me.N4_Channels_A4Tab.Controls.Add(Me.Label241)
        Me.N4_Channels_A4Tab.Controls.Add(Me.Label242)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_RateComboBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_RangeTextBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_UnitComboBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_LiveLabel)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_Low_ThresholdUnitLabel)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_High_ThresholdUnitLabel)
        Me.N4_Channels_A4Tab.Controls.Add(Me.Label211)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_Low_AlarmTimeLabel)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_High_ThresholdNUD)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_NALow_ClearButton)
        Me.N4_Channels_A4Tab.Controls.Add(Me.Label220)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_NALow_AlarmStatusPictureBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.Label221)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_NALow_DialOnAlarmCheckBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.Label222)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_NALow_AlarmEnableCheckBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.Label223)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_CurLow_ClearButton)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_CurLow_AlarmStatusPictureBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_CurLow_DialOnAlarmCheckBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_High_AlarmEnableCheckBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_CurLow_AlarmEnableCheckBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_High_DialOnAlarmCheckBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_Low_ClearButton)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_High_AlarmStatusPictureBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_Low_AlarmStatusPictureBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_High_ClearButton)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_Low_DialOnAlarmCheckBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_CurHigh_AlarmEnableCheckBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_Low_AlarmEnableCheckBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_CurHigh_DialOnAlarmCheckBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_NAHigh_ClearButton)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_CurHigh_AlarmStatusPictureBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_NAHigh_AlarmStatusPictureBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_CurHigh_ClearButton)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_NAHigh_DialOnAlarmCheckBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_Low_ThresholdNUD)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_NAHigh_AlarmEnableCheckBox)
        Me.N4_Channels_A4Tab.Controls.Add(Me.Label226)
        Me.N4_Channels_A4Tab.Controls.Add(Me.PictureBox27)
        Me.N4_Channels_A4Tab.Controls.Add(Me.A4_High_AlarmTimeLabel)
        Me.N4_Channels_A4Tab.Controls.Add(Me.PictureBox28)
        Me.N4_Channels_A4Tab.Controls.Add(Me.PictureBox29)
        Me.N4_Channels_A4Tab.Controls.Add(Me.PictureBox30)
        Me.N4_Channels_A4Tab.Controls.Add(Me.PictureBox31)
        Me.N4_Channels_A4Tab.Controls.Add(Me.PictureBox32)
        Me.N4_Channels_A4Tab.Location = New System.Drawing.Point(4, 22)
        Me.N4_Channels_A4Tab.Name = "N4_Channels_A4Tab"
        Me.N4_Channels_A4Tab.Padding = New System.Windows.Forms.Padding(3)
        Me.N4_Channels_A4Tab.Size = New System.Drawing.Size(582, 292)
        Me.N4_Channels_A4Tab.TabIndex = 4
        Me.N4_Channels_A4Tab.Text = "A4"
        Me.A4_OffsetUnitLabel.AutoSize = True
        Me.A4_OffsetUnitLabel.Location = New System.Drawing.Point(172, 37)
        Me.A4_OffsetUnitLabel.Name = "A4_OffsetUnitLabel"
        Me.A4_OffsetUnitLabel.Size = New System.Drawing.Size(12, 13)
        Me.A4_OffsetUnitLabel.TabIndex = 357
        Me.A4_OffsetUnitLabel.Text = "x"
        Me.Label255.Location = New System.Drawing.Point(25, 37)
        Me.Label255.Name = "Label255"
        Me.Label255.Size = New System.Drawing.Size(77, 13)
        Me.Label255.TabIndex = 356
        Me.Label255.Text = "Offset:"
        Me.Label255.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.A4_OffsetNUD.Location = New System.Drawing.Point(108, 35)
        Me.A4_OffsetNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.A4_OffsetNUD.Name = "A4_OffsetNUD"
        Me.A4_OffsetNUD.Size = New System.Drawing.Size(58, 20)
        Me.A4_OffsetNUD.TabIndex = 355
        Me.A4_OffsetNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.A4_StoredPointsLabel.AutoSize = True
        Me.A4_StoredPointsLabel.Location = New System.Drawing.Point(328, 37)
        Me.A4_StoredPointsLabel.Name = "A4_StoredPointsLabel"
        Me.A4_StoredPointsLabel.Size = New System.Drawing.Size(12, 13)
        Me.A4_StoredPointsLabel.TabIndex = 354
        Me.A4_StoredPointsLabel.Text = "x"
        Me.Label254.Location = New System.Drawing.Point(245, 37)
        Me.Label254.Name = "Label254"
        Me.Label254.Size = New System.Drawing.Size(77, 13)
        Me.Label254.TabIndex = 353
        Me.Label254.Text = "Stored points:"
        Me.Label254.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label239.Location = New System.Drawing.Point(245, 11)
        Me.Label239.Name = "Label239"
        Me.Label239.Size = New System.Drawing.Size(77, 13)
        Me.Label239.TabIndex = 352
        Me.Label239.Text = "Rate:"
        Me.Label239.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label241.Location = New System.Drawing.Point(25, 63)
        Me.Label241.Name = "Label241"
        Me.Label241.Size = New System.Drawing.Size(77, 13)
        Me.Label241.TabIndex = 351
        Me.Label241.Text = "Live:"
        Me.Label241.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label242.Location = New System.Drawing.Point(25, 11)
        Me.Label242.Name = "Label242"
        Me.Label242.Size = New System.Drawing.Size(77, 13)
        Me.Label242.TabIndex = 347
        Me.Label242.Text = "Range:"
        Me.Label242.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.A4_RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.A4_RateComboBox.FormattingEnabled = True
        Me.A4_RateComboBox.Location = New System.Drawing.Point(328, 8)
        Me.A4_RateComboBox.Name = "A4_RateComboBox"
        Me.A4_RateComboBox.Size = New System.Drawing.Size(62, 21)
        Me.A4_RateComboBox.TabIndex = 348
        Me.A4_RangeTextBox.Location = New System.Drawing.Point(108, 8)
        Me.A4_RangeTextBox.Name = "A4_RangeTextBox"
        Me.A4_RangeTextBox.Size = New System.Drawing.Size(52, 20)
        Me.A4_RangeTextBox.TabIndex = 349
        Me.A4_UnitComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.A4_UnitComboBox.FormattingEnabled = True
        Me.A4_UnitComboBox.Location = New System.Drawing.Point(166, 8)
        Me.A4_UnitComboBox.Name = "A4_UnitComboBox"
        Me.A4_UnitComboBox.Size = New System.Drawing.Size(62, 21)
        Me.A4_UnitComboBox.TabIndex = 350
        Me.A4_LiveLabel.AutoSize = True
        Me.A4_LiveLabel.Location = New System.Drawing.Point(108, 63)
        Me.A4_LiveLabel.Name = "A4_LiveLabel"
        Me.A4_LiveLabel.Size = New System.Drawing.Size(12, 13)
        Me.A4_LiveLabel.TabIndex = 346
        Me.A4_LiveLabel.Text = "x"
        Me.A4_Low_ThresholdUnitLabel.AutoSize = True
        Me.A4_Low_ThresholdUnitLabel.Location = New System.Drawing.Point(130, 209)
        Me.A4_Low_ThresholdUnitLabel.Name = "A4_Low_ThresholdUnitLabel"
        Me.A4_Low_ThresholdUnitLabel.Size = New System.Drawing.Size(12, 13)
        Me.A4_Low_ThresholdUnitLabel.TabIndex = 344
        Me.A4_Low_ThresholdUnitLabel.Text = "x"
        Me.A4_High_ThresholdUnitLabel.AutoSize = True
        Me.A4_High_ThresholdUnitLabel.Location = New System.Drawing.Point(129, 135)
        Me.A4_High_ThresholdUnitLabel.Name = "A4_High_ThresholdUnitLabel"
        Me.A4_High_ThresholdUnitLabel.Size = New System.Drawing.Size(12, 13)
        Me.A4_High_ThresholdUnitLabel.TabIndex = 343
        Me.A4_High_ThresholdUnitLabel.Text = "x"
        Me.Label211.AutoSize = True
        Me.Label211.Location = New System.Drawing.Point(214, 105)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(40, 13)
        Me.Label211.TabIndex = 302
        Me.Label211.Text = "Enable"
        Me.Label211.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.A4_Low_AlarmTimeLabel.AutoSize = True
        Me.A4_Low_AlarmTimeLabel.Location = New System.Drawing.Point(437, 209)
        Me.A4_Low_AlarmTimeLabel.Name = "A4_Low_AlarmTimeLabel"
        Me.A4_Low_AlarmTimeLabel.Size = New System.Drawing.Size(12, 13)
        Me.A4_Low_AlarmTimeLabel.TabIndex = 342
        Me.A4_Low_AlarmTimeLabel.Text = "x"
        Me.A4_High_ThresholdNUD.Location = New System.Drawing.Point(65, 133)
        Me.A4_High_ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.A4_High_ThresholdNUD.Name = "A4_High_ThresholdNUD"
        Me.A4_High_ThresholdNUD.Size = New System.Drawing.Size(58, 20)
        Me.A4_High_ThresholdNUD.TabIndex = 301
        Me.A4_High_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.A4_NALow_ClearButton.Location = New System.Drawing.Point(328, 252)
        Me.A4_NALow_ClearButton.Name = "A4_NALow_ClearButton"
        Me.A4_NALow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A4_NALow_ClearButton.TabIndex = 341
        Me.A4_NALow_ClearButton.Text = "X"
        Me.A4_NALow_ClearButton.UseVisualStyleBackColor = True
        Me.Label220.AutoSize = True
        Me.Label220.Location = New System.Drawing.Point(94, 105)
        Me.Label220.Name = "Label220"
        Me.Label220.Size = New System.Drawing.Size(54, 13)
        Me.Label220.TabIndex = 303
        Me.Label220.Text = LV_THRESHOLD
        Me.A4_NALow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A4_NALow_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 257)
        Me.A4_NALow_AlarmStatusPictureBox.Name = "A4_NALow_AlarmStatusPictureBox"
        Me.A4_NALow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A4_NALow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A4_NALow_AlarmStatusPictureBox.TabIndex = 340
        Me.A4_NALow_AlarmStatusPictureBox.TabStop = False
        Me.Label221.AutoSize = True
        Me.Label221.Location = New System.Drawing.Point(272, 98)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(37, 26)
        Me.Label221.TabIndex = 304
        Me.Label221.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.Label221.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.A4_NALow_DialOnAlarmCheckBox.AutoSize = True
        Me.A4_NALow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 257)
        Me.A4_NALow_DialOnAlarmCheckBox.Name = "A4_NALow_DialOnAlarmCheckBox"
        Me.A4_NALow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A4_NALow_DialOnAlarmCheckBox.TabIndex = 339
        Me.A4_NALow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        Me.Label222.AutoSize = True
        Me.Label222.Location = New System.Drawing.Point(381, 98)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(40, 26)
        Me.Label222.TabIndex = 306
        Me.Label222.Text = "Dial on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "alarm"
        Me.Label222.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.A4_NALow_AlarmEnableCheckBox.AutoSize = True
        Me.A4_NALow_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 257)
        Me.A4_NALow_AlarmEnableCheckBox.Name = "A4_NALow_AlarmEnableCheckBox"
        Me.A4_NALow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A4_NALow_AlarmEnableCheckBox.TabIndex = 338
        Me.A4_NALow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        Me.Label223.AutoSize = True
        Me.Label223.Location = New System.Drawing.Point(328, 105)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(31, 13)
        Me.Label223.TabIndex = 305
        Me.Label223.Text = "Clear"
        Me.A4_CurLow_ClearButton.Location = New System.Drawing.Point(328, 228)
        Me.A4_CurLow_ClearButton.Name = "A4_CurLow_ClearButton"
        Me.A4_CurLow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A4_CurLow_ClearButton.TabIndex = 337
        Me.A4_CurLow_ClearButton.Text = "X"
        Me.A4_CurLow_ClearButton.UseVisualStyleBackColor = True
        Me.A4_CurLow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A4_CurLow_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 233)
        Me.A4_CurLow_AlarmStatusPictureBox.Name = "A4_CurLow_AlarmStatusPictureBox"
        Me.A4_CurLow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A4_CurLow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A4_CurLow_AlarmStatusPictureBox.TabIndex = 336
        Me.A4_CurLow_AlarmStatusPictureBox.TabStop = False
        Me.A4_CurLow_DialOnAlarmCheckBox.AutoSize = True
        Me.A4_CurLow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 233)
        Me.A4_CurLow_DialOnAlarmCheckBox.Name = "A4_CurLow_DialOnAlarmCheckBox"
        Me.A4_CurLow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A4_CurLow_DialOnAlarmCheckBox.TabIndex = 335
        Me.A4_CurLow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        Me.A4_High_AlarmEnableCheckBox.AutoSize = True
        Me.A4_High_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 135)
        Me.A4_High_AlarmEnableCheckBox.Name = "A4_High_AlarmEnableCheckBox"
        Me.A4_High_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A4_High_AlarmEnableCheckBox.TabIndex = 309
        Me.A4_High_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        Me.A4_CurLow_AlarmEnableCheckBox.AutoSize = True
        Me.A4_CurLow_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 233)
        Me.A4_CurLow_AlarmEnableCheckBox.Name = "A4_CurLow_AlarmEnableCheckBox"
        Me.A4_CurLow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A4_CurLow_AlarmEnableCheckBox.TabIndex = 334
        Me.A4_CurLow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        Me.A4_High_DialOnAlarmCheckBox.AutoSize = True
        Me.A4_High_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 135)
        Me.A4_High_DialOnAlarmCheckBox.Name = "A4_High_DialOnAlarmCheckBox"
        Me.A4_High_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A4_High_DialOnAlarmCheckBox.TabIndex = 310
        Me.A4_High_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        Me.A4_Low_ClearButton.Location = New System.Drawing.Point(328, 204)
        Me.A4_Low_ClearButton.Name = "A4_Low_ClearButton"
        Me.A4_Low_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A4_Low_ClearButton.TabIndex = 333
        Me.A4_Low_ClearButton.Text = "X"
        Me.A4_Low_ClearButton.UseVisualStyleBackColor = True
        Me.A4_High_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A4_High_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 135)
        Me.A4_High_AlarmStatusPictureBox.Name = "A4_High_AlarmStatusPictureBox"
        Me.A4_High_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A4_High_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A4_High_AlarmStatusPictureBox.TabIndex = 311
        Me.A4_High_AlarmStatusPictureBox.TabStop = False
        Me.A4_Low_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A4_Low_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 209)
        Me.A4_Low_AlarmStatusPictureBox.Name = "A4_Low_AlarmStatusPictureBox"
        Me.A4_Low_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A4_Low_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A4_Low_AlarmStatusPictureBox.TabIndex = 332
        Me.A4_Low_AlarmStatusPictureBox.TabStop = False
        Me.A4_High_ClearButton.Location = New System.Drawing.Point(328, 130)
        Me.A4_High_ClearButton.Name = "A4_High_ClearButton"
        Me.A4_High_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A4_High_ClearButton.TabIndex = 312
        Me.A4_High_ClearButton.Text = "X"
        Me.A4_High_ClearButton.UseVisualStyleBackColor = True
        Me.A4_Low_DialOnAlarmCheckBox.AutoSize = True
        Me.A4_Low_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 209)
        Me.A4_Low_DialOnAlarmCheckBox.Name = "A4_Low_DialOnAlarmCheckBox"
        Me.A4_Low_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A4_Low_DialOnAlarmCheckBox.TabIndex = 331
        Me.A4_Low_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        Me.A4_CurHigh_AlarmEnableCheckBox.AutoSize = True
        Me.A4_CurHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 159)
        Me.A4_CurHigh_AlarmEnableCheckBox.Name = "A4_CurHigh_AlarmEnableCheckBox"
        Me.A4_CurHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A4_CurHigh_AlarmEnableCheckBox.TabIndex = 313
        Me.A4_CurHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        Me.A4_Low_AlarmEnableCheckBox.AutoSize = True
        Me.A4_Low_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 209)
        Me.A4_Low_AlarmEnableCheckBox.Name = "A4_Low_AlarmEnableCheckBox"
        Me.A4_Low_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A4_Low_AlarmEnableCheckBox.TabIndex = 330
        Me.A4_Low_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        Me.A4_CurHigh_DialOnAlarmCheckBox.AutoSize = True
        Me.A4_CurHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 159)
        Me.A4_CurHigh_DialOnAlarmCheckBox.Name = "A4_CurHigh_DialOnAlarmCheckBox"
        Me.A4_CurHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A4_CurHigh_DialOnAlarmCheckBox.TabIndex = 314
        Me.A4_CurHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        Me.A4_NAHigh_ClearButton.Location = New System.Drawing.Point(328, 178)
        Me.A4_NAHigh_ClearButton.Name = "A4_NAHigh_ClearButton"
        Me.A4_NAHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A4_NAHigh_ClearButton.TabIndex = 329
        Me.A4_NAHigh_ClearButton.Text = "X"
        Me.A4_NAHigh_ClearButton.UseVisualStyleBackColor = True
        Me.A4_CurHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A4_CurHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 159)
        Me.A4_CurHigh_AlarmStatusPictureBox.Name = "A4_CurHigh_AlarmStatusPictureBox"
        Me.A4_CurHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A4_CurHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A4_CurHigh_AlarmStatusPictureBox.TabIndex = 315
        Me.A4_CurHigh_AlarmStatusPictureBox.TabStop = False
        Me.A4_NAHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.A4_NAHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 183)
        Me.A4_NAHigh_AlarmStatusPictureBox.Name = "A4_NAHigh_AlarmStatusPictureBox"
        Me.A4_NAHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.A4_NAHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.A4_NAHigh_AlarmStatusPictureBox.TabIndex = 328
        Me.A4_NAHigh_AlarmStatusPictureBox.TabStop = False
        Me.A4_CurHigh_ClearButton.Location = New System.Drawing.Point(328, 154)
        Me.A4_CurHigh_ClearButton.Name = "A4_CurHigh_ClearButton"
        Me.A4_CurHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.A4_CurHigh_ClearButton.TabIndex = 316
        Me.A4_CurHigh_ClearButton.Text = "X"
        Me.A4_CurHigh_ClearButton.UseVisualStyleBackColor = True
        Me.A4_NAHigh_DialOnAlarmCheckBox.AutoSize = True
        Me.A4_NAHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 183)
        Me.A4_NAHigh_DialOnAlarmCheckBox.Name = "A4_NAHigh_DialOnAlarmCheckBox"
        Me.A4_NAHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A4_NAHigh_DialOnAlarmCheckBox.TabIndex = 327
        Me.A4_NAHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        Me.A4_Low_ThresholdNUD.Location = New System.Drawing.Point(65, 207)
        Me.A4_Low_ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.A4_Low_ThresholdNUD.Name = "A4_Low_ThresholdNUD"
        Me.A4_Low_ThresholdNUD.Size = New System.Drawing.Size(58, 20)
        Me.A4_Low_ThresholdNUD.TabIndex = 317
        Me.A4_Low_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.A4_NAHigh_AlarmEnableCheckBox.AutoSize = True
        Me.A4_NAHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 183)
        Me.A4_NAHigh_AlarmEnableCheckBox.Name = "A4_NAHigh_AlarmEnableCheckBox"
        Me.A4_NAHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.A4_NAHigh_AlarmEnableCheckBox.TabIndex = 326
        Me.A4_NAHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        Me.Label226.AutoSize = True
        Me.Label226.Location = New System.Drawing.Point(451, 105)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(59, 13)
        Me.Label226.TabIndex = 318
        Me.Label226.Text = "Alarm Time"
        Me.PictureBox27.Image = My.Resources.Resources.Alarm_Icons_Profile_Low2Normal
        Me.PictureBox27.Location = New System.Drawing.Point(194, 255)
        Me.PictureBox27.Name = "PictureBox27"
        Me.PictureBox27.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox27.TabIndex = 325
        Me.PictureBox27.TabStop = False
        Me.A4_High_AlarmTimeLabel.AutoSize = True
        Me.A4_High_AlarmTimeLabel.Location = New System.Drawing.Point(437, 135)
        Me.A4_High_AlarmTimeLabel.Name = "A4_High_AlarmTimeLabel"
        Me.A4_High_AlarmTimeLabel.Size = New System.Drawing.Size(83, 13)
        Me.A4_High_AlarmTimeLabel.TabIndex = 319
        Me.A4_High_AlarmTimeLabel.Text = "22/12/24 20:33"
        Me.PictureBox28.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyLow
        Me.PictureBox28.Location = New System.Drawing.Point(194, 231)
        Me.PictureBox28.Name = "PictureBox28"
        Me.PictureBox28.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox28.TabIndex = 324
        Me.PictureBox28.TabStop = False
        Me.PictureBox29.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2High
        Me.PictureBox29.Location = New System.Drawing.Point(194, 133)
        Me.PictureBox29.Name = "PictureBox29"
        Me.PictureBox29.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox29.TabIndex = 320
        Me.PictureBox29.TabStop = False
        Me.PictureBox30.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2Low
        Me.PictureBox30.Location = New System.Drawing.Point(194, 207)
        Me.PictureBox30.Name = "PictureBox30"
        Me.PictureBox30.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox30.TabIndex = 323
        Me.PictureBox30.TabStop = False
        Me.PictureBox31.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyHigh
        Me.PictureBox31.Location = New System.Drawing.Point(194, 157)
        Me.PictureBox31.Name = "PictureBox31"
        Me.PictureBox31.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox31.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox31.TabIndex = 321
        Me.PictureBox31.TabStop = False
        Me.PictureBox32.Image = My.Resources.Resources.Alarm_Icons_Profile_High2Normal
        Me.PictureBox32.Location = New System.Drawing.Point(194, 181)
        Me.PictureBox32.Name = "PictureBox32"
        Me.PictureBox32.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox32.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox32.TabIndex = 322
        Me.PictureBox32.TabStop = False
        Me.N4_Channels_DFTab.BackColor = System.Drawing.Color.Transparent
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_StoredPointsLabel)
        Me.N4_Channels_DFTab.Controls.Add(Me.Label284)
        Me.N4_Channels_DFTab.Controls.Add(Me.Label286)
        Me.N4_Channels_DFTab.Controls.Add(Me.Label292)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_Low_ThresholdUnitLabel)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_High_ThresholdUnitLabel)
        Me.N4_Channels_DFTab.Controls.Add(Me.Label299)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_RateComboBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_RangeTextBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_UnitComboBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.Label300)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_Low_AlarmTimeLabel)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_High_ThresholdNUD)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_NALow_ClearButton)
        Me.N4_Channels_DFTab.Controls.Add(Me.Label308)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_NALow_AlarmStatusPictureBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.Label309)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_NALow_DialOnAlarmCheckBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.Label310)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_NALow_AlarmEnableCheckBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.Label311)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_CurLow_ClearButton)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_CurLow_AlarmStatusPictureBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_LiveLabel)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_CurLow_DialOnAlarmCheckBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_High_AlarmEnableCheckBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_CurLow_AlarmEnableCheckBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_High_DialOnAlarmCheckBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_Low_ClearButton)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_High_AlarmStatusPictureBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_Low_AlarmStatusPictureBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_High_ClearButton)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_Low_DialOnAlarmCheckBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_CurHigh_AlarmEnableCheckBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_Low_AlarmEnableCheckBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_CurHigh_DialOnAlarmCheckBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_NAHigh_ClearButton)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_CurHigh_AlarmStatusPictureBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_NAHigh_AlarmStatusPictureBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_CurHigh_ClearButton)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_NAHigh_DialOnAlarmCheckBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_Low_ThresholdNUD)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_NAHigh_AlarmEnableCheckBox)
        Me.N4_Channels_DFTab.Controls.Add(Me.Label313)
        Me.N4_Channels_DFTab.Controls.Add(Me.PictureBox57)
        Me.N4_Channels_DFTab.Controls.Add(Me.DF_High_AlarmTimeLabel)
        Me.N4_Channels_DFTab.Controls.Add(Me.PictureBox58)
        Me.N4_Channels_DFTab.Controls.Add(Me.PictureBox59)
        Me.N4_Channels_DFTab.Controls.Add(Me.PictureBox60)
        Me.N4_Channels_DFTab.Controls.Add(Me.PictureBox61)
        Me.N4_Channels_DFTab.Controls.Add(Me.PictureBox62)
        Me.N4_Channels_DFTab.Location = New System.Drawing.Point(4, 22)
        Me.N4_Channels_DFTab.Name = "N4_Channels_DFTab"
        Me.N4_Channels_DFTab.Padding = New System.Windows.Forms.Padding(3)
        Me.N4_Channels_DFTab.Size = New System.Drawing.Size(582, 292)
        Me.N4_Channels_DFTab.TabIndex = 9
        Me.N4_Channels_DFTab.Text = "Der.Flow"
        Me.DF_StoredPointsLabel.AutoSize = True
        Me.DF_StoredPointsLabel.Location = New System.Drawing.Point(328, 37)
        Me.DF_StoredPointsLabel.Name = "DF_StoredPointsLabel"
        Me.DF_StoredPointsLabel.Size = New System.Drawing.Size(12, 13)
        Me.DF_StoredPointsLabel.TabIndex = 284
        Me.DF_StoredPointsLabel.Text = "x"
        Me.Label284.Location = New System.Drawing.Point(245, 37)
        Me.Label284.Name = "Label284"
        Me.Label284.Size = New System.Drawing.Size(77, 13)
        Me.Label284.TabIndex = 283
        Me.Label284.Text = "Stored points:"
        Me.Label284.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label286.Location = New System.Drawing.Point(245, 11)
        Me.Label286.Name = "Label286"
        Me.Label286.Size = New System.Drawing.Size(77, 13)
        Me.Label286.TabIndex = 282
        Me.Label286.Text = "Rate:"
        Me.Label286.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label292.Location = New System.Drawing.Point(25, 63)
        Me.Label292.Name = "Label292"
        Me.Label292.Size = New System.Drawing.Size(77, 13)
        Me.Label292.TabIndex = 281
        Me.Label292.Text = "Live:"
        Me.Label292.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.DF_Low_ThresholdUnitLabel.AutoSize = True
        Me.DF_Low_ThresholdUnitLabel.Location = New System.Drawing.Point(130, 209)
        Me.DF_Low_ThresholdUnitLabel.Name = "DF_Low_ThresholdUnitLabel"
        Me.DF_Low_ThresholdUnitLabel.Size = New System.Drawing.Size(12, 13)
        Me.DF_Low_ThresholdUnitLabel.TabIndex = 280
        Me.DF_Low_ThresholdUnitLabel.Text = "x"
        Me.DF_High_ThresholdUnitLabel.AutoSize = True
        Me.DF_High_ThresholdUnitLabel.Location = New System.Drawing.Point(129, 135)
        Me.DF_High_ThresholdUnitLabel.Name = "DF_High_ThresholdUnitLabel"
    End Sub

#End Region

End Class
