Partial Class Form1
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart12()
        'DF_High_ThresholdUnitLabel
        '
        Me.DF_High_ThresholdUnitLabel.Size = New System.Drawing.Size(12, 13)
        Me.DF_High_ThresholdUnitLabel.TabIndex = 279
        Me.DF_High_ThresholdUnitLabel.Text = "x"
        '
        'Label299
        '
        Me.Label299.Location = New System.Drawing.Point(25, 11)
        Me.Label299.Name = "Label299"
        Me.Label299.Size = New System.Drawing.Size(77, 13)
        Me.Label299.TabIndex = 275
        Me.Label299.Text = "Range:"
        Me.Label299.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DF_RateComboBox
        '
        Me.DF_RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DF_RateComboBox.FormattingEnabled = True
        Me.DF_RateComboBox.Location = New System.Drawing.Point(328, 8)
        Me.DF_RateComboBox.Name = "DF_RateComboBox"
        Me.DF_RateComboBox.Size = New System.Drawing.Size(62, 21)
        Me.DF_RateComboBox.TabIndex = 276
        '
        'DF_RangeTextBox
        '
        Me.DF_RangeTextBox.Location = New System.Drawing.Point(108, 8)
        Me.DF_RangeTextBox.Name = "DF_RangeTextBox"
        Me.DF_RangeTextBox.Size = New System.Drawing.Size(52, 20)
        Me.DF_RangeTextBox.TabIndex = 277
        '
        'DF_UnitComboBox
        '
        Me.DF_UnitComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DF_UnitComboBox.FormattingEnabled = True
        Me.DF_UnitComboBox.Location = New System.Drawing.Point(166, 8)
        Me.DF_UnitComboBox.Name = "DF_UnitComboBox"
        Me.DF_UnitComboBox.Size = New System.Drawing.Size(62, 21)
        Me.DF_UnitComboBox.TabIndex = 278
        '
        'Label300
        '
        Me.Label300.AutoSize = True
        Me.Label300.Location = New System.Drawing.Point(214, 105)
        Me.Label300.Name = "Label300"
        Me.Label300.Size = New System.Drawing.Size(40, 13)
        Me.Label300.TabIndex = 235
        Me.Label300.Text = "Enable"
        Me.Label300.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DF_Low_AlarmTimeLabel
        '
        Me.DF_Low_AlarmTimeLabel.AutoSize = True
        Me.DF_Low_AlarmTimeLabel.Location = New System.Drawing.Point(437, 209)
        Me.DF_Low_AlarmTimeLabel.Name = "DF_Low_AlarmTimeLabel"
        Me.DF_Low_AlarmTimeLabel.Size = New System.Drawing.Size(12, 13)
        Me.DF_Low_AlarmTimeLabel.TabIndex = 274
        Me.DF_Low_AlarmTimeLabel.Text = "x"
        '
        'DF_High_ThresholdNUD
        '
        Me.DF_High_ThresholdNUD.Location = New System.Drawing.Point(65, 133)
        Me.DF_High_ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.DF_High_ThresholdNUD.Name = "DF_High_ThresholdNUD"
        Me.DF_High_ThresholdNUD.Size = New System.Drawing.Size(58, 20)
        Me.DF_High_ThresholdNUD.TabIndex = 234
        Me.DF_High_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DF_NALow_ClearButton
        '
        Me.DF_NALow_ClearButton.Location = New System.Drawing.Point(328, 252)
        Me.DF_NALow_ClearButton.Name = "DF_NALow_ClearButton"
        Me.DF_NALow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.DF_NALow_ClearButton.TabIndex = 273
        Me.DF_NALow_ClearButton.Text = "X"
        Me.DF_NALow_ClearButton.UseVisualStyleBackColor = True
        '
        'Label308
        '
        Me.Label308.AutoSize = True
        Me.Label308.Location = New System.Drawing.Point(94, 105)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(54, 13)
        Me.Label308.TabIndex = 236
        Me.Label308.Text = LV_THRESHOLD
        '
        'DF_NALow_AlarmStatusPictureBox
        '
        Me.DF_NALow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.DF_NALow_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 257)
        Me.DF_NALow_AlarmStatusPictureBox.Name = "DF_NALow_AlarmStatusPictureBox"
        Me.DF_NALow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.DF_NALow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.DF_NALow_AlarmStatusPictureBox.TabIndex = 272
        Me.DF_NALow_AlarmStatusPictureBox.TabStop = False
        '
        'Label309
        '
        Me.Label309.AutoSize = True
        Me.Label309.Location = New System.Drawing.Point(272, 98)
        Me.Label309.Name = "Label309"
        Me.Label309.Size = New System.Drawing.Size(37, 26)
        Me.Label309.TabIndex = 237
        Me.Label309.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.Label309.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DF_NALow_DialOnAlarmCheckBox
        '
        Me.DF_NALow_DialOnAlarmCheckBox.AutoSize = True
        Me.DF_NALow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 257)
        Me.DF_NALow_DialOnAlarmCheckBox.Name = "DF_NALow_DialOnAlarmCheckBox"
        Me.DF_NALow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.DF_NALow_DialOnAlarmCheckBox.TabIndex = 271
        Me.DF_NALow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'Label310
        '
        Me.Label310.AutoSize = True
        Me.Label310.Location = New System.Drawing.Point(381, 98)
        Me.Label310.Name = "Label310"
        Me.Label310.Size = New System.Drawing.Size(40, 26)
        Me.Label310.TabIndex = 239
        Me.Label310.Text = "Dial on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "alarm"
        Me.Label310.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DF_NALow_AlarmEnableCheckBox
        '
        Me.DF_NALow_AlarmEnableCheckBox.AutoSize = True
        Me.DF_NALow_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 257)
        Me.DF_NALow_AlarmEnableCheckBox.Name = "DF_NALow_AlarmEnableCheckBox"
        Me.DF_NALow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.DF_NALow_AlarmEnableCheckBox.TabIndex = 270
        Me.DF_NALow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Label311
        '
        Me.Label311.AutoSize = True
        Me.Label311.Location = New System.Drawing.Point(328, 105)
        Me.Label311.Name = "Label311"
        Me.Label311.Size = New System.Drawing.Size(31, 13)
        Me.Label311.TabIndex = 238
        Me.Label311.Text = "Clear"
        '
        'DF_CurLow_ClearButton
        '
        Me.DF_CurLow_ClearButton.Location = New System.Drawing.Point(328, 228)
        Me.DF_CurLow_ClearButton.Name = "DF_CurLow_ClearButton"
        Me.DF_CurLow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.DF_CurLow_ClearButton.TabIndex = 269
        Me.DF_CurLow_ClearButton.Text = "X"
        Me.DF_CurLow_ClearButton.UseVisualStyleBackColor = True
        '
        'DF_CurLow_AlarmStatusPictureBox
        '
        Me.DF_CurLow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.DF_CurLow_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 233)
        Me.DF_CurLow_AlarmStatusPictureBox.Name = "DF_CurLow_AlarmStatusPictureBox"
        Me.DF_CurLow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.DF_CurLow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.DF_CurLow_AlarmStatusPictureBox.TabIndex = 268
        Me.DF_CurLow_AlarmStatusPictureBox.TabStop = False
        '
        'DF_LiveLabel
        '
        Me.DF_LiveLabel.AutoSize = True
        Me.DF_LiveLabel.Location = New System.Drawing.Point(108, 63)
        Me.DF_LiveLabel.Name = "DF_LiveLabel"
        Me.DF_LiveLabel.Size = New System.Drawing.Size(12, 13)
        Me.DF_LiveLabel.TabIndex = 240
        Me.DF_LiveLabel.Text = "x"
        '
        'DF_CurLow_DialOnAlarmCheckBox
        '
        Me.DF_CurLow_DialOnAlarmCheckBox.AutoSize = True
        Me.DF_CurLow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 233)
        Me.DF_CurLow_DialOnAlarmCheckBox.Name = "DF_CurLow_DialOnAlarmCheckBox"
        Me.DF_CurLow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.DF_CurLow_DialOnAlarmCheckBox.TabIndex = 267
        Me.DF_CurLow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'DF_High_AlarmEnableCheckBox
        '
        Me.DF_High_AlarmEnableCheckBox.AutoSize = True
        Me.DF_High_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 135)
        Me.DF_High_AlarmEnableCheckBox.Name = "DF_High_AlarmEnableCheckBox"
        Me.DF_High_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.DF_High_AlarmEnableCheckBox.TabIndex = 241
        Me.DF_High_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'DF_CurLow_AlarmEnableCheckBox
        '
        Me.DF_CurLow_AlarmEnableCheckBox.AutoSize = True
        Me.DF_CurLow_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 233)
        Me.DF_CurLow_AlarmEnableCheckBox.Name = "DF_CurLow_AlarmEnableCheckBox"
        Me.DF_CurLow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.DF_CurLow_AlarmEnableCheckBox.TabIndex = 266
        Me.DF_CurLow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'DF_High_DialOnAlarmCheckBox
        '
        Me.DF_High_DialOnAlarmCheckBox.AutoSize = True
        Me.DF_High_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 135)
        Me.DF_High_DialOnAlarmCheckBox.Name = "DF_High_DialOnAlarmCheckBox"
        Me.DF_High_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.DF_High_DialOnAlarmCheckBox.TabIndex = 242
        Me.DF_High_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'DF_Low_ClearButton
        '
        Me.DF_Low_ClearButton.Location = New System.Drawing.Point(328, 204)
        Me.DF_Low_ClearButton.Name = "DF_Low_ClearButton"
        Me.DF_Low_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.DF_Low_ClearButton.TabIndex = 265
        Me.DF_Low_ClearButton.Text = "X"
        Me.DF_Low_ClearButton.UseVisualStyleBackColor = True
        '
        'DF_High_AlarmStatusPictureBox
        '
        Me.DF_High_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.DF_High_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 135)
        Me.DF_High_AlarmStatusPictureBox.Name = "DF_High_AlarmStatusPictureBox"
        Me.DF_High_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.DF_High_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.DF_High_AlarmStatusPictureBox.TabIndex = 243
        Me.DF_High_AlarmStatusPictureBox.TabStop = False
        '
        'DF_Low_AlarmStatusPictureBox
        '
        Me.DF_Low_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.DF_Low_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 209)
        Me.DF_Low_AlarmStatusPictureBox.Name = "DF_Low_AlarmStatusPictureBox"
        Me.DF_Low_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.DF_Low_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.DF_Low_AlarmStatusPictureBox.TabIndex = 264
        Me.DF_Low_AlarmStatusPictureBox.TabStop = False
        '
        'DF_High_ClearButton
        '
        Me.DF_High_ClearButton.Location = New System.Drawing.Point(328, 130)
        Me.DF_High_ClearButton.Name = "DF_High_ClearButton"
        Me.DF_High_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.DF_High_ClearButton.TabIndex = 244
        Me.DF_High_ClearButton.Text = "X"
        Me.DF_High_ClearButton.UseVisualStyleBackColor = True
        '
        'DF_Low_DialOnAlarmCheckBox
        '
        Me.DF_Low_DialOnAlarmCheckBox.AutoSize = True
        Me.DF_Low_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 209)
        Me.DF_Low_DialOnAlarmCheckBox.Name = "DF_Low_DialOnAlarmCheckBox"
        Me.DF_Low_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.DF_Low_DialOnAlarmCheckBox.TabIndex = 263
        Me.DF_Low_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'DF_CurHigh_AlarmEnableCheckBox
        '
        Me.DF_CurHigh_AlarmEnableCheckBox.AutoSize = True
        Me.DF_CurHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 159)
        Me.DF_CurHigh_AlarmEnableCheckBox.Name = "DF_CurHigh_AlarmEnableCheckBox"
        Me.DF_CurHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.DF_CurHigh_AlarmEnableCheckBox.TabIndex = 245
        Me.DF_CurHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'DF_Low_AlarmEnableCheckBox
        '
        Me.DF_Low_AlarmEnableCheckBox.AutoSize = True
        Me.DF_Low_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 209)
        Me.DF_Low_AlarmEnableCheckBox.Name = "DF_Low_AlarmEnableCheckBox"
        Me.DF_Low_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.DF_Low_AlarmEnableCheckBox.TabIndex = 262
        Me.DF_Low_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'DF_CurHigh_DialOnAlarmCheckBox
        '
        Me.DF_CurHigh_DialOnAlarmCheckBox.AutoSize = True
        Me.DF_CurHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 159)
        Me.DF_CurHigh_DialOnAlarmCheckBox.Name = "DF_CurHigh_DialOnAlarmCheckBox"
        Me.DF_CurHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.DF_CurHigh_DialOnAlarmCheckBox.TabIndex = 246
        Me.DF_CurHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'DF_NAHigh_ClearButton
        '
        Me.DF_NAHigh_ClearButton.Location = New System.Drawing.Point(328, 178)
        Me.DF_NAHigh_ClearButton.Name = "DF_NAHigh_ClearButton"
        Me.DF_NAHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.DF_NAHigh_ClearButton.TabIndex = 261
        Me.DF_NAHigh_ClearButton.Text = "X"
        Me.DF_NAHigh_ClearButton.UseVisualStyleBackColor = True
        '
        'DF_CurHigh_AlarmStatusPictureBox
        '
        Me.DF_CurHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.DF_CurHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 159)
        Me.DF_CurHigh_AlarmStatusPictureBox.Name = "DF_CurHigh_AlarmStatusPictureBox"
        Me.DF_CurHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.DF_CurHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.DF_CurHigh_AlarmStatusPictureBox.TabIndex = 247
        Me.DF_CurHigh_AlarmStatusPictureBox.TabStop = False
        '
        'DF_NAHigh_AlarmStatusPictureBox
        '
        Me.DF_NAHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.DF_NAHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 183)
        Me.DF_NAHigh_AlarmStatusPictureBox.Name = "DF_NAHigh_AlarmStatusPictureBox"
        Me.DF_NAHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.DF_NAHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.DF_NAHigh_AlarmStatusPictureBox.TabIndex = 260
        Me.DF_NAHigh_AlarmStatusPictureBox.TabStop = False
        '
        'DF_CurHigh_ClearButton
        '
        Me.DF_CurHigh_ClearButton.Location = New System.Drawing.Point(328, 154)
        Me.DF_CurHigh_ClearButton.Name = "DF_CurHigh_ClearButton"
        Me.DF_CurHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.DF_CurHigh_ClearButton.TabIndex = 248
        Me.DF_CurHigh_ClearButton.Text = "X"
        Me.DF_CurHigh_ClearButton.UseVisualStyleBackColor = True
        '
        'DF_NAHigh_DialOnAlarmCheckBox
        '
        Me.DF_NAHigh_DialOnAlarmCheckBox.AutoSize = True
        Me.DF_NAHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 183)
        Me.DF_NAHigh_DialOnAlarmCheckBox.Name = "DF_NAHigh_DialOnAlarmCheckBox"
        Me.DF_NAHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.DF_NAHigh_DialOnAlarmCheckBox.TabIndex = 259
        Me.DF_NAHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'DF_Low_ThresholdNUD
        '
        Me.DF_Low_ThresholdNUD.Location = New System.Drawing.Point(65, 207)
        Me.DF_Low_ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.DF_Low_ThresholdNUD.Name = "DF_Low_ThresholdNUD"
        Me.DF_Low_ThresholdNUD.Size = New System.Drawing.Size(58, 20)
        Me.DF_Low_ThresholdNUD.TabIndex = 249
        Me.DF_Low_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DF_NAHigh_AlarmEnableCheckBox
        '
        Me.DF_NAHigh_AlarmEnableCheckBox.AutoSize = True
        Me.DF_NAHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 183)
        Me.DF_NAHigh_AlarmEnableCheckBox.Name = "DF_NAHigh_AlarmEnableCheckBox"
        Me.DF_NAHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.DF_NAHigh_AlarmEnableCheckBox.TabIndex = 258
        Me.DF_NAHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Label313
        '
        Me.Label313.AutoSize = True
        Me.Label313.Location = New System.Drawing.Point(451, 105)
        Me.Label313.Name = "Label313"
        Me.Label313.Size = New System.Drawing.Size(59, 13)
        Me.Label313.TabIndex = 250
        Me.Label313.Text = "Alarm Time"
        '
        'PictureBox57
        '
        Me.PictureBox57.Image = My.Resources.Resources.Alarm_Icons_Profile_Low2Normal
        Me.PictureBox57.Location = New System.Drawing.Point(194, 255)
        Me.PictureBox57.Name = "PictureBox57"
        Me.PictureBox57.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox57.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox57.TabIndex = 257
        Me.PictureBox57.TabStop = False
        '
        'DF_High_AlarmTimeLabel
        '
        Me.DF_High_AlarmTimeLabel.AutoSize = True
        Me.DF_High_AlarmTimeLabel.Location = New System.Drawing.Point(437, 135)
        Me.DF_High_AlarmTimeLabel.Name = "DF_High_AlarmTimeLabel"
        Me.DF_High_AlarmTimeLabel.Size = New System.Drawing.Size(83, 13)
        Me.DF_High_AlarmTimeLabel.TabIndex = 251
        Me.DF_High_AlarmTimeLabel.Text = "22/12/24 20:33"
        '
        'PictureBox58
        '
        Me.PictureBox58.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyLow
        Me.PictureBox58.Location = New System.Drawing.Point(194, 231)
        Me.PictureBox58.Name = "PictureBox58"
        Me.PictureBox58.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox58.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox58.TabIndex = 256
        Me.PictureBox58.TabStop = False
        '
        'PictureBox59
        '
        Me.PictureBox59.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2High
        Me.PictureBox59.Location = New System.Drawing.Point(194, 133)
        Me.PictureBox59.Name = "PictureBox59"
        Me.PictureBox59.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox59.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox59.TabIndex = 252
        Me.PictureBox59.TabStop = False
        '
        'PictureBox60
        '
        Me.PictureBox60.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2Low
        Me.PictureBox60.Location = New System.Drawing.Point(194, 207)
        Me.PictureBox60.Name = "PictureBox60"
        Me.PictureBox60.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox60.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox60.TabIndex = 255
        Me.PictureBox60.TabStop = False
        '
        'PictureBox61
        '
        Me.PictureBox61.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyHigh
        Me.PictureBox61.Location = New System.Drawing.Point(194, 157)
        Me.PictureBox61.Name = "PictureBox61"
        Me.PictureBox61.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox61.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox61.TabIndex = 253
        Me.PictureBox61.TabStop = False
        '
        'PictureBox62
        '
        Me.PictureBox62.Image = My.Resources.Resources.Alarm_Icons_Profile_High2Normal
        Me.PictureBox62.Location = New System.Drawing.Point(194, 181)
        Me.PictureBox62.Name = "PictureBox62"
        Me.PictureBox62.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox62.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox62.TabIndex = 254
        Me.PictureBox62.TabStop = False
        '
        'N4_Channels_C1Tab
        '
        Me.N4_Channels_C1Tab.BackColor = System.Drawing.Color.Transparent
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_StoredPointsLabel)
        Me.N4_Channels_C1Tab.Controls.Add(Me.Label256)
        Me.N4_Channels_C1Tab.Controls.Add(Me.Label244)
        Me.N4_Channels_C1Tab.Controls.Add(Me.Label245)
        Me.N4_Channels_C1Tab.Controls.Add(Me.Label246)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_RateComboBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_RangeTextBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_UnitComboBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_LiveLabel)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_Low_ThresholdUnitLabel)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_High_ThresholdUnitLabel)
        Me.N4_Channels_C1Tab.Controls.Add(Me.Label218)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_Low_AlarmTimeLabel)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_High_ThresholdNUD)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_NALow_ClearButton)
        Me.N4_Channels_C1Tab.Controls.Add(Me.Label227)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_NALow_AlarmStatusPictureBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.Label228)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_NALow_DialOnAlarmCheckBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.Label229)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_NALow_AlarmEnableCheckBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.Label230)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_CurLow_ClearButton)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_CurLow_AlarmStatusPictureBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_CurLow_DialOnAlarmCheckBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_High_AlarmEnableCheckBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_CurLow_AlarmEnableCheckBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_High_DialOnAlarmCheckBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_Low_ClearButton)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_High_AlarmStatusPictureBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_Low_AlarmStatusPictureBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_High_ClearButton)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_Low_DialOnAlarmCheckBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_CurHigh_AlarmEnableCheckBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_Low_AlarmEnableCheckBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_CurHigh_DialOnAlarmCheckBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_NAHigh_ClearButton)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_CurHigh_AlarmStatusPictureBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_NAHigh_AlarmStatusPictureBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_CurHigh_ClearButton)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_NAHigh_DialOnAlarmCheckBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_Low_ThresholdNUD)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_NAHigh_AlarmEnableCheckBox)
        Me.N4_Channels_C1Tab.Controls.Add(Me.Label233)
        Me.N4_Channels_C1Tab.Controls.Add(Me.PictureBox33)
        Me.N4_Channels_C1Tab.Controls.Add(Me.C1_High_AlarmTimeLabel)
        Me.N4_Channels_C1Tab.Controls.Add(Me.PictureBox34)
        Me.N4_Channels_C1Tab.Controls.Add(Me.PictureBox35)
        Me.N4_Channels_C1Tab.Controls.Add(Me.PictureBox36)
        Me.N4_Channels_C1Tab.Controls.Add(Me.PictureBox37)
        Me.N4_Channels_C1Tab.Controls.Add(Me.PictureBox38)
        Me.N4_Channels_C1Tab.Location = New System.Drawing.Point(4, 22)
        Me.N4_Channels_C1Tab.Name = "N4_Channels_C1Tab"
        Me.N4_Channels_C1Tab.Size = New System.Drawing.Size(582, 292)
        Me.N4_Channels_C1Tab.TabIndex = 5
        Me.N4_Channels_C1Tab.Text = "Count 1"
        '
        'C1_StoredPointsLabel
        '
        Me.C1_StoredPointsLabel.AutoSize = True
        Me.C1_StoredPointsLabel.Location = New System.Drawing.Point(328, 37)
        Me.C1_StoredPointsLabel.Name = "C1_StoredPointsLabel"
        Me.C1_StoredPointsLabel.Size = New System.Drawing.Size(12, 13)
        Me.C1_StoredPointsLabel.TabIndex = 395
        Me.C1_StoredPointsLabel.Text = "x"
        '
        'Label256
        '
        Me.Label256.Location = New System.Drawing.Point(245, 37)
        Me.Label256.Name = "Label256"
        Me.Label256.Size = New System.Drawing.Size(77, 13)
        Me.Label256.TabIndex = 394
        Me.Label256.Text = "Stored points:"
        Me.Label256.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label244
        '
        Me.Label244.Location = New System.Drawing.Point(245, 11)
        Me.Label244.Name = "Label244"
        Me.Label244.Size = New System.Drawing.Size(77, 13)
        Me.Label244.TabIndex = 393
        Me.Label244.Text = "Rate:"
        Me.Label244.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label245
        '
        Me.Label245.Location = New System.Drawing.Point(25, 63)
        Me.Label245.Name = "Label245"
        Me.Label245.Size = New System.Drawing.Size(77, 13)
        Me.Label245.TabIndex = 392
        Me.Label245.Text = "Live:"
        Me.Label245.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label246
        '
        Me.Label246.Location = New System.Drawing.Point(25, 11)
        Me.Label246.Name = "Label246"
        Me.Label246.Size = New System.Drawing.Size(77, 13)
        Me.Label246.TabIndex = 388
        Me.Label246.Text = "1 pulse ="
        Me.Label246.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'C1_RateComboBox
        '
        Me.C1_RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C1_RateComboBox.FormattingEnabled = True
        Me.C1_RateComboBox.Location = New System.Drawing.Point(328, 8)
        Me.C1_RateComboBox.Name = "C1_RateComboBox"
        Me.C1_RateComboBox.Size = New System.Drawing.Size(62, 21)
        Me.C1_RateComboBox.TabIndex = 389
        '
        'C1_RangeTextBox
        '
        Me.C1_RangeTextBox.Location = New System.Drawing.Point(108, 8)
        Me.C1_RangeTextBox.Name = "C1_RangeTextBox"
        Me.C1_RangeTextBox.Size = New System.Drawing.Size(52, 20)
        Me.C1_RangeTextBox.TabIndex = 390
        '
        'C1_UnitComboBox
        '
        Me.C1_UnitComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C1_UnitComboBox.FormattingEnabled = True
        Me.C1_UnitComboBox.Location = New System.Drawing.Point(166, 8)
        Me.C1_UnitComboBox.Name = "C1_UnitComboBox"
        Me.C1_UnitComboBox.Size = New System.Drawing.Size(62, 21)
        Me.C1_UnitComboBox.TabIndex = 391
        '
        'C1_LiveLabel
        '
        Me.C1_LiveLabel.AutoSize = True
        Me.C1_LiveLabel.Location = New System.Drawing.Point(108, 63)
        Me.C1_LiveLabel.Name = "C1_LiveLabel"
        Me.C1_LiveLabel.Size = New System.Drawing.Size(12, 13)
        Me.C1_LiveLabel.TabIndex = 387
        Me.C1_LiveLabel.Text = "x"
        '
        'C1_Low_ThresholdUnitLabel
        '
        Me.C1_Low_ThresholdUnitLabel.AutoSize = True
        Me.C1_Low_ThresholdUnitLabel.Location = New System.Drawing.Point(130, 209)
        Me.C1_Low_ThresholdUnitLabel.Name = "C1_Low_ThresholdUnitLabel"
        Me.C1_Low_ThresholdUnitLabel.Size = New System.Drawing.Size(12, 13)
        Me.C1_Low_ThresholdUnitLabel.TabIndex = 386
        Me.C1_Low_ThresholdUnitLabel.Text = "x"
        '
        'C1_High_ThresholdUnitLabel
        '
        Me.C1_High_ThresholdUnitLabel.AutoSize = True
        Me.C1_High_ThresholdUnitLabel.Location = New System.Drawing.Point(129, 135)
        Me.C1_High_ThresholdUnitLabel.Name = "C1_High_ThresholdUnitLabel"
        Me.C1_High_ThresholdUnitLabel.Size = New System.Drawing.Size(12, 13)
        Me.C1_High_ThresholdUnitLabel.TabIndex = 385
        Me.C1_High_ThresholdUnitLabel.Text = "x"
        '
        'Label218
        '
        Me.Label218.AutoSize = True
        Me.Label218.Location = New System.Drawing.Point(214, 105)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(40, 13)
        Me.Label218.TabIndex = 344
        Me.Label218.Text = "Enable"
        Me.Label218.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C1_Low_AlarmTimeLabel
        '
        Me.C1_Low_AlarmTimeLabel.AutoSize = True
        Me.C1_Low_AlarmTimeLabel.Location = New System.Drawing.Point(437, 209)
        Me.C1_Low_AlarmTimeLabel.Name = "C1_Low_AlarmTimeLabel"
        Me.C1_Low_AlarmTimeLabel.Size = New System.Drawing.Size(12, 13)
        Me.C1_Low_AlarmTimeLabel.TabIndex = 384
        Me.C1_Low_AlarmTimeLabel.Text = "x"
        '
        'C1_High_ThresholdNUD
        '
        Me.C1_High_ThresholdNUD.Location = New System.Drawing.Point(65, 133)
        Me.C1_High_ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C1_High_ThresholdNUD.Name = "C1_High_ThresholdNUD"
        Me.C1_High_ThresholdNUD.Size = New System.Drawing.Size(58, 20)
        Me.C1_High_ThresholdNUD.TabIndex = 343
        Me.C1_High_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C1_NALow_ClearButton
        '
        Me.C1_NALow_ClearButton.Location = New System.Drawing.Point(328, 252)
        Me.C1_NALow_ClearButton.Name = "C1_NALow_ClearButton"
        Me.C1_NALow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C1_NALow_ClearButton.TabIndex = 383
        Me.C1_NALow_ClearButton.Text = "X"
        Me.C1_NALow_ClearButton.UseVisualStyleBackColor = True
        '
        'Label227
        '
        Me.Label227.AutoSize = True
        Me.Label227.Location = New System.Drawing.Point(94, 105)
        Me.Label227.Name = "Label227"
        Me.Label227.Size = New System.Drawing.Size(54, 13)
        Me.Label227.TabIndex = 345
        Me.Label227.Text = LV_THRESHOLD
        '
        'C1_NALow_AlarmStatusPictureBox
        '
        Me.C1_NALow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C1_NALow_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 257)
        Me.C1_NALow_AlarmStatusPictureBox.Name = "C1_NALow_AlarmStatusPictureBox"
        Me.C1_NALow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C1_NALow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C1_NALow_AlarmStatusPictureBox.TabIndex = 382
        Me.C1_NALow_AlarmStatusPictureBox.TabStop = False
        '
        'Label228
        '
        Me.Label228.AutoSize = True
        Me.Label228.Location = New System.Drawing.Point(272, 98)
        Me.Label228.Name = "Label228"
        Me.Label228.Size = New System.Drawing.Size(37, 26)
        Me.Label228.TabIndex = 346
        Me.Label228.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.Label228.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C1_NALow_DialOnAlarmCheckBox
        '
        Me.C1_NALow_DialOnAlarmCheckBox.AutoSize = True
        Me.C1_NALow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 257)
        Me.C1_NALow_DialOnAlarmCheckBox.Name = "C1_NALow_DialOnAlarmCheckBox"
        Me.C1_NALow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C1_NALow_DialOnAlarmCheckBox.TabIndex = 381
        Me.C1_NALow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'Label229
        '
        Me.Label229.AutoSize = True
        Me.Label229.Location = New System.Drawing.Point(381, 98)
        Me.Label229.Name = "Label229"
        Me.Label229.Size = New System.Drawing.Size(40, 26)
        Me.Label229.TabIndex = 348
        Me.Label229.Text = "Dial on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "alarm"
        Me.Label229.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C1_NALow_AlarmEnableCheckBox
        '
        Me.C1_NALow_AlarmEnableCheckBox.AutoSize = True
        Me.C1_NALow_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 257)
        Me.C1_NALow_AlarmEnableCheckBox.Name = "C1_NALow_AlarmEnableCheckBox"
        Me.C1_NALow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C1_NALow_AlarmEnableCheckBox.TabIndex = 380
        Me.C1_NALow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Label230
        '
        Me.Label230.AutoSize = True
        Me.Label230.Location = New System.Drawing.Point(328, 105)
        Me.Label230.Name = "Label230"
        Me.Label230.Size = New System.Drawing.Size(31, 13)
        Me.Label230.TabIndex = 347
        Me.Label230.Text = "Clear"
        '
        'C1_CurLow_ClearButton
        '
        Me.C1_CurLow_ClearButton.Location = New System.Drawing.Point(328, 228)
        Me.C1_CurLow_ClearButton.Name = "C1_CurLow_ClearButton"
        Me.C1_CurLow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C1_CurLow_ClearButton.TabIndex = 379
        Me.C1_CurLow_ClearButton.Text = "X"
        Me.C1_CurLow_ClearButton.UseVisualStyleBackColor = True
        '
        'C1_CurLow_AlarmStatusPictureBox
        '
        Me.C1_CurLow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C1_CurLow_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 233)
        Me.C1_CurLow_AlarmStatusPictureBox.Name = "C1_CurLow_AlarmStatusPictureBox"
        Me.C1_CurLow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C1_CurLow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C1_CurLow_AlarmStatusPictureBox.TabIndex = 378
        Me.C1_CurLow_AlarmStatusPictureBox.TabStop = False
        '
        'C1_CurLow_DialOnAlarmCheckBox
        '
        Me.C1_CurLow_DialOnAlarmCheckBox.AutoSize = True
        Me.C1_CurLow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 233)
        Me.C1_CurLow_DialOnAlarmCheckBox.Name = "C1_CurLow_DialOnAlarmCheckBox"
        Me.C1_CurLow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C1_CurLow_DialOnAlarmCheckBox.TabIndex = 377
        Me.C1_CurLow_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'C1_High_AlarmEnableCheckBox
        '
        Me.C1_High_AlarmEnableCheckBox.AutoSize = True
        Me.C1_High_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 135)
        Me.C1_High_AlarmEnableCheckBox.Name = "C1_High_AlarmEnableCheckBox"
        Me.C1_High_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C1_High_AlarmEnableCheckBox.TabIndex = 351
        Me.C1_High_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'C1_CurLow_AlarmEnableCheckBox
        '
        Me.C1_CurLow_AlarmEnableCheckBox.AutoSize = True
        Me.C1_CurLow_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 233)
        Me.C1_CurLow_AlarmEnableCheckBox.Name = "C1_CurLow_AlarmEnableCheckBox"
        Me.C1_CurLow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C1_CurLow_AlarmEnableCheckBox.TabIndex = 376
        Me.C1_CurLow_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'C1_High_DialOnAlarmCheckBox
        '
        Me.C1_High_DialOnAlarmCheckBox.AutoSize = True
        Me.C1_High_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 135)
        Me.C1_High_DialOnAlarmCheckBox.Name = "C1_High_DialOnAlarmCheckBox"
        Me.C1_High_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C1_High_DialOnAlarmCheckBox.TabIndex = 352
        Me.C1_High_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'C1_Low_ClearButton
        '
        Me.C1_Low_ClearButton.Location = New System.Drawing.Point(328, 204)
        Me.C1_Low_ClearButton.Name = "C1_Low_ClearButton"
        Me.C1_Low_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C1_Low_ClearButton.TabIndex = 375
        Me.C1_Low_ClearButton.Text = "X"
        Me.C1_Low_ClearButton.UseVisualStyleBackColor = True
        '
        'C1_High_AlarmStatusPictureBox
        '
        Me.C1_High_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C1_High_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 135)
        Me.C1_High_AlarmStatusPictureBox.Name = "C1_High_AlarmStatusPictureBox"
        Me.C1_High_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C1_High_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C1_High_AlarmStatusPictureBox.TabIndex = 353
        Me.C1_High_AlarmStatusPictureBox.TabStop = False
        '
        'C1_Low_AlarmStatusPictureBox
        '
        Me.C1_Low_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C1_Low_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 209)
        Me.C1_Low_AlarmStatusPictureBox.Name = "C1_Low_AlarmStatusPictureBox"
        Me.C1_Low_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C1_Low_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C1_Low_AlarmStatusPictureBox.TabIndex = 374
        Me.C1_Low_AlarmStatusPictureBox.TabStop = False
        '
        'C1_High_ClearButton
        '
        Me.C1_High_ClearButton.Location = New System.Drawing.Point(328, 130)
        Me.C1_High_ClearButton.Name = "C1_High_ClearButton"
        Me.C1_High_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C1_High_ClearButton.TabIndex = 354
        Me.C1_High_ClearButton.Text = "X"
        Me.C1_High_ClearButton.UseVisualStyleBackColor = True
        '
        'C1_Low_DialOnAlarmCheckBox
        '
        Me.C1_Low_DialOnAlarmCheckBox.AutoSize = True
        Me.C1_Low_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 209)
        Me.C1_Low_DialOnAlarmCheckBox.Name = "C1_Low_DialOnAlarmCheckBox"
        Me.C1_Low_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C1_Low_DialOnAlarmCheckBox.TabIndex = 373
        Me.C1_Low_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'C1_CurHigh_AlarmEnableCheckBox
        '
        Me.C1_CurHigh_AlarmEnableCheckBox.AutoSize = True
        Me.C1_CurHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 159)
        Me.C1_CurHigh_AlarmEnableCheckBox.Name = "C1_CurHigh_AlarmEnableCheckBox"
        Me.C1_CurHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C1_CurHigh_AlarmEnableCheckBox.TabIndex = 355
        Me.C1_CurHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'C1_Low_AlarmEnableCheckBox
        '
        Me.C1_Low_AlarmEnableCheckBox.AutoSize = True
        Me.C1_Low_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 209)
        Me.C1_Low_AlarmEnableCheckBox.Name = "C1_Low_AlarmEnableCheckBox"
        Me.C1_Low_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C1_Low_AlarmEnableCheckBox.TabIndex = 372
        Me.C1_Low_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'C1_CurHigh_DialOnAlarmCheckBox
        '
        Me.C1_CurHigh_DialOnAlarmCheckBox.AutoSize = True
        Me.C1_CurHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 159)
        Me.C1_CurHigh_DialOnAlarmCheckBox.Name = "C1_CurHigh_DialOnAlarmCheckBox"
        Me.C1_CurHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C1_CurHigh_DialOnAlarmCheckBox.TabIndex = 356
        Me.C1_CurHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'C1_NAHigh_ClearButton
        '
        Me.C1_NAHigh_ClearButton.Location = New System.Drawing.Point(328, 178)
        Me.C1_NAHigh_ClearButton.Name = "C1_NAHigh_ClearButton"
        Me.C1_NAHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C1_NAHigh_ClearButton.TabIndex = 371
        Me.C1_NAHigh_ClearButton.Text = "X"
        Me.C1_NAHigh_ClearButton.UseVisualStyleBackColor = True
        '
        'C1_CurHigh_AlarmStatusPictureBox
        '
        Me.C1_CurHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C1_CurHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 159)
        Me.C1_CurHigh_AlarmStatusPictureBox.Name = "C1_CurHigh_AlarmStatusPictureBox"
        Me.C1_CurHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C1_CurHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C1_CurHigh_AlarmStatusPictureBox.TabIndex = 357
        Me.C1_CurHigh_AlarmStatusPictureBox.TabStop = False
        '
        'C1_NAHigh_AlarmStatusPictureBox
        '
        Me.C1_NAHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.C1_NAHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(282, 183)
        Me.C1_NAHigh_AlarmStatusPictureBox.Name = "C1_NAHigh_AlarmStatusPictureBox"
        Me.C1_NAHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.C1_NAHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C1_NAHigh_AlarmStatusPictureBox.TabIndex = 370
        Me.C1_NAHigh_AlarmStatusPictureBox.TabStop = False
        '
        'C1_CurHigh_ClearButton
        '
        Me.C1_CurHigh_ClearButton.Location = New System.Drawing.Point(328, 154)
        Me.C1_CurHigh_ClearButton.Name = "C1_CurHigh_ClearButton"
        Me.C1_CurHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.C1_CurHigh_ClearButton.TabIndex = 358
        Me.C1_CurHigh_ClearButton.Text = "X"
        Me.C1_CurHigh_ClearButton.UseVisualStyleBackColor = True
        '
        'C1_NAHigh_DialOnAlarmCheckBox
        '
        Me.C1_NAHigh_DialOnAlarmCheckBox.AutoSize = True
        Me.C1_NAHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(394, 183)
        Me.C1_NAHigh_DialOnAlarmCheckBox.Name = "C1_NAHigh_DialOnAlarmCheckBox"
        Me.C1_NAHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C1_NAHigh_DialOnAlarmCheckBox.TabIndex = 369
        Me.C1_NAHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = True
        '
        'C1_Low_ThresholdNUD
        '
        Me.C1_Low_ThresholdNUD.Location = New System.Drawing.Point(65, 207)
        Me.C1_Low_ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C1_Low_ThresholdNUD.Name = "C1_Low_ThresholdNUD"
        Me.C1_Low_ThresholdNUD.Size = New System.Drawing.Size(58, 20)
        Me.C1_Low_ThresholdNUD.TabIndex = 359
        Me.C1_Low_ThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C1_NAHigh_AlarmEnableCheckBox
        '
        Me.C1_NAHigh_AlarmEnableCheckBox.AutoSize = True
        Me.C1_NAHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(226, 183)
        Me.C1_NAHigh_AlarmEnableCheckBox.Name = "C1_NAHigh_AlarmEnableCheckBox"
        Me.C1_NAHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.C1_NAHigh_AlarmEnableCheckBox.TabIndex = 368
        Me.C1_NAHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Label233
        '
        Me.Label233.AutoSize = True
        Me.Label233.Location = New System.Drawing.Point(451, 105)
        Me.Label233.Name = "Label233"
        Me.Label233.Size = New System.Drawing.Size(59, 13)
        Me.Label233.TabIndex = 360
        Me.Label233.Text = "Alarm Time"
        '
        'PictureBox33
        '
        Me.PictureBox33.Image = My.Resources.Resources.Alarm_Icons_Profile_Low2Normal
        Me.PictureBox33.Location = New System.Drawing.Point(194, 255)
        Me.PictureBox33.Name = "PictureBox33"
        Me.PictureBox33.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox33.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox33.TabIndex = 367
        Me.PictureBox33.TabStop = False
        '
        'C1_High_AlarmTimeLabel
        '
        Me.C1_High_AlarmTimeLabel.AutoSize = True
        Me.C1_High_AlarmTimeLabel.Location = New System.Drawing.Point(437, 135)
        Me.C1_High_AlarmTimeLabel.Name = "C1_High_AlarmTimeLabel"
        Me.C1_High_AlarmTimeLabel.Size = New System.Drawing.Size(83, 13)
        Me.C1_High_AlarmTimeLabel.TabIndex = 361
        Me.C1_High_AlarmTimeLabel.Text = "22/12/24 20:33"
        '
        'PictureBox34
        '
        Me.PictureBox34.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyLow
        Me.PictureBox34.Location = New System.Drawing.Point(194, 231)
        Me.PictureBox34.Name = "PictureBox34"
        Me.PictureBox34.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox34.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox34.TabIndex = 366
        Me.PictureBox34.TabStop = False
        '
        'PictureBox35
        '
        Me.PictureBox35.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2High
        Me.PictureBox35.Location = New System.Drawing.Point(194, 133)
        Me.PictureBox35.Name = "PictureBox35"
        Me.PictureBox35.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox35.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox35.TabIndex = 362
        Me.PictureBox35.TabStop = False
        '
        'PictureBox36
        '
        Me.PictureBox36.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2Low
        Me.PictureBox36.Location = New System.Drawing.Point(194, 207)
        Me.PictureBox36.Name = "PictureBox36"
        Me.PictureBox36.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox36.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox36.TabIndex = 365
        Me.PictureBox36.TabStop = False
        '
        'PictureBox37
        '
        Me.PictureBox37.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyHigh
        Me.PictureBox37.Location = New System.Drawing.Point(194, 157)
        Me.PictureBox37.Name = "PictureBox37"
        Me.PictureBox37.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox37.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox37.TabIndex = 363
        Me.PictureBox37.TabStop = False
        '
        'PictureBox38
        '
        Me.PictureBox38.Image = My.Resources.Resources.Alarm_Icons_Profile_High2Normal
        Me.PictureBox38.Location = New System.Drawing.Point(194, 181)
        Me.PictureBox38.Name = "PictureBox38"
        Me.PictureBox38.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox38.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox38.TabIndex = 364
        Me.PictureBox38.TabStop = False
        '
        'N4_Channels_C2Tab
        '
        Me.N4_Channels_C2Tab.BackColor = System.Drawing.Color.Transparent
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_StoredPointsLabel)
        Me.N4_Channels_C2Tab.Controls.Add(Me.Label258)
        Me.N4_Channels_C2Tab.Controls.Add(Me.Label248)
        Me.N4_Channels_C2Tab.Controls.Add(Me.Label249)
        Me.N4_Channels_C2Tab.Controls.Add(Me.Label250)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_RateComboBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_RangeTextBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_UnitComboBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_LiveLabel)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_Low_ThresholdUnitLabel)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_High_ThresholdUnitLabel)
        Me.N4_Channels_C2Tab.Controls.Add(Me.Label225)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_Low_AlarmTimeLabel)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_High_ThresholdNUD)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_NALow_ClearButton)
        Me.N4_Channels_C2Tab.Controls.Add(Me.Label234)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_NALow_AlarmStatusPictureBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.Label235)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_NALow_DialOnAlarmCheckBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.Label236)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_NALow_AlarmEnableCheckBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.Label237)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_CurLow_ClearButton)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_CurLow_AlarmStatusPictureBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_CurLow_DialOnAlarmCheckBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_High_AlarmEnableCheckBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_CurLow_AlarmEnableCheckBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_High_DialOnAlarmCheckBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_Low_ClearButton)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_High_AlarmStatusPictureBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_Low_AlarmStatusPictureBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_High_ClearButton)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_Low_DialOnAlarmCheckBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_CurHigh_AlarmEnableCheckBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_Low_AlarmEnableCheckBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_CurHigh_DialOnAlarmCheckBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_NAHigh_ClearButton)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_CurHigh_AlarmStatusPictureBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_NAHigh_AlarmStatusPictureBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_CurHigh_ClearButton)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_NAHigh_DialOnAlarmCheckBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_Low_ThresholdNUD)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_NAHigh_AlarmEnableCheckBox)
        Me.N4_Channels_C2Tab.Controls.Add(Me.Label240)
        Me.N4_Channels_C2Tab.Controls.Add(Me.PictureBox39)
        Me.N4_Channels_C2Tab.Controls.Add(Me.C2_High_AlarmTimeLabel)
        Me.N4_Channels_C2Tab.Controls.Add(Me.PictureBox40)
        Me.N4_Channels_C2Tab.Controls.Add(Me.PictureBox41)
        Me.N4_Channels_C2Tab.Controls.Add(Me.PictureBox42)
        Me.N4_Channels_C2Tab.Controls.Add(Me.PictureBox43)
        Me.N4_Channels_C2Tab.Controls.Add(Me.PictureBox44)
        Me.N4_Channels_C2Tab.Location = New System.Drawing.Point(4, 22)
        Me.N4_Channels_C2Tab.Name = "N4_Channels_C2Tab"
        Me.N4_Channels_C2Tab.Padding = New System.Windows.Forms.Padding(3)
        Me.N4_Channels_C2Tab.Size = New System.Drawing.Size(582, 292)
        Me.N4_Channels_C2Tab.TabIndex = 6
        Me.N4_Channels_C2Tab.Text = "Count 2"
        '
        'C2_StoredPointsLabel
        '
        Me.C2_StoredPointsLabel.AutoSize = True
        Me.C2_StoredPointsLabel.Location = New System.Drawing.Point(328, 37)
        Me.C2_StoredPointsLabel.Name = "C2_StoredPointsLabel"
        Me.C2_StoredPointsLabel.Size = New System.Drawing.Size(12, 13)
        Me.C2_StoredPointsLabel.TabIndex = 437
        Me.C2_StoredPointsLabel.Text = "x"
        '
        'Label258
        '
        Me.Label258.Location = New System.Drawing.Point(245, 37)
        Me.Label258.Name = "Label258"
        Me.Label258.Size = New System.Drawing.Size(77, 13)
        Me.Label258.TabIndex = 436
        Me.Label258.Text = "Stored points:"
        Me.Label258.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label248
        '
        Me.Label248.Location = New System.Drawing.Point(245, 11)
        Me.Label248.Name = "Label248"
        Me.Label248.Size = New System.Drawing.Size(77, 13)
        Me.Label248.TabIndex = 435
        Me.Label248.Text = "Rate:"
        Me.Label248.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label249
        '
        Me.Label249.Location = New System.Drawing.Point(25, 63)
        Me.Label249.Name = "Label249"
        Me.Label249.Size = New System.Drawing.Size(77, 13)
        Me.Label249.TabIndex = 434
        Me.Label249.Text = "Live:"
        Me.Label249.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label250
        '
        Me.Label250.Location = New System.Drawing.Point(25, 11)
        Me.Label250.Name = "Label250"
        Me.Label250.Size = New System.Drawing.Size(77, 13)
        Me.Label250.TabIndex = 430
        Me.Label250.Text = "1 pulse ="
        Me.Label250.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'C2_RateComboBox
        '
        Me.C2_RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C2_RateComboBox.FormattingEnabled = True
        Me.C2_RateComboBox.Location = New System.Drawing.Point(328, 8)
        Me.C2_RateComboBox.Name = "C2_RateComboBox"
        Me.C2_RateComboBox.Size = New System.Drawing.Size(62, 21)
        Me.C2_RateComboBox.TabIndex = 431
        '
        'C2_RangeTextBox
        '
        Me.C2_RangeTextBox.Location = New System.Drawing.Point(108, 8)
        Me.C2_RangeTextBox.Name = "C2_RangeTextBox"
        Me.C2_RangeTextBox.Size = New System.Drawing.Size(52, 20)
        Me.C2_RangeTextBox.TabIndex = 432
        '
        'C2_UnitComboBox
        '
        Me.C2_UnitComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C2_UnitComboBox.FormattingEnabled = True
        Me.C2_UnitComboBox.Location = New System.Drawing.Point(166, 8)
        Me.C2_UnitComboBox.Name = "C2_UnitComboBox"
        Me.C2_UnitComboBox.Size = New System.Drawing.Size(62, 21)
        Me.C2_UnitComboBox.TabIndex = 433
        '
        'C2_LiveLabel
        '
        Me.C2_LiveLabel.AutoSize = True
        Me.C2_LiveLabel.Location = New System.Drawing.Point(108, 63)
        Me.C2_LiveLabel.Name = "C2_LiveLabel"
        Me.C2_LiveLabel.Size = New System.Drawing.Size(12, 13)
        Me.C2_LiveLabel.TabIndex = 429
        Me.C2_LiveLabel.Text = "x"
        '
        'C2_Low_ThresholdUnitLabel
        '
        Me.C2_Low_ThresholdUnitLabel.AutoSize = True
        Me.C2_Low_ThresholdUnitLabel.Location = New System.Drawing.Point(130, 209)
        Me.C2_Low_ThresholdUnitLabel.Name = "C2_Low_ThresholdUnitLabel"
        Me.C2_Low_ThresholdUnitLabel.Size = New System.Drawing.Size(12, 13)
        Me.C2_Low_ThresholdUnitLabel.TabIndex = 428
        Me.C2_Low_ThresholdUnitLabel.Text = "x"
    End Sub

End Class
