Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Threading
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart17()
        Me.InferenceOfFlowGroupBox.Controls.Add(Me.Label267)
        Me.InferenceOfFlowGroupBox.Controls.Add(Me.N4_IoFCurrentValueLabel)
        Me.InferenceOfFlowGroupBox.Controls.Add(Me.Label263)
        Me.InferenceOfFlowGroupBox.Location = New System.Drawing.Point(337, 6)
        Me.InferenceOfFlowGroupBox.Name = "InferenceOfFlowGroupBox"
        Me.InferenceOfFlowGroupBox.Size = New System.Drawing.Size(196, 124)
        Me.InferenceOfFlowGroupBox.TabIndex = 1
        Me.InferenceOfFlowGroupBox.TabStop = false
        Me.InferenceOfFlowGroupBox.Text = "Inference of Flow"
        'N4_IoFEndTimeDateTimePicker
        Me.N4_IoFEndTimeDateTimePicker.CustomFormat = "HH:mm"
        Me.N4_IoFEndTimeDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.N4_IoFEndTimeDateTimePicker.Location = New System.Drawing.Point(106, 89)
        Me.N4_IoFEndTimeDateTimePicker.Name = "N4_IoFEndTimeDateTimePicker"
        Me.N4_IoFEndTimeDateTimePicker.ShowUpDown = true
        Me.N4_IoFEndTimeDateTimePicker.Size = New System.Drawing.Size(58, 20)
        Me.N4_IoFEndTimeDateTimePicker.TabIndex = 7
        Me.N4_IoFEndTimeDateTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        'N4_IofStartTimeDateTimePicker
        Me.N4_IofStartTimeDateTimePicker.CustomFormat = "HH:mm"
        Me.N4_IofStartTimeDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.N4_IofStartTimeDateTimePicker.Location = New System.Drawing.Point(106, 65)
        Me.N4_IofStartTimeDateTimePicker.Name = "N4_IofStartTimeDateTimePicker"
        Me.N4_IofStartTimeDateTimePicker.ShowUpDown = true
        Me.N4_IofStartTimeDateTimePicker.Size = New System.Drawing.Size(58, 20)
        Me.N4_IofStartTimeDateTimePicker.TabIndex = 5
        Me.N4_IofStartTimeDateTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        'Label269
        Me.Label269.Location = New System.Drawing.Point(9, 92)
        Me.Label269.Name = "Label269"
        Me.Label269.Size = New System.Drawing.Size(91, 13)
        Me.Label269.TabIndex = 6
        Me.Label269.Text = "End time:"
        Me.Label269.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label268
        Me.Label268.Location = New System.Drawing.Point(9, 68)
        Me.Label268.Name = "Label268"
        Me.Label268.Size = New System.Drawing.Size(91, 13)
        Me.Label268.TabIndex = 4
        Me.Label268.Text = "Start time:"
        Me.Label268.TextAlign = System.Drawing.ContentAlignment.TopRight
        'N4_IoFThresholdNUD
        Me.N4_IoFThresholdNUD.Location = New System.Drawing.Point(106, 42)
        Me.N4_IoFThresholdNUD.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.N4_IoFThresholdNUD.Name = "N4_IoFThresholdNUD"
        Me.N4_IoFThresholdNUD.Size = New System.Drawing.Size(55, 20)
        Me.N4_IoFThresholdNUD.TabIndex = 3
        Me.N4_IoFThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.N4_IoFThresholdNUD.Value = New Decimal(New Integer() {65535, 0, 0, 0})
        'Label267
        Me.Label267.Location = New System.Drawing.Point(9, 44)
        Me.Label267.Name = "Label267"
        Me.Label267.Size = New System.Drawing.Size(91, 13)
        Me.Label267.TabIndex = 2
        Me.Label267.Text = "Threshold:"
        Me.Label267.TextAlign = System.Drawing.ContentAlignment.TopRight
        'N4_IoFCurrentValueLabel
        Me.N4_IoFCurrentValueLabel.Location = New System.Drawing.Point(106, 20)
        Me.N4_IoFCurrentValueLabel.Name = "N4_IoFCurrentValueLabel"
        Me.N4_IoFCurrentValueLabel.Size = New System.Drawing.Size(41, 13)
        Me.N4_IoFCurrentValueLabel.TabIndex = 1
        Me.N4_IoFCurrentValueLabel.Text = "00000"
        Me.N4_IoFCurrentValueLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label263
        Me.Label263.Location = New System.Drawing.Point(9, 20)
        Me.Label263.Name = "Label263"
        Me.Label263.Size = New System.Drawing.Size(91, 13)
        Me.Label263.TabIndex = 0
        Me.Label263.Text = "Current value:"
        Me.Label263.TextAlign = System.Drawing.ContentAlignment.TopRight
        'N4_OutletGroupBox
        Me.N4_OutletGroupBox.Controls.Add(Me.N4_PressureAveragingComboBox)
        Me.N4_OutletGroupBox.Controls.Add(Me.N4_ControlTimeoutNUD)
        Me.N4_OutletGroupBox.Controls.Add(Me.N4_OutletModeComboBox)
        Me.N4_OutletGroupBox.Controls.Add(Me.N4_ControlTimeoutLabel)
        Me.N4_OutletGroupBox.Controls.Add(Me.Label331)
        Me.N4_OutletGroupBox.Controls.Add(Me.Label375)
        Me.N4_OutletGroupBox.Controls.Add(Me.Label337)
        Me.N4_OutletGroupBox.Controls.Add(Me.N4_PressureAveragingLabel)
        Me.N4_OutletGroupBox.Location = New System.Drawing.Point(6, 6)
        Me.N4_OutletGroupBox.Name = "N4_OutletGroupBox"
        Me.N4_OutletGroupBox.Size = New System.Drawing.Size(325, 124)
        Me.N4_OutletGroupBox.TabIndex = 0
        Me.N4_OutletGroupBox.TabStop = false
        Me.N4_OutletGroupBox.Text = "Outlet"
        'N4_PressureAveragingComboBox
        Me.N4_PressureAveragingComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.N4_PressureAveragingComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.N4_PressureAveragingComboBox.FormattingEnabled = true
        Me.N4_PressureAveragingComboBox.Location = New System.Drawing.Point(121, 41)
        Me.N4_PressureAveragingComboBox.Name = "N4_PressureAveragingComboBox"
        Me.N4_PressureAveragingComboBox.Size = New System.Drawing.Size(48, 21)
        Me.N4_PressureAveragingComboBox.TabIndex = 3
        'N4_ControlTimeoutNUD
        Me.N4_ControlTimeoutNUD.Location = New System.Drawing.Point(121, 66)
        Me.N4_ControlTimeoutNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.N4_ControlTimeoutNUD.Name = "N4_ControlTimeoutNUD"
        Me.N4_ControlTimeoutNUD.Size = New System.Drawing.Size(48, 20)
        Me.N4_ControlTimeoutNUD.TabIndex = 6
        Me.N4_ControlTimeoutNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'N4_OutletModeComboBox
        Me.N4_OutletModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.N4_OutletModeComboBox.FormattingEnabled = true
        Me.N4_OutletModeComboBox.Location = New System.Drawing.Point(121, 17)
        Me.N4_OutletModeComboBox.Name = "N4_OutletModeComboBox"
        Me.N4_OutletModeComboBox.Size = New System.Drawing.Size(135, 21)
        Me.N4_OutletModeComboBox.TabIndex = 1
        'N4_ControlTimeoutLabel
        Me.N4_ControlTimeoutLabel.AutoSize = true
        Me.N4_ControlTimeoutLabel.Location = New System.Drawing.Point(175, 68)
        Me.N4_ControlTimeoutLabel.Name = "N4_ControlTimeoutLabel"
        Me.N4_ControlTimeoutLabel.Size = New System.Drawing.Size(118, 13)
        Me.N4_ControlTimeoutLabel.TabIndex = 7
        Me.N4_ControlTimeoutLabel.Text = "ops   (10 mins, 50 secs)"
        'Label331
        Me.Label331.Location = New System.Drawing.Point(10, 20)
        Me.Label331.Name = "Label331"
        Me.Label331.Size = New System.Drawing.Size(105, 13)
        Me.Label331.TabIndex = 0
        Me.Label331.Text = "Regulation Mode:"
        Me.Label331.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label375
        Me.Label375.Location = New System.Drawing.Point(13, 68)
        Me.Label375.Name = "Label375"
        Me.Label375.Size = New System.Drawing.Size(102, 13)
        Me.Label375.TabIndex = 5
        Me.Label375.Text = "Control timeout:"
        Me.Label375.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label337
        Me.Label337.Location = New System.Drawing.Point(6, 44)
        Me.Label337.Name = "Label337"
        Me.Label337.Size = New System.Drawing.Size(109, 13)
        Me.Label337.TabIndex = 2
        Me.Label337.Text = "Pressure Averaging:"
        Me.Label337.TextAlign = System.Drawing.ContentAlignment.TopRight
        'N4_PressureAveragingLabel
        Me.N4_PressureAveragingLabel.AutoSize = true
        Me.N4_PressureAveragingLabel.Location = New System.Drawing.Point(175, 44)
        Me.N4_PressureAveragingLabel.Name = "N4_PressureAveragingLabel"
        Me.N4_PressureAveragingLabel.Size = New System.Drawing.Size(106, 13)
        Me.N4_PressureAveragingLabel.TabIndex = 4
        Me.N4_PressureAveragingLabel.Text = "samples   (10.3 secs)"
        'N4_AdvancedSettingsCheckBox
        Me.N4_AdvancedSettingsCheckBox.AutoSize = true
        Me.N4_AdvancedSettingsCheckBox.Checked = true
        Me.N4_AdvancedSettingsCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.N4_AdvancedSettingsCheckBox.Location = New System.Drawing.Point(15, 372)
        Me.N4_AdvancedSettingsCheckBox.Name = "N4_AdvancedSettingsCheckBox"
        Me.N4_AdvancedSettingsCheckBox.Size = New System.Drawing.Size(114, 17)
        Me.N4_AdvancedSettingsCheckBox.TabIndex = 4
        Me.N4_AdvancedSettingsCheckBox.Text = "Advanced settings"
        Me.N4_AdvancedSettingsCheckBox.UseVisualStyleBackColor = true
        'N4_ValveParametearsGroupBox
        Me.N4_ValveParametearsGroupBox.Controls.Add(Me.Label312)
        Me.N4_ValveParametearsGroupBox.Controls.Add(Me.Label302)
        Me.N4_ValveParametearsGroupBox.Controls.Add(Me.N4_ExtendedValveOperationComboBox)
        Me.N4_ValveParametearsGroupBox.Controls.Add(Me.N4_SettleTimeNUD)
        Me.N4_ValveParametearsGroupBox.Controls.Add(Me.Label275)
        Me.N4_ValveParametearsGroupBox.Controls.Add(Me.Label257)
        Me.N4_ValveParametearsGroupBox.Controls.Add(Me.N4_ExhaustValveDeadbandNUD)
        Me.N4_ValveParametearsGroupBox.Controls.Add(Me.N4_ExhaustValveCoefficientNUD)
        Me.N4_ValveParametearsGroupBox.Controls.Add(Me.N4_InletValveCoefficientNUD)
        Me.N4_ValveParametearsGroupBox.Controls.Add(Me.N4_InletValveDeadbandNUD)
        Me.N4_ValveParametearsGroupBox.Controls.Add(Me.Label361)
        Me.N4_ValveParametearsGroupBox.Controls.Add(Me.Label360)
        Me.N4_ValveParametearsGroupBox.Controls.Add(Me.Label359)
        Me.N4_ValveParametearsGroupBox.Controls.Add(Me.Label362)
        Me.N4_ValveParametearsGroupBox.Location = New System.Drawing.Point(337, 146)
        Me.N4_ValveParametearsGroupBox.Name = "N4_ValveParametearsGroupBox"
        Me.N4_ValveParametearsGroupBox.Size = New System.Drawing.Size(233, 170)
        Me.N4_ValveParametearsGroupBox.TabIndex = 3
        Me.N4_ValveParametearsGroupBox.TabStop = false
        Me.N4_ValveParametearsGroupBox.Text = "Valve Parameters"
        'Label312
        Me.Label312.AutoSize = true
        Me.Label312.Location = New System.Drawing.Point(207, 44)
        Me.Label312.Name = "Label312"
        Me.Label312.Size = New System.Drawing.Size(20, 13)
        Me.Label312.TabIndex = 12
        Me.Label312.Text = "ms"
        'Label302
        Me.Label302.AutoSize = true
        Me.Label302.Location = New System.Drawing.Point(207, 20)
        Me.Label302.Name = "Label302"
        Me.Label302.Size = New System.Drawing.Size(20, 13)
        Me.Label302.TabIndex = 5
        Me.Label302.Text = "ms"
        'N4_ExtendedValveOperationComboBox
        Me.N4_ExtendedValveOperationComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.N4_ExtendedValveOperationComboBox.FormattingEnabled = true
        Me.N4_ExtendedValveOperationComboBox.Location = New System.Drawing.Point(149, 137)
        Me.N4_ExtendedValveOperationComboBox.Name = "N4_ExtendedValveOperationComboBox"
        Me.N4_ExtendedValveOperationComboBox.Size = New System.Drawing.Size(52, 21)
        Me.N4_ExtendedValveOperationComboBox.TabIndex = 11
        'N4_SettleTimeNUD
        Me.N4_SettleTimeNUD.Location = New System.Drawing.Point(149, 114)
        Me.N4_SettleTimeNUD.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.N4_SettleTimeNUD.Name = "N4_SettleTimeNUD"
        Me.N4_SettleTimeNUD.Size = New System.Drawing.Size(52, 20)
        Me.N4_SettleTimeNUD.TabIndex = 9
        Me.N4_SettleTimeNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'Label275
        Me.Label275.Location = New System.Drawing.Point(4, 140)
        Me.Label275.Name = "Label275"
        Me.Label275.Size = New System.Drawing.Size(139, 13)
        Me.Label275.TabIndex = 10
        Me.Label275.Text = "Extended valve operation:"
        Me.Label275.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label257
        Me.Label257.Location = New System.Drawing.Point(6, 116)
        Me.Label257.Name = "Label257"
        Me.Label257.Size = New System.Drawing.Size(137, 13)
        Me.Label257.TabIndex = 8
        Me.Label257.Text = "Settle time before sampling:"
        Me.Label257.TextAlign = System.Drawing.ContentAlignment.TopRight
        'N4_ExhaustValveDeadbandNUD
        Me.N4_ExhaustValveDeadbandNUD.DecimalPlaces = 2
        Me.N4_ExhaustValveDeadbandNUD.Location = New System.Drawing.Point(149, 42)
        Me.N4_ExhaustValveDeadbandNUD.Name = "N4_ExhaustValveDeadbandNUD"
        Me.N4_ExhaustValveDeadbandNUD.Size = New System.Drawing.Size(52, 20)
        Me.N4_ExhaustValveDeadbandNUD.TabIndex = 7
        Me.N4_ExhaustValveDeadbandNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'N4_ExhaustValveCoefficientNUD
        Me.N4_ExhaustValveCoefficientNUD.DecimalPlaces = 3
        Me.N4_ExhaustValveCoefficientNUD.Location = New System.Drawing.Point(149, 90)
        Me.N4_ExhaustValveCoefficientNUD.Name = "N4_ExhaustValveCoefficientNUD"
        Me.N4_ExhaustValveCoefficientNUD.Size = New System.Drawing.Size(52, 20)
        Me.N4_ExhaustValveCoefficientNUD.TabIndex = 3
        Me.N4_ExhaustValveCoefficientNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'N4_InletValveCoefficientNUD
        Me.N4_InletValveCoefficientNUD.DecimalPlaces = 3
        Me.N4_InletValveCoefficientNUD.Location = New System.Drawing.Point(149, 66)
        Me.N4_InletValveCoefficientNUD.Name = "N4_InletValveCoefficientNUD"
        Me.N4_InletValveCoefficientNUD.Size = New System.Drawing.Size(52, 20)
        Me.N4_InletValveCoefficientNUD.TabIndex = 1
        Me.N4_InletValveCoefficientNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'N4_InletValveDeadbandNUD
        Me.N4_InletValveDeadbandNUD.DecimalPlaces = 2
        Me.N4_InletValveDeadbandNUD.Location = New System.Drawing.Point(149, 18)
        Me.N4_InletValveDeadbandNUD.Name = "N4_InletValveDeadbandNUD"
        Me.N4_InletValveDeadbandNUD.Size = New System.Drawing.Size(52, 20)
        Me.N4_InletValveDeadbandNUD.TabIndex = 5
        Me.N4_InletValveDeadbandNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'Label361
        Me.Label361.Location = New System.Drawing.Point(6, 92)
        Me.Label361.Name = "Label361"
        Me.Label361.Size = New System.Drawing.Size(137, 13)
        Me.Label361.TabIndex = 2
        Me.Label361.Text = "Exhaust valve coefficient:"
        Me.Label361.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label360
        Me.Label360.Location = New System.Drawing.Point(6, 20)
        Me.Label360.Name = "Label360"
        Me.Label360.Size = New System.Drawing.Size(137, 13)
        Me.Label360.TabIndex = 4
        Me.Label360.Text = "Inlet valve deadband:"
        Me.Label360.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label359
        Me.Label359.Location = New System.Drawing.Point(6, 44)
        Me.Label359.Name = "Label359"
        Me.Label359.Size = New System.Drawing.Size(137, 13)
        Me.Label359.TabIndex = 6
        Me.Label359.Text = "Exhaust valve deadband:"
        Me.Label359.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label362
        Me.Label362.Location = New System.Drawing.Point(6, 68)
        Me.Label362.Name = "Label362"
        Me.Label362.Size = New System.Drawing.Size(137, 13)
        Me.Label362.TabIndex = 0
        Me.Label362.Text = "Inlet valve coefficient:"
        Me.Label362.TextAlign = System.Drawing.ContentAlignment.TopRight
        'N4_PresCon_AlarmsTab
        Me.N4_PresCon_AlarmsTab.BackColor = System.Drawing.Color.Transparent
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.N4_SetStdb7CheckBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.N4_PressureControlTab_Low_AlarmTimeLabel)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.Label243)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.N4_PressureControlTab_High_AlarmTimeLabel)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.PictureBox6)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.NA_FTCLow_ClearButton)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.NA_FTCLow_AlarmStatusPictureBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.NA_FTCLow_DialOnAlarmCheckBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.NA_FTCLow_AlarmEnableCheckBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.PictureBox50)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.PictureBox52)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.PictureBox53)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.NA_FTCHigh_AlarmEnableCheckBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.NA_FTCHigh_DialOnAlarmCheckBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.NA_FTCHigh_AlarmStatusPictureBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.NA_FTCHigh_ClearButton)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.PictureBox1)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.PictureBox9)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.InferenceOfFlow_ClearButton)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.InferenceOfFlow_AlarmStatusPictureBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.InferenceOfFlow_DialOnAlarmCheckBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.InferenceOfFlow_AlarmEnableCheckBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.CurrentlyFTCLow_ClearButton)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.CurrentlyFTCLow_AlarmStatusPictureBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.CurrentlyFTCLow_DialOnAlarmCheckBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.CurrentlyFTCLow_AlarmEnableCheckBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.FTCLow_ClearButton)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.FTCLow_AlarmStatusPictureBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.FTCLow_DialOnAlarmCheckBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.FTCLow_AlarmEnableCheckBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.CurrentlyFTCHigh_ClearButton)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.CurrentlyFTCHigh_AlarmStatusPictureBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.CurrentlyFTCHigh_DialOnAlarmCheckBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.CurrentlyFTCHigh_AlarmEnableCheckBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.FTCHigh_ClearButton)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.FTCHigh_AlarmStatusPictureBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.FTCHigh_DialOnAlarmCheckBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.FTCHigh_AlarmEnableCheckBox)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.Label259)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.Label260)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.Label261)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.Label262)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.Label264)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.Label265)
        Me.N4_PresCon_AlarmsTab.Controls.Add(Me.Label266)
        Me.N4_PresCon_AlarmsTab.Location = New System.Drawing.Point(4, 22)
        Me.N4_PresCon_AlarmsTab.Name = "N4_PresCon_AlarmsTab"
        Me.N4_PresCon_AlarmsTab.Size = New System.Drawing.Size(582, 399)
        Me.N4_PresCon_AlarmsTab.TabIndex = 3
        Me.N4_PresCon_AlarmsTab.Text = "Alarms"
        'N4_SetStdb7CheckBox
        Me.N4_SetStdb7CheckBox.AutoSize = true
        Me.N4_SetStdb7CheckBox.Location = New System.Drawing.Point(15, 256)
        Me.N4_SetStdb7CheckBox.Name = "N4_SetStdb7CheckBox"
        Me.N4_SetStdb7CheckBox.Size = New System.Drawing.Size(313, 17)
        Me.N4_SetStdb7CheckBox.TabIndex = 31
        Me.N4_SetStdb7CheckBox.Text = "Set Std b7 in Outlet data when fail to control low (backed off)"
        Me.N4_SetStdb7CheckBox.UseVisualStyleBackColor = true
        'N4_PressureControlTab_Low_AlarmTimeLabel
        Me.N4_PressureControlTab_Low_AlarmTimeLabel.AutoSize = true
        Me.N4_PressureControlTab_Low_AlarmTimeLabel.Location = New System.Drawing.Point(433, 130)
        Me.N4_PressureControlTab_Low_AlarmTimeLabel.Name = "N4_PressureControlTab_Low_AlarmTimeLabel"
        Me.N4_PressureControlTab_Low_AlarmTimeLabel.Size = New System.Drawing.Size(12, 13)
        Me.N4_PressureControlTab_Low_AlarmTimeLabel.TabIndex = 20
        Me.N4_PressureControlTab_Low_AlarmTimeLabel.Text = "x"
        'Label243
        Me.Label243.AutoSize = true
        Me.Label243.Location = New System.Drawing.Point(447, 26)
        Me.Label243.Name = "Label243"
        Me.Label243.Size = New System.Drawing.Size(59, 13)
        Me.Label243.TabIndex = 4
        Me.Label243.Text = "Alarm Time"
        'N4_PressureControlTab_High_AlarmTimeLabel
        Me.N4_PressureControlTab_High_AlarmTimeLabel.AutoSize = true
        Me.N4_PressureControlTab_High_AlarmTimeLabel.Location = New System.Drawing.Point(433, 56)
        Me.N4_PressureControlTab_High_AlarmTimeLabel.Name = "N4_PressureControlTab_High_AlarmTimeLabel"
        Me.N4_PressureControlTab_High_AlarmTimeLabel.Size = New System.Drawing.Size(83, 13)
        Me.N4_PressureControlTab_High_AlarmTimeLabel.TabIndex = 9
        Me.N4_PressureControlTab_High_AlarmTimeLabel.Text = "22/12/24 20:33"
        'PictureBox6
        Me.PictureBox6.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyLow
        Me.PictureBox6.Location = New System.Drawing.Point(190, 152)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 210
        Me.PictureBox6.TabStop = false
        'NA_FTCLow_ClearButton
        Me.NA_FTCLow_ClearButton.Location = New System.Drawing.Point(327, 176)
        Me.NA_FTCLow_ClearButton.Name = "NA_FTCLow_ClearButton"
        Me.NA_FTCLow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.NA_FTCLow_ClearButton.TabIndex = 25
        Me.NA_FTCLow_ClearButton.Text = "X"
        Me.NA_FTCLow_ClearButton.UseVisualStyleBackColor = true
        'NA_FTCLow_AlarmStatusPictureBox
        Me.NA_FTCLow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.NA_FTCLow_AlarmStatusPictureBox.Location = New System.Drawing.Point(278, 178)
        Me.NA_FTCLow_AlarmStatusPictureBox.Name = "NA_FTCLow_AlarmStatusPictureBox"
        Me.NA_FTCLow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.NA_FTCLow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.NA_FTCLow_AlarmStatusPictureBox.TabIndex = 208
        Me.NA_FTCLow_AlarmStatusPictureBox.TabStop = false
        'NA_FTCLow_DialOnAlarmCheckBox
        Me.NA_FTCLow_DialOnAlarmCheckBox.AutoSize = true
        Me.NA_FTCLow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(390, 178)
        Me.NA_FTCLow_DialOnAlarmCheckBox.Name = "NA_FTCLow_DialOnAlarmCheckBox"
        Me.NA_FTCLow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.NA_FTCLow_DialOnAlarmCheckBox.TabIndex = 26
        Me.NA_FTCLow_DialOnAlarmCheckBox.UseVisualStyleBackColor = true
        'NA_FTCLow_AlarmEnableCheckBox
        Me.NA_FTCLow_AlarmEnableCheckBox.AutoSize = true
        Me.NA_FTCLow_AlarmEnableCheckBox.Location = New System.Drawing.Point(222, 178)
        Me.NA_FTCLow_AlarmEnableCheckBox.Name = "NA_FTCLow_AlarmEnableCheckBox"
        Me.NA_FTCLow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.NA_FTCLow_AlarmEnableCheckBox.TabIndex = 24
        Me.NA_FTCLow_AlarmEnableCheckBox.UseVisualStyleBackColor = true
        'PictureBox50
        Me.PictureBox50.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2High
        Me.PictureBox50.Location = New System.Drawing.Point(190, 54)
        Me.PictureBox50.Name = "PictureBox50"
        Me.PictureBox50.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox50.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox50.TabIndex = 202
        Me.PictureBox50.TabStop = false
        'PictureBox52
        Me.PictureBox52.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyHigh
        Me.PictureBox52.Location = New System.Drawing.Point(190, 78)
        Me.PictureBox52.Name = "PictureBox52"
        Me.PictureBox52.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox52.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox52.TabIndex = 203
        Me.PictureBox52.TabStop = false
        'PictureBox53
        Me.PictureBox53.Image = My.Resources.Resources.Alarm_Icons_Profile_High2Normal
        Me.PictureBox53.Location = New System.Drawing.Point(190, 102)
        Me.PictureBox53.Name = "PictureBox53"
        Me.PictureBox53.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox53.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox53.TabIndex = 204
        Me.PictureBox53.TabStop = false
        'NA_FTCHigh_AlarmEnableCheckBox
        Me.NA_FTCHigh_AlarmEnableCheckBox.AutoSize = true
        Me.NA_FTCHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(222, 104)
        Me.NA_FTCHigh_AlarmEnableCheckBox.Name = "NA_FTCHigh_AlarmEnableCheckBox"
        Me.NA_FTCHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.NA_FTCHigh_AlarmEnableCheckBox.TabIndex = 13
        Me.NA_FTCHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = true
        'NA_FTCHigh_DialOnAlarmCheckBox
        Me.NA_FTCHigh_DialOnAlarmCheckBox.AutoSize = true
        Me.NA_FTCHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(390, 104)
        Me.NA_FTCHigh_DialOnAlarmCheckBox.Name = "NA_FTCHigh_DialOnAlarmCheckBox"
        Me.NA_FTCHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.NA_FTCHigh_DialOnAlarmCheckBox.TabIndex = 15
        Me.NA_FTCHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = true
        'NA_FTCHigh_AlarmStatusPictureBox
        Me.NA_FTCHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.NA_FTCHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(278, 104)
        Me.NA_FTCHigh_AlarmStatusPictureBox.Name = "NA_FTCHigh_AlarmStatusPictureBox"
        Me.NA_FTCHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.NA_FTCHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.NA_FTCHigh_AlarmStatusPictureBox.TabIndex = 198
        Me.NA_FTCHigh_AlarmStatusPictureBox.TabStop = false
        'NA_FTCHigh_ClearButton
        Me.NA_FTCHigh_ClearButton.Location = New System.Drawing.Point(327, 102)
        Me.NA_FTCHigh_ClearButton.Name = "NA_FTCHigh_ClearButton"
        Me.NA_FTCHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.NA_FTCHigh_ClearButton.TabIndex = 14
        Me.NA_FTCHigh_ClearButton.Text = "X"
        Me.NA_FTCHigh_ClearButton.UseVisualStyleBackColor = true
        'PictureBox1
        Me.PictureBox1.Image = My.Resources.Resources.Alarm_Icons_Profile_Low2Normal
        Me.PictureBox1.Location = New System.Drawing.Point(190, 176)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 145
        Me.PictureBox1.TabStop = false
        'PictureBox9
        Me.PictureBox9.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2Low
        Me.PictureBox9.Location = New System.Drawing.Point(190, 128)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox9.TabIndex = 143
        Me.PictureBox9.TabStop = false
        'InferenceOfFlow_ClearButton
        Me.InferenceOfFlow_ClearButton.Location = New System.Drawing.Point(327, 202)
        Me.InferenceOfFlow_ClearButton.Name = "InferenceOfFlow_ClearButton"
        Me.InferenceOfFlow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.InferenceOfFlow_ClearButton.TabIndex = 29
        Me.InferenceOfFlow_ClearButton.Text = "X"
        Me.InferenceOfFlow_ClearButton.UseVisualStyleBackColor = true
        'InferenceOfFlow_AlarmStatusPictureBox
        Me.InferenceOfFlow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.InferenceOfFlow_AlarmStatusPictureBox.Location = New System.Drawing.Point(278, 204)
        Me.InferenceOfFlow_AlarmStatusPictureBox.Name = "InferenceOfFlow_AlarmStatusPictureBox"
        Me.InferenceOfFlow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.InferenceOfFlow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InferenceOfFlow_AlarmStatusPictureBox.TabIndex = 138
        Me.InferenceOfFlow_AlarmStatusPictureBox.TabStop = false
        'InferenceOfFlow_DialOnAlarmCheckBox
        Me.InferenceOfFlow_DialOnAlarmCheckBox.AutoSize = true
        Me.InferenceOfFlow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(390, 204)
        Me.InferenceOfFlow_DialOnAlarmCheckBox.Name = "InferenceOfFlow_DialOnAlarmCheckBox"
        Me.InferenceOfFlow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.InferenceOfFlow_DialOnAlarmCheckBox.TabIndex = 30
        Me.InferenceOfFlow_DialOnAlarmCheckBox.UseVisualStyleBackColor = true
        'InferenceOfFlow_AlarmEnableCheckBox
        Me.InferenceOfFlow_AlarmEnableCheckBox.AutoSize = true
        Me.InferenceOfFlow_AlarmEnableCheckBox.Location = New System.Drawing.Point(222, 204)
        Me.InferenceOfFlow_AlarmEnableCheckBox.Name = "InferenceOfFlow_AlarmEnableCheckBox"
        Me.InferenceOfFlow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.InferenceOfFlow_AlarmEnableCheckBox.TabIndex = 28
        Me.InferenceOfFlow_AlarmEnableCheckBox.UseVisualStyleBackColor = true
        'CurrentlyFTCLow_ClearButton
        Me.CurrentlyFTCLow_ClearButton.Location = New System.Drawing.Point(327, 152)
        Me.CurrentlyFTCLow_ClearButton.Name = "CurrentlyFTCLow_ClearButton"
        Me.CurrentlyFTCLow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.CurrentlyFTCLow_ClearButton.TabIndex = 22
        Me.CurrentlyFTCLow_ClearButton.Text = "X"
        Me.CurrentlyFTCLow_ClearButton.UseVisualStyleBackColor = true
        'CurrentlyFTCLow_AlarmStatusPictureBox
        Me.CurrentlyFTCLow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.CurrentlyFTCLow_AlarmStatusPictureBox.Location = New System.Drawing.Point(278, 154)
        Me.CurrentlyFTCLow_AlarmStatusPictureBox.Name = "CurrentlyFTCLow_AlarmStatusPictureBox"
        Me.CurrentlyFTCLow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.CurrentlyFTCLow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.CurrentlyFTCLow_AlarmStatusPictureBox.TabIndex = 134
        Me.CurrentlyFTCLow_AlarmStatusPictureBox.TabStop = false
        'CurrentlyFTCLow_DialOnAlarmCheckBox
        Me.CurrentlyFTCLow_DialOnAlarmCheckBox.AutoSize = true
        Me.CurrentlyFTCLow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(390, 154)
        Me.CurrentlyFTCLow_DialOnAlarmCheckBox.Name = "CurrentlyFTCLow_DialOnAlarmCheckBox"
        Me.CurrentlyFTCLow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.CurrentlyFTCLow_DialOnAlarmCheckBox.TabIndex = 23
        Me.CurrentlyFTCLow_DialOnAlarmCheckBox.UseVisualStyleBackColor = true
        'CurrentlyFTCLow_AlarmEnableCheckBox
        Me.CurrentlyFTCLow_AlarmEnableCheckBox.AutoSize = true
        Me.CurrentlyFTCLow_AlarmEnableCheckBox.Location = New System.Drawing.Point(222, 154)
        Me.CurrentlyFTCLow_AlarmEnableCheckBox.Name = "CurrentlyFTCLow_AlarmEnableCheckBox"
        Me.CurrentlyFTCLow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.CurrentlyFTCLow_AlarmEnableCheckBox.TabIndex = 21
        Me.CurrentlyFTCLow_AlarmEnableCheckBox.UseVisualStyleBackColor = true
        'FTCLow_ClearButton
        Me.FTCLow_ClearButton.Location = New System.Drawing.Point(327, 128)
        Me.FTCLow_ClearButton.Name = "FTCLow_ClearButton"
        Me.FTCLow_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.FTCLow_ClearButton.TabIndex = 18
        Me.FTCLow_ClearButton.Text = "X"
        Me.FTCLow_ClearButton.UseVisualStyleBackColor = true
        'FTCLow_AlarmStatusPictureBox
        Me.FTCLow_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.FTCLow_AlarmStatusPictureBox.Location = New System.Drawing.Point(278, 130)
        Me.FTCLow_AlarmStatusPictureBox.Name = "FTCLow_AlarmStatusPictureBox"
        Me.FTCLow_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.FTCLow_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.FTCLow_AlarmStatusPictureBox.TabIndex = 130
        Me.FTCLow_AlarmStatusPictureBox.TabStop = false
        'FTCLow_DialOnAlarmCheckBox
        Me.FTCLow_DialOnAlarmCheckBox.AutoSize = true
        Me.FTCLow_DialOnAlarmCheckBox.Location = New System.Drawing.Point(390, 130)
        Me.FTCLow_DialOnAlarmCheckBox.Name = "FTCLow_DialOnAlarmCheckBox"
        Me.FTCLow_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.FTCLow_DialOnAlarmCheckBox.TabIndex = 19
        Me.FTCLow_DialOnAlarmCheckBox.UseVisualStyleBackColor = true
        'FTCLow_AlarmEnableCheckBox
        Me.FTCLow_AlarmEnableCheckBox.AutoSize = true
        Me.FTCLow_AlarmEnableCheckBox.Location = New System.Drawing.Point(222, 130)
        Me.FTCLow_AlarmEnableCheckBox.Name = "FTCLow_AlarmEnableCheckBox"
        Me.FTCLow_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.FTCLow_AlarmEnableCheckBox.TabIndex = 17
        Me.FTCLow_AlarmEnableCheckBox.UseVisualStyleBackColor = true
        'CurrentlyFTCHigh_ClearButton
        Me.CurrentlyFTCHigh_ClearButton.Location = New System.Drawing.Point(327, 78)
        Me.CurrentlyFTCHigh_ClearButton.Name = "CurrentlyFTCHigh_ClearButton"
        Me.CurrentlyFTCHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.CurrentlyFTCHigh_ClearButton.TabIndex = 11
        Me.CurrentlyFTCHigh_ClearButton.Text = "X"
        Me.CurrentlyFTCHigh_ClearButton.UseVisualStyleBackColor = true
        'CurrentlyFTCHigh_AlarmStatusPictureBox
        Me.CurrentlyFTCHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.CurrentlyFTCHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(278, 80)
        Me.CurrentlyFTCHigh_AlarmStatusPictureBox.Name = "CurrentlyFTCHigh_AlarmStatusPictureBox"
        Me.CurrentlyFTCHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.CurrentlyFTCHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.CurrentlyFTCHigh_AlarmStatusPictureBox.TabIndex = 126
        Me.CurrentlyFTCHigh_AlarmStatusPictureBox.TabStop = false
        'CurrentlyFTCHigh_DialOnAlarmCheckBox
        Me.CurrentlyFTCHigh_DialOnAlarmCheckBox.AutoSize = true
        Me.CurrentlyFTCHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(390, 80)
        Me.CurrentlyFTCHigh_DialOnAlarmCheckBox.Name = "CurrentlyFTCHigh_DialOnAlarmCheckBox"
        Me.CurrentlyFTCHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.CurrentlyFTCHigh_DialOnAlarmCheckBox.TabIndex = 12
        Me.CurrentlyFTCHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = true
        'CurrentlyFTCHigh_AlarmEnableCheckBox
        Me.CurrentlyFTCHigh_AlarmEnableCheckBox.AutoSize = true
        Me.CurrentlyFTCHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(222, 80)
        Me.CurrentlyFTCHigh_AlarmEnableCheckBox.Name = "CurrentlyFTCHigh_AlarmEnableCheckBox"
        Me.CurrentlyFTCHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.CurrentlyFTCHigh_AlarmEnableCheckBox.TabIndex = 10
        Me.CurrentlyFTCHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = true
        'FTCHigh_ClearButton
        Me.FTCHigh_ClearButton.Location = New System.Drawing.Point(327, 54)
        Me.FTCHigh_ClearButton.Name = "FTCHigh_ClearButton"
        Me.FTCHigh_ClearButton.Size = New System.Drawing.Size(33, 23)
        Me.FTCHigh_ClearButton.TabIndex = 7
        Me.FTCHigh_ClearButton.Text = "X"
        Me.FTCHigh_ClearButton.UseVisualStyleBackColor = true
        'FTCHigh_AlarmStatusPictureBox
        Me.FTCHigh_AlarmStatusPictureBox.Image = My.Resources.Resources.Indicator_Transparent
        Me.FTCHigh_AlarmStatusPictureBox.Location = New System.Drawing.Point(278, 56)
        Me.FTCHigh_AlarmStatusPictureBox.Name = "FTCHigh_AlarmStatusPictureBox"
        Me.FTCHigh_AlarmStatusPictureBox.Size = New System.Drawing.Size(13, 13)
        Me.FTCHigh_AlarmStatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.FTCHigh_AlarmStatusPictureBox.TabIndex = 122
        Me.FTCHigh_AlarmStatusPictureBox.TabStop = false
        'FTCHigh_DialOnAlarmCheckBox
        Me.FTCHigh_DialOnAlarmCheckBox.AutoSize = true
        Me.FTCHigh_DialOnAlarmCheckBox.Location = New System.Drawing.Point(390, 56)
        Me.FTCHigh_DialOnAlarmCheckBox.Name = "FTCHigh_DialOnAlarmCheckBox"
        Me.FTCHigh_DialOnAlarmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.FTCHigh_DialOnAlarmCheckBox.TabIndex = 8
        Me.FTCHigh_DialOnAlarmCheckBox.UseVisualStyleBackColor = true
        'FTCHigh_AlarmEnableCheckBox
        Me.FTCHigh_AlarmEnableCheckBox.AutoSize = true
        Me.FTCHigh_AlarmEnableCheckBox.Location = New System.Drawing.Point(222, 56)
        Me.FTCHigh_AlarmEnableCheckBox.Name = "FTCHigh_AlarmEnableCheckBox"
        Me.FTCHigh_AlarmEnableCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.FTCHigh_AlarmEnableCheckBox.TabIndex = 6
        Me.FTCHigh_AlarmEnableCheckBox.UseVisualStyleBackColor = true
        'Label259
        Me.Label259.AutoSize = true
        Me.Label259.Location = New System.Drawing.Point(324, 26)
        Me.Label259.Name = "Label259"
        Me.Label259.Size = New System.Drawing.Size(31, 13)
        Me.Label259.TabIndex = 3
        Me.Label259.Text = "Clear"
        'Label260
        Me.Label260.AutoSize = true
        Me.Label260.Location = New System.Drawing.Point(377, 19)
        Me.Label260.Name = "Label260"
        Me.Label260.Size = New System.Drawing.Size(40, 26)
        Me.Label260.TabIndex = 1
        Me.Label260.Text = "Dial on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "alarm"
        Me.Label260.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label261
        Me.Label261.AutoSize = true
        Me.Label261.Location = New System.Drawing.Point(268, 19)
        Me.Label261.Name = "Label261"
        Me.Label261.Size = New System.Drawing.Size(37, 26)
        Me.Label261.TabIndex = 0
        Me.Label261.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.Label261.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label262
        Me.Label262.AutoSize = true
        Me.Label262.Location = New System.Drawing.Point(210, 26)
        Me.Label262.Name = "Label262"
        Me.Label262.Size = New System.Drawing.Size(40, 13)
        Me.Label262.TabIndex = 2
        Me.Label262.Text = "Enable"
        Me.Label262.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label264
        Me.Label264.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label264.Location = New System.Drawing.Point(50, 133)
        Me.Label264.Name = "Label264"
        Me.Label264.Size = New System.Drawing.Size(127, 13)
        Me.Label264.TabIndex = 16
        Me.Label264.Text = "Failure to control Low:"
        Me.Label264.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label265
        Me.Label265.Location = New System.Drawing.Point(53, 207)
        Me.Label265.Name = "Label265"
        Me.Label265.Size = New System.Drawing.Size(124, 13)
        Me.Label265.TabIndex = 27
        Me.Label265.Text = "Inference of flow:"
        Me.Label265.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label266
        Me.Label266.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label266.Location = New System.Drawing.Point(50, 59)
        Me.Label266.Name = "Label266"
        Me.Label266.Size = New System.Drawing.Size(127, 13)
        Me.Label266.TabIndex = 5
        Me.Label266.Text = "Failure to control High:"
        Me.Label266.TextAlign = System.Drawing.ContentAlignment.TopRight
        'N4_StartStopControlButton
        Me.N4_StartStopControlButton.Location = New System.Drawing.Point(325, 6)
        Me.N4_StartStopControlButton.Name = "N4_StartStopControlButton"
        Me.N4_StartStopControlButton.Size = New System.Drawing.Size(75, 23)
        Me.N4_StartStopControlButton.TabIndex = 28
        Me.N4_StartStopControlButton.Text = "Start Control"
        Me.N4_StartStopControlButton.UseVisualStyleBackColor = true
        'N4_ControlStatusLabel
        Me.N4_ControlStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.N4_ControlStatusLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.N4_ControlStatusLabel.Location = New System.Drawing.Point(220, 7)
        Me.N4_ControlStatusLabel.Name = "N4_ControlStatusLabel"
        Me.N4_ControlStatusLabel.Size = New System.Drawing.Size(85, 20)
        Me.N4_ControlStatusLabel.TabIndex = 27
        Me.N4_ControlStatusLabel.Text = PC_CONTROLLING
        Me.N4_ControlStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label377
        Me.Label377.Location = New System.Drawing.Point(169, 11)
        Me.Label377.Name = "Label377"
        Me.Label377.Size = New System.Drawing.Size(45, 13)
        Me.Label377.TabIndex = 26
        Me.Label377.Text = "Status:"
        Me.Label377.TextAlign = System.Drawing.ContentAlignment.TopRight
        'N4_DisplayTab
        Me.N4_DisplayTab.BackColor = System.Drawing.Color.Transparent
        Me.N4_DisplayTab.Location = New System.Drawing.Point(4, 22)
        Me.N4_DisplayTab.Name = "N4_DisplayTab"
        Me.N4_DisplayTab.Size = New System.Drawing.Size(608, 456)
        Me.N4_DisplayTab.TabIndex = 17
        Me.N4_DisplayTab.Text = "Display"
        'MenuStrip1
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoggerToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.DevelopToolStripMenuItem, Me.DiagnosticsToolStripMenuItem, Me.ViewToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(616, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        'LoggerToolStripMenuItem
        Me.LoggerToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReadDataToolStripMenuItem, Me.ViewLogsToolStripMenuItem, Me.ModemToolStripMenuItem, Me.NewBatteryToolStripMenuItem, Me.ToolStripSeparator3, Me.ConfigureToolStripMenuItem, Me.ChangePasswordToolStripMenuItem, Me.LicenceKeyToolStripMenuItem, Me.FirmwareUpdateToolStripMenuItem, Me.ToolStripSeparator2, Me.FeaturesToolStripMenuItem, Me.DisconnectToolStripMenuItem, Me.ToolStripSeparator4, Me.ExitToolStripMenuItem})
        Me.LoggerToolStripMenuItem.Name = "LoggerToolStripMenuItem"
        Me.LoggerToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.LoggerToolStripMenuItem.Text = "&Logger"
        'ReadDataToolStripMenuItem
        Me.ReadDataToolStripMenuItem.Name = "ReadDataToolStripMenuItem"
        Me.ReadDataToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.ReadDataToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.ReadDataToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ReadDataToolStripMenuItem.Text = "&Read Data"
        'ViewLogsToolStripMenuItem
        Me.ViewLogsToolStripMenuItem.Name = "ViewLogsToolStripMenuItem"
        Me.ViewLogsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.ViewLogsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ViewLogsToolStripMenuItem.Text = "View Logs"
        'ModemToolStripMenuItem
        Me.ModemToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewLastNonRegToolStripMenuItem, Me.ViewAlarmsRxToolStripMenuItem, Me.ToolStripSeparator9, Me.SendLatestDataToolStripMenuItem, Me.SendBurstOfDataUpdatesToolStripMenuItem, Me.ListenForMessagesToolStripMenuItem, Me.ContactWITSMasterToolStripMenuItem, Me.ToolStripSeparator11, Me.GSMSignalToolStripMenuItem})
        Me.ModemToolStripMenuItem.Name = "ModemToolStripMenuItem"
        Me.ModemToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ModemToolStripMenuItem.Text = "Modem"
        'ViewLastNonRegToolStripMenuItem
        Me.ViewLastNonRegToolStripMenuItem.Name = "ViewLastNonRegToolStripMenuItem"
        Me.ViewLastNonRegToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ViewLastNonRegToolStripMenuItem.Text = "View Last Failed-To-Register"
        'ViewAlarmsRxToolStripMenuItem
        Me.ViewAlarmsRxToolStripMenuItem.Name = "ViewAlarmsRxToolStripMenuItem"
        Me.ViewAlarmsRxToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ViewAlarmsRxToolStripMenuItem.Text = VIEWALARMSRECEIVED
        'ToolStripSeparator9
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(227, 6)
        'SendLatestDataToolStripMenuItem
        Me.SendLatestDataToolStripMenuItem.Name = "SendLatestDataToolStripMenuItem"
        Me.SendLatestDataToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SendLatestDataToolStripMenuItem.Text = "Send &Latest Data"
        'SendBurstOfDataUpdatesToolStripMenuItem
        Me.SendBurstOfDataUpdatesToolStripMenuItem.Name = "SendBurstOfDataUpdatesToolStripMenuItem"
        Me.SendBurstOfDataUpdatesToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SendBurstOfDataUpdatesToolStripMenuItem.Text = "Send Burst of Data Updates"
        'ListenForMessagesToolStripMenuItem
        Me.ListenForMessagesToolStripMenuItem.Name = "ListenForMessagesToolStripMenuItem"
        Me.ListenForMessagesToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ListenForMessagesToolStripMenuItem.Text = "Listen for Messages"
        'ContactWITSMasterToolStripMenuItem
        Me.ContactWITSMasterToolStripMenuItem.Name = "ContactWITSMasterToolStripMenuItem"
        Me.ContactWITSMasterToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.ContactWITSMasterToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ContactWITSMasterToolStripMenuItem.Text = "Contact &WITS Master"
        'ToolStripSeparator11
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(227, 6)
        Me.ToolStripSeparator11.Visible = false
        'GSMSignalToolStripMenuItem
        Me.GSMSignalToolStripMenuItem.Enabled = false
        Me.GSMSignalToolStripMenuItem.Name = "GSMSignalToolStripMenuItem"
        Me.GSMSignalToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.GSMSignalToolStripMenuItem.Text = "Signal Logging"
        Me.GSMSignalToolStripMenuItem.Visible = false
        'NewBatteryToolStripMenuItem
        Me.NewBatteryToolStripMenuItem.Name = "NewBatteryToolStripMenuItem"
        Me.NewBatteryToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.NewBatteryToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NewBatteryToolStripMenuItem.Text = "New Battery"
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(177, 6)
        'ConfigureToolStripMenuItem
        Me.ConfigureToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigureEditToolStripMenuItem, Me.LoadConfigFileToolStripMenuItem, Me.LoadNWLFileToolStripMenuItem, Me.SaveCFGFileToolStripMenuItem, Me.ResetToolStripMenuItem, Me.ConfigureToolStripSeparator, Me.CelloReguloToolStripMenuItem})
        Me.ConfigureToolStripMenuItem.Name = "ConfigureToolStripMenuItem"
        Me.ConfigureToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ConfigureToolStripMenuItem.Text = "Configure"
        'ConfigureEditToolStripMenuItem
        Me.ConfigureEditToolStripMenuItem.Name = "ConfigureEditToolStripMenuItem"
        Me.ConfigureEditToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.ConfigureEditToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ConfigureEditToolStripMenuItem.Text = "Edit"
        'LoadConfigFileToolStripMenuItem
        Me.LoadConfigFileToolStripMenuItem.Name = "LoadConfigFileToolStripMenuItem"
        Me.LoadConfigFileToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.LoadConfigFileToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.LoadConfigFileToolStripMenuItem.Text = "<lcf>"
        'LoadNWLFileToolStripMenuItem
        Me.LoadNWLFileToolStripMenuItem.Name = "LoadNWLFileToolStripMenuItem"
        Me.LoadNWLFileToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.LoadNWLFileToolStripMenuItem.Text = "Load NWL File"
        'SaveCFGFileToolStripMenuItem
        Me.SaveCFGFileToolStripMenuItem.Name = "SaveCFGFileToolStripMenuItem"
        Me.SaveCFGFileToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SaveCFGFileToolStripMenuItem.Text = "Save CFG File"
        'ResetToolStripMenuItem
        Me.ResetToolStripMenuItem.Name = "ResetToolStripMenuItem"
        Me.ResetToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ResetToolStripMenuItem.Text = "Reset"
        'ConfigureToolStripSeparator
        Me.ConfigureToolStripSeparator.Name = "ConfigureToolStripSeparator"
        Me.ConfigureToolStripSeparator.Size = New System.Drawing.Size(177, 6)
        'CelloReguloToolStripMenuItem
        Me.CelloReguloToolStripMenuItem.Name = "CelloReguloToolStripMenuItem"
        Me.CelloReguloToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CelloReguloToolStripMenuItem.Text = "Cello <-> Regulo"
        'ChangePasswordToolStripMenuItem
        Me.ChangePasswordToolStripMenuItem.Name = "ChangePasswordToolStripMenuItem"
        Me.ChangePasswordToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ChangePasswordToolStripMenuItem.Text = "Change &Password"
        'LicenceKeyToolStripMenuItem
        Me.LicenceKeyToolStripMenuItem.Name = "LicenceKeyToolStripMenuItem"
        Me.LicenceKeyToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.LicenceKeyToolStripMenuItem.Text = "Licence Key"
        'FirmwareUpdateToolStripMenuItem
        Me.FirmwareUpdateToolStripMenuItem.Name = "FirmwareUpdateToolStripMenuItem"
        Me.FirmwareUpdateToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FirmwareUpdateToolStripMenuItem.Text = "Firmware Update"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(177, 6)
        'FeaturesToolStripMenuItem
        Me.FeaturesToolStripMenuItem.Name = "FeaturesToolStripMenuItem"
        Me.FeaturesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FeaturesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FeaturesToolStripMenuItem.Text = "&Features"
        'DisconnectToolStripMenuItem
        Me.DisconnectToolStripMenuItem.Name = "DisconnectToolStripMenuItem"
        Me.DisconnectToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.DisconnectToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DisconnectToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DisconnectToolStripMenuItem.Text = "&Disconnect"
        'ToolStripSeparator4
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(177, 6)
        'ExitToolStripMenuItem
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExitToolStripMenuItem.Text = "&Exit"
        'ToolsToolStripMenuItem
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SensorToolkitToolStripMenuItem, Me.EditAlarmProfileToolStripMenuItem, Me.EditControlProfileToolStripMenuItem, Me.TerminalToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.ToolsToolStripSeparator, Me.HardwareBuildToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(47, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        'SensorToolkitToolStripMenuItem
        Me.SensorToolkitToolStripMenuItem.Name = "SensorToolkitToolStripMenuItem"
        Me.SensorToolkitToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.SensorToolkitToolStripMenuItem.Text = "Sensor Toolkit"
        'EditAlarmProfileToolStripMenuItem
        Me.EditAlarmProfileToolStripMenuItem.Name = "EditAlarmProfileToolStripMenuItem"
        Me.EditAlarmProfileToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.EditAlarmProfileToolStripMenuItem.Text = "Edit &Alarm Profile"
        Me.EditAlarmProfileToolStripMenuItem.Visible = false
        'EditControlProfileToolStripMenuItem
        Me.EditControlProfileToolStripMenuItem.Name = "EditControlProfileToolStripMenuItem"
        Me.EditControlProfileToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.EditControlProfileToolStripMenuItem.Text = "Edit &Control Profile"
        'TerminalToolStripMenuItem
        Me.TerminalToolStripMenuItem.Name = "TerminalToolStripMenuItem"
        Me.TerminalToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+T"
        Me.TerminalToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.TerminalToolStripMenuItem.Text = "&Terminal"
        'OptionsToolStripMenuItem
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        'ToolsToolStripSeparator
        Me.ToolsToolStripSeparator.Name = "ToolsToolStripSeparator"
        Me.ToolsToolStripSeparator.Size = New System.Drawing.Size(195, 6)
        'HardwareBuildToolStripMenuItem
        Me.HardwareBuildToolStripMenuItem.Name = "HardwareBuildToolStripMenuItem"
        Me.HardwareBuildToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.HardwareBuildToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.HardwareBuildToolStripMenuItem.Text = "Hardware Build"
    End Sub
End Class
