Partial Class Form1
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "(0=disabled)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BypassValveHeadlossUnitsLabel
        '
        Me.BypassValveHeadlossUnitsLabel.AutoSize = True
        Me.BypassValveHeadlossUnitsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BypassValveHeadlossUnitsLabel.Location = New System.Drawing.Point(146, 3)
        Me.BypassValveHeadlossUnitsLabel.Name = "BypassValveHeadlossUnitsLabel"
        Me.BypassValveHeadlossUnitsLabel.Size = New System.Drawing.Size(15, 13)
        Me.BypassValveHeadlossUnitsLabel.TabIndex = 24
        Me.BypassValveHeadlossUnitsLabel.Text = "m"
        Me.BypassValveHeadlossUnitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BypassValveHeadlossNUD
        '
        Me.BypassValveHeadlossNUD.Location = New System.Drawing.Point(80, 1)
        Me.BypassValveHeadlossNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.BypassValveHeadlossNUD.Name = "BypassValveHeadlossNUD"
        Me.BypassValveHeadlossNUD.Size = New System.Drawing.Size(60, 20)
        Me.BypassValveHeadlossNUD.TabIndex = 23
        Me.BypassValveHeadlossNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BypassValveDisableLabel
        '
        Me.BypassValveDisableLabel.AutoSize = True
        Me.BypassValveDisableLabel.ForeColor = System.Drawing.Color.Red
        Me.BypassValveDisableLabel.Location = New System.Drawing.Point(109, 20)
        Me.BypassValveDisableLabel.Name = "BypassValveDisableLabel"
        Me.BypassValveDisableLabel.Size = New System.Drawing.Size(209, 13)
        Me.BypassValveDisableLabel.TabIndex = 40
        Me.BypassValveDisableLabel.Text = "Disabled (Outlet && Inlet ranges must match)"
        '
        '_420FeedbackPanel
        '
        Me._420FeedbackPanel.Controls.Add(Me.Label134)
        Me._420FeedbackPanel.Controls.Add(Me._420FeedbackCheckBox)
        Me._420FeedbackPanel.Controls.Add(Me._420FeedbackDisabledLabel)
        Me._420FeedbackPanel.Location = New System.Drawing.Point(0, 65)
        Me._420FeedbackPanel.Name = "_420FeedbackPanel"
        Me._420FeedbackPanel.Size = New System.Drawing.Size(570, 17)
        Me._420FeedbackPanel.TabIndex = 40
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(6, 3)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(196, 13)
        Me.Label134.TabIndex = 29
        Me.Label134.Text = "Use 4-20mA signal for control feedback:"
        '
        '_420FeedbackCheckBox
        '
        Me._420FeedbackCheckBox.AutoSize = True
        Me._420FeedbackCheckBox.Location = New System.Drawing.Point(216, 3)
        Me._420FeedbackCheckBox.Name = "_420FeedbackCheckBox"
        Me._420FeedbackCheckBox.Size = New System.Drawing.Size(15, 14)
        Me._420FeedbackCheckBox.TabIndex = 30
        Me._420FeedbackCheckBox.UseVisualStyleBackColor = True
        '
        '_420FeedbackDisabledLabel
        '
        Me._420FeedbackDisabledLabel.AutoSize = True
        Me._420FeedbackDisabledLabel.ForeColor = System.Drawing.Color.Red
        Me._420FeedbackDisabledLabel.Location = New System.Drawing.Point(213, 3)
        Me._420FeedbackDisabledLabel.Name = "_420FeedbackDisabledLabel"
        Me._420FeedbackDisabledLabel.Size = New System.Drawing.Size(136, 13)
        Me._420FeedbackDisabledLabel.TabIndex = 39
        Me._420FeedbackDisabledLabel.Text = "Disabled (Premium Feature)"
        '
        'Label117
        '
        Me.Label117.Location = New System.Drawing.Point(107, 44)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(103, 13)
        Me.Label117.TabIndex = 22
        Me.Label117.Text = "Threshold = Vmax +"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OutletProtectionUnitsLabel
        '
        Me.OutletProtectionUnitsLabel.AutoSize = True
        Me.OutletProtectionUnitsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutletProtectionUnitsLabel.Location = New System.Drawing.Point(282, 44)
        Me.OutletProtectionUnitsLabel.Name = "OutletProtectionUnitsLabel"
        Me.OutletProtectionUnitsLabel.Size = New System.Drawing.Size(15, 13)
        Me.OutletProtectionUnitsLabel.TabIndex = 24
        Me.OutletProtectionUnitsLabel.Text = "m"
        Me.OutletProtectionUnitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.Location = New System.Drawing.Point(334, 44)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(64, 13)
        Me.Label119.TabIndex = 25
        Me.Label119.Text = "(0=disabled)"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutletProtectionThresholdNUD
        '
        Me.OutletProtectionThresholdNUD.Location = New System.Drawing.Point(216, 42)
        Me.OutletProtectionThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.OutletProtectionThresholdNUD.Name = "OutletProtectionThresholdNUD"
        Me.OutletProtectionThresholdNUD.Size = New System.Drawing.Size(60, 20)
        Me.OutletProtectionThresholdNUD.TabIndex = 23
        Me.OutletProtectionThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.Location = New System.Drawing.Point(6, 44)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(89, 13)
        Me.Label132.TabIndex = 27
        Me.Label132.Text = "Outlet Protection:"
        Me.Label132.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.Location = New System.Drawing.Point(6, 20)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(74, 13)
        Me.Label131.TabIndex = 26
        Me.Label131.Text = "Bypass Valve:"
        Me.Label131.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InletGroupBox
        '
        Me.InletGroupBox.Controls.Add(Me.InletSettingsPanel)
        Me.InletGroupBox.Controls.Add(Me.Label118)
        Me.InletGroupBox.Controls.Add(Me.InletDisabledLabel)
        Me.InletGroupBox.Location = New System.Drawing.Point(6, 182)
        Me.InletGroupBox.Name = "InletGroupBox"
        Me.InletGroupBox.Size = New System.Drawing.Size(570, 47)
        Me.InletGroupBox.TabIndex = 36
        Me.InletGroupBox.TabStop = False
        Me.InletGroupBox.Text = "Inlet"
        '
        'InletSettingsPanel
        '
        Me.InletSettingsPanel.Controls.Add(Me.InletProfilePanel)
        Me.InletSettingsPanel.Controls.Add(Me.InletModeComboBox)
        Me.InletSettingsPanel.Location = New System.Drawing.Point(121, 17)
        Me.InletSettingsPanel.Name = "InletSettingsPanel"
        Me.InletSettingsPanel.Size = New System.Drawing.Size(449, 22)
        Me.InletSettingsPanel.TabIndex = 27
        '
        'InletProfilePanel
        '
        Me.InletProfilePanel.Controls.Add(Me.InletProfileWarningPictureBox)
        Me.InletProfilePanel.Controls.Add(Me.Label129)
        Me.InletProfilePanel.Controls.Add(Me.InletProfileComboBox)
        Me.InletProfilePanel.Location = New System.Drawing.Point(182, 0)
        Me.InletProfilePanel.Name = "InletProfilePanel"
        Me.InletProfilePanel.Size = New System.Drawing.Size(264, 22)
        Me.InletProfilePanel.TabIndex = 39
        '
        'InletProfileWarningPictureBox
        '
        Me.InletProfileWarningPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.InletProfileWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InletProfileWarningPictureBox.Image = Global.DrameNex.My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.InletProfileWarningPictureBox.Location = New System.Drawing.Point(209, 0)
        Me.InletProfileWarningPictureBox.Name = "InletProfileWarningPictureBox"
        Me.InletProfileWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.InletProfileWarningPictureBox.TabIndex = 66
        Me.InletProfileWarningPictureBox.TabStop = False
        '
        'Label129
        '
        Me.Label129.Location = New System.Drawing.Point(45, 3)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(47, 13)
        Me.Label129.TabIndex = 18
        Me.Label129.Text = "Profile:"
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'InletProfileComboBox
        '
        Me.InletProfileComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.InletProfileComboBox.FormattingEnabled = True
        Me.InletProfileComboBox.Location = New System.Drawing.Point(98, 0)
        Me.InletProfileComboBox.Name = "InletProfileComboBox"
        Me.InletProfileComboBox.Size = New System.Drawing.Size(105, 21)
        Me.InletProfileComboBox.TabIndex = 19
        '
        'InletModeComboBox
        '
        Me.InletModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.InletModeComboBox.FormattingEnabled = True
        Me.InletModeComboBox.Location = New System.Drawing.Point(0, 0)
        Me.InletModeComboBox.Name = "InletModeComboBox"
        Me.InletModeComboBox.Size = New System.Drawing.Size(135, 21)
        Me.InletModeComboBox.TabIndex = 17
        '
        'Label118
        '
        Me.Label118.Location = New System.Drawing.Point(10, 20)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(105, 13)
        Me.Label118.TabIndex = 15
        Me.Label118.Text = "Sustaining Mode:"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'InletDisabledLabel
        '
        Me.InletDisabledLabel.AutoSize = True
        Me.InletDisabledLabel.ForeColor = System.Drawing.Color.Red
        Me.InletDisabledLabel.Location = New System.Drawing.Point(118, 20)
        Me.InletDisabledLabel.Name = "InletDisabledLabel"
        Me.InletDisabledLabel.Size = New System.Drawing.Size(136, 13)
        Me.InletDisabledLabel.TabIndex = 40
        Me.InletDisabledLabel.Text = "Disabled (Premium Feature)"
        '
        'C4_OutletGroupBox
        '
        Me.C4_OutletGroupBox.Controls.Add(Me.ControlResponseGroupBox)
        Me.C4_OutletGroupBox.Controls.Add(Me.FlowRegulationGroupBox)
        Me.C4_OutletGroupBox.Controls.Add(Me.OutletProfilePanel)
        Me.C4_OutletGroupBox.Controls.Add(Me.C4_OutletModeComboBox)
        Me.C4_OutletGroupBox.Controls.Add(Me.Label113)
        Me.C4_OutletGroupBox.Controls.Add(Me.OutletAltProfilePanel)
        Me.C4_OutletGroupBox.Controls.Add(Me.AlarmDecayPanel)
        Me.C4_OutletGroupBox.Controls.Add(Me.Label17)
        Me.C4_OutletGroupBox.Controls.Add(Me.AveragingNUD)
        Me.C4_OutletGroupBox.Controls.Add(Me.AveragingTimeLabel)
        Me.C4_OutletGroupBox.Controls.Add(Me.TankLevelGroupBox)
        Me.C4_OutletGroupBox.Controls.Add(Me.ClosedLoopCommsGroupBox)
        Me.C4_OutletGroupBox.Location = New System.Drawing.Point(6, 6)
        Me.C4_OutletGroupBox.Name = "C4_OutletGroupBox"
        Me.C4_OutletGroupBox.Size = New System.Drawing.Size(570, 170)
        Me.C4_OutletGroupBox.TabIndex = 26
        Me.C4_OutletGroupBox.TabStop = False
        Me.C4_OutletGroupBox.Text = "Outlet"
        '
        'ControlResponseGroupBox
        '
        Me.ControlResponseGroupBox.Controls.Add(Me.CRIncrementNUD)
        Me.ControlResponseGroupBox.Controls.Add(Me.CRIncrementLabel)
        Me.ControlResponseGroupBox.Controls.Add(Me.Label40)
        Me.ControlResponseGroupBox.Controls.Add(Me.CRDecrementPanel)
        Me.ControlResponseGroupBox.Location = New System.Drawing.Point(306, 92)
        Me.ControlResponseGroupBox.Name = "ControlResponseGroupBox"
        Me.ControlResponseGroupBox.Size = New System.Drawing.Size(258, 72)
        Me.ControlResponseGroupBox.TabIndex = 6
        Me.ControlResponseGroupBox.TabStop = False
        Me.ControlResponseGroupBox.Text = "Control Response"
        '
        'CRIncrementNUD
        '
        Me.CRIncrementNUD.Location = New System.Drawing.Point(128, 18)
        Me.CRIncrementNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.CRIncrementNUD.Name = "CRIncrementNUD"
        Me.CRIncrementNUD.Size = New System.Drawing.Size(48, 20)
        Me.CRIncrementNUD.TabIndex = 1
        Me.CRIncrementNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CRIncrementLabel
        '
        Me.CRIncrementLabel.AutoSize = True
        Me.CRIncrementLabel.Location = New System.Drawing.Point(181, 20)
        Me.CRIncrementLabel.Name = "CRIncrementLabel"
        Me.CRIncrementLabel.Size = New System.Drawing.Size(63, 13)
        Me.CRIncrementLabel.TabIndex = 2
        Me.CRIncrementLabel.Text = "/256 = 0.50"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(47, 20)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(75, 13)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "Increment:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CRDecrementPanel
        '
        Me.CRDecrementPanel.Controls.Add(Me.CRDecrementNUD)
        Me.CRDecrementPanel.Controls.Add(Me.Label18)
        Me.CRDecrementPanel.Controls.Add(Me.CRDecrementLabel)
        Me.CRDecrementPanel.Location = New System.Drawing.Point(9, 41)
        Me.CRDecrementPanel.Name = "CRDecrementPanel"
        Me.CRDecrementPanel.Size = New System.Drawing.Size(243, 22)
        Me.CRDecrementPanel.TabIndex = 35
        '
        'CRDecrementNUD
        '
        Me.CRDecrementNUD.Location = New System.Drawing.Point(119, 1)
        Me.CRDecrementNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.CRDecrementNUD.Name = "CRDecrementNUD"
        Me.CRDecrementNUD.Size = New System.Drawing.Size(48, 20)
        Me.CRDecrementNUD.TabIndex = 4
        Me.CRDecrementNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(38, 3)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 13)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Decrement:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CRDecrementLabel
        '
        Me.CRDecrementLabel.AutoSize = True
        Me.CRDecrementLabel.Location = New System.Drawing.Point(172, 3)
        Me.CRDecrementLabel.Name = "CRDecrementLabel"
        Me.CRDecrementLabel.Size = New System.Drawing.Size(63, 13)
        Me.CRDecrementLabel.TabIndex = 5
        Me.CRDecrementLabel.Text = "/256 = 0.50"
        '
        'FlowRegulationGroupBox
        '
        Me.FlowRegulationGroupBox.Controls.Add(Me.Label144)
        Me.FlowRegulationGroupBox.Controls.Add(Me.FlowRegFailsafePanel)
        Me.FlowRegulationGroupBox.Controls.Add(Me.FlowRegMaxFlowLabel)
        Me.FlowRegulationGroupBox.Controls.Add(Me.FlowRegScalerNUD)
        Me.FlowRegulationGroupBox.Controls.Add(Me.Label142)
        Me.FlowRegulationGroupBox.Controls.Add(Me.Label143)
        Me.FlowRegulationGroupBox.Controls.Add(Me.FlowRegSamplingIntervalNUD)
        Me.FlowRegulationGroupBox.Location = New System.Drawing.Point(6, 68)
        Me.FlowRegulationGroupBox.Name = "FlowRegulationGroupBox"
        Me.FlowRegulationGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FlowRegulationGroupBox.Size = New System.Drawing.Size(376, 96)
        Me.FlowRegulationGroupBox.TabIndex = 34
        Me.FlowRegulationGroupBox.TabStop = False
        Me.FlowRegulationGroupBox.Text = "Flow Regulation"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.Location = New System.Drawing.Point(197, 20)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(29, 13)
        Me.Label144.TabIndex = 35
        Me.Label144.Text = "secs"
        Me.Label144.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowRegFailsafePanel
        '
        Me.FlowRegFailsafePanel.Controls.Add(Me.Label141)
        Me.FlowRegFailsafePanel.Controls.Add(Me.FlowRegFailsafePressureUnitsLabel)
        Me.FlowRegFailsafePanel.Controls.Add(Me.FlowRegFailsafePressureNUD)
        Me.FlowRegFailsafePanel.Location = New System.Drawing.Point(15, 65)
        Me.FlowRegFailsafePanel.Name = "FlowRegFailsafePanel"
        Me.FlowRegFailsafePanel.Size = New System.Drawing.Size(261, 22)
        Me.FlowRegFailsafePanel.TabIndex = 34
        '
        'Label141
        '
        Me.Label141.Location = New System.Drawing.Point(3, 3)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(119, 13)
        Me.Label141.TabIndex = 3
        Me.Label141.Text = "Failsafe Pressure:"
        Me.Label141.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FlowRegFailsafePressureUnitsLabel
        '
        Me.FlowRegFailsafePressureUnitsLabel.AutoSize = True
        Me.FlowRegFailsafePressureUnitsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlowRegFailsafePressureUnitsLabel.Location = New System.Drawing.Point(194, 3)
        Me.FlowRegFailsafePressureUnitsLabel.Name = "FlowRegFailsafePressureUnitsLabel"
        Me.FlowRegFailsafePressureUnitsLabel.Size = New System.Drawing.Size(15, 13)
        Me.FlowRegFailsafePressureUnitsLabel.TabIndex = 3
        Me.FlowRegFailsafePressureUnitsLabel.Text = "m"
        Me.FlowRegFailsafePressureUnitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowRegFailsafePressureNUD
        '
        Me.FlowRegFailsafePressureNUD.Location = New System.Drawing.Point(128, 1)
        Me.FlowRegFailsafePressureNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.FlowRegFailsafePressureNUD.Name = "FlowRegFailsafePressureNUD"
        Me.FlowRegFailsafePressureNUD.Size = New System.Drawing.Size(60, 20)
        Me.FlowRegFailsafePressureNUD.TabIndex = 4
        Me.FlowRegFailsafePressureNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FlowRegMaxFlowLabel
        '
        Me.FlowRegMaxFlowLabel.AutoSize = True
        Me.FlowRegMaxFlowLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlowRegMaxFlowLabel.Location = New System.Drawing.Point(197, 44)
        Me.FlowRegMaxFlowLabel.Name = "FlowRegMaxFlowLabel"
        Me.FlowRegMaxFlowLabel.Size = New System.Drawing.Size(61, 13)
        Me.FlowRegMaxFlowLabel.TabIndex = 2
        Me.FlowRegMaxFlowLabel.Text = "(Max flow ="
        Me.FlowRegMaxFlowLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowRegScalerNUD
        '
        Me.FlowRegScalerNUD.Location = New System.Drawing.Point(143, 42)
        Me.FlowRegScalerNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.FlowRegScalerNUD.Name = "FlowRegScalerNUD"
        Me.FlowRegScalerNUD.Size = New System.Drawing.Size(48, 20)
        Me.FlowRegScalerNUD.TabIndex = 1
        Me.FlowRegScalerNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label142
        '
        Me.Label142.Location = New System.Drawing.Point(18, 20)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(119, 13)
        Me.Label142.TabIndex = 0
        Me.Label142.Text = "Sampling Interval:"
        Me.Label142.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label143
        '
        Me.Label143.Location = New System.Drawing.Point(18, 44)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(119, 13)
        Me.Label143.TabIndex = 0
        Me.Label143.Text = "Scaler:"
        Me.Label143.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FlowRegSamplingIntervalNUD
        '
        Me.FlowRegSamplingIntervalNUD.Location = New System.Drawing.Point(143, 18)
        Me.FlowRegSamplingIntervalNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.FlowRegSamplingIntervalNUD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FlowRegSamplingIntervalNUD.Name = "FlowRegSamplingIntervalNUD"
        Me.FlowRegSamplingIntervalNUD.Size = New System.Drawing.Size(48, 20)
        Me.FlowRegSamplingIntervalNUD.TabIndex = 1
        Me.FlowRegSamplingIntervalNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FlowRegSamplingIntervalNUD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'OutletProfilePanel
        '
        Me.OutletProfilePanel.Controls.Add(Me.OutletProfileWarningPictureBox)
        Me.OutletProfilePanel.Controls.Add(Me.OutletProfileLabel)
        Me.OutletProfilePanel.Controls.Add(Me.C4_OutletProfileComboBox)
        Me.OutletProfilePanel.Location = New System.Drawing.Point(306, 17)
        Me.OutletProfilePanel.Name = "OutletProfilePanel"
        Me.OutletProfilePanel.Size = New System.Drawing.Size(264, 22)
        Me.OutletProfilePanel.TabIndex = 37
        '
        'OutletProfileWarningPictureBox
        '
        Me.OutletProfileWarningPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.OutletProfileWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OutletProfileWarningPictureBox.Image = Global.DrameNex.My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.OutletProfileWarningPictureBox.Location = New System.Drawing.Point(206, 0)
        Me.OutletProfileWarningPictureBox.Name = "OutletProfileWarningPictureBox"
        Me.OutletProfileWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.OutletProfileWarningPictureBox.TabIndex = 66
        Me.OutletProfileWarningPictureBox.TabStop = False
        '
        'OutletProfileLabel
        '
        Me.OutletProfileLabel.Location = New System.Drawing.Point(1, 3)
        Me.OutletProfileLabel.Name = "OutletProfileLabel"
        Me.OutletProfileLabel.Size = New System.Drawing.Size(88, 13)
        Me.OutletProfileLabel.TabIndex = 31
        Me.OutletProfileLabel.Text = "Fallback profile:"
        Me.OutletProfileLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'C4_OutletProfileComboBox
        '
        Me.C4_OutletProfileComboBox.FormattingEnabled = True
        Me.C4_OutletProfileComboBox.Location = New System.Drawing.Point(95, 0)
        Me.C4_OutletProfileComboBox.Name = "C4_OutletProfileComboBox"
        Me.C4_OutletProfileComboBox.Size = New System.Drawing.Size(105, 21)
        Me.C4_OutletProfileComboBox.TabIndex = 32
        Me.C4_OutletProfileComboBox.Text = "Fixed Pressure"
        '
        'C4_OutletModeComboBox
        '
        Me.C4_OutletModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C4_OutletModeComboBox.FormattingEnabled = True
        Me.C4_OutletModeComboBox.Location = New System.Drawing.Point(121, 17)
        Me.C4_OutletModeComboBox.Name = "C4_OutletModeComboBox"
        Me.C4_OutletModeComboBox.Size = New System.Drawing.Size(135, 21)
        Me.C4_OutletModeComboBox.TabIndex = 16
        '
        'Label113
        '
        Me.Label113.Location = New System.Drawing.Point(10, 20)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(105, 13)
        Me.Label113.TabIndex = 14
        Me.Label113.Text = "Regulation Mode:"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OutletAltProfilePanel
        '
        Me.OutletAltProfilePanel.Controls.Add(Me.OutletAltProfileWarningPictureBox)
        Me.OutletAltProfilePanel.Controls.Add(Me.C4_OutletAltProfileComboBox)
        Me.OutletAltProfilePanel.Controls.Add(Me.OutletAltProfileLabel)
        Me.OutletAltProfilePanel.Controls.Add(Me.OutletAltProfileDisabledLabel)
        Me.OutletAltProfilePanel.Location = New System.Drawing.Point(306, 41)
        Me.OutletAltProfilePanel.Name = "OutletAltProfilePanel"
        Me.OutletAltProfilePanel.Size = New System.Drawing.Size(264, 22)
        Me.OutletAltProfilePanel.TabIndex = 38
        '
        'OutletAltProfileWarningPictureBox
        '
        Me.OutletAltProfileWarningPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.OutletAltProfileWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OutletAltProfileWarningPictureBox.Image = Global.DrameNex.My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.OutletAltProfileWarningPictureBox.Location = New System.Drawing.Point(206, 0)
        Me.OutletAltProfileWarningPictureBox.Name = "OutletAltProfileWarningPictureBox"
        Me.OutletAltProfileWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.OutletAltProfileWarningPictureBox.TabIndex = 66
        Me.OutletAltProfileWarningPictureBox.TabStop = False
        '
        'C4_OutletAltProfileComboBox
        '
        Me.C4_OutletAltProfileComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C4_OutletAltProfileComboBox.FormattingEnabled = True
        Me.C4_OutletAltProfileComboBox.Location = New System.Drawing.Point(95, 0)
        Me.C4_OutletAltProfileComboBox.Name = "C4_OutletAltProfileComboBox"
        Me.C4_OutletAltProfileComboBox.Size = New System.Drawing.Size(105, 21)
        Me.C4_OutletAltProfileComboBox.TabIndex = 33
        '
        'OutletAltProfileLabel
        '
        Me.OutletAltProfileLabel.Location = New System.Drawing.Point(1, 3)
        Me.OutletAltProfileLabel.Name = "OutletAltProfileLabel"
        Me.OutletAltProfileLabel.Size = New System.Drawing.Size(88, 13)
        Me.OutletAltProfileLabel.TabIndex = 31
        Me.OutletAltProfileLabel.Text = "Alt profile:"
        Me.OutletAltProfileLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OutletAltProfileDisabledLabel
        '
        Me.OutletAltProfileDisabledLabel.AutoSize = True
        Me.OutletAltProfileDisabledLabel.ForeColor = System.Drawing.Color.Red
        Me.OutletAltProfileDisabledLabel.Location = New System.Drawing.Point(92, 3)
        Me.OutletAltProfileDisabledLabel.Name = "OutletAltProfileDisabledLabel"
        Me.OutletAltProfileDisabledLabel.Size = New System.Drawing.Size(136, 13)
        Me.OutletAltProfileDisabledLabel.TabIndex = 40
        Me.OutletAltProfileDisabledLabel.Text = "Disabled (Premium Feature)"
        '
        'AlarmDecayPanel
        '
        Me.AlarmDecayPanel.Controls.Add(Me.AlarmDecaySettingsPanel)
        Me.AlarmDecayPanel.Controls.Add(Me.Label130)
        Me.AlarmDecayPanel.Controls.Add(Me.AlarmDecayDisabledLabel)
        Me.AlarmDecayPanel.Location = New System.Drawing.Point(306, 67)
        Me.AlarmDecayPanel.Name = "AlarmDecayPanel"
        Me.AlarmDecayPanel.Size = New System.Drawing.Size(264, 22)
        Me.AlarmDecayPanel.TabIndex = 36
        '
        'AlarmDecaySettingsPanel
        '
        Me.AlarmDecaySettingsPanel.Controls.Add(Me.AlarmDecayNUD)
        Me.AlarmDecaySettingsPanel.Controls.Add(Me.Label16)
        Me.AlarmDecaySettingsPanel.Location = New System.Drawing.Point(95, 0)
        Me.AlarmDecaySettingsPanel.Name = "AlarmDecaySettingsPanel"
        Me.AlarmDecaySettingsPanel.Size = New System.Drawing.Size(164, 22)
        Me.AlarmDecaySettingsPanel.TabIndex = 38
        '
        'AlarmDecayNUD
        '
        Me.AlarmDecayNUD.Location = New System.Drawing.Point(0, 1)
        Me.AlarmDecayNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.AlarmDecayNUD.Name = "AlarmDecayNUD"
        Me.AlarmDecayNUD.Size = New System.Drawing.Size(48, 20)
        Me.AlarmDecayNUD.TabIndex = 29
        Me.AlarmDecayNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(50, 3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(106, 13)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "minutes  (0=disabled)"
        '
        'Label130
        '
        Me.Label130.Location = New System.Drawing.Point(1, 3)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(88, 13)
        Me.Label130.TabIndex = 20
        Me.Label130.Text = "Alarm Decay:"
        Me.Label130.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'AlarmDecayDisabledLabel
        '
        Me.AlarmDecayDisabledLabel.AutoSize = True
        Me.AlarmDecayDisabledLabel.ForeColor = System.Drawing.Color.Red
        Me.AlarmDecayDisabledLabel.Location = New System.Drawing.Point(92, 3)
        Me.AlarmDecayDisabledLabel.Name = "AlarmDecayDisabledLabel"
        Me.AlarmDecayDisabledLabel.Size = New System.Drawing.Size(136, 13)
        Me.AlarmDecayDisabledLabel.TabIndex = 40
        Me.AlarmDecayDisabledLabel.Text = "Disabled (Premium Feature)"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(6, 44)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(109, 13)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "Pressure Averaging:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'AveragingNUD
        '
        Me.AveragingNUD.Location = New System.Drawing.Point(121, 42)
        Me.AveragingNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.AveragingNUD.Name = "AveragingNUD"
        Me.AveragingNUD.Size = New System.Drawing.Size(48, 20)
        Me.AveragingNUD.TabIndex = 27
        Me.AveragingNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AveragingTimeLabel
        '
        Me.AveragingTimeLabel.AutoSize = True
        Me.AveragingTimeLabel.Location = New System.Drawing.Point(171, 44)
        Me.AveragingTimeLabel.Name = "AveragingTimeLabel"
        Me.AveragingTimeLabel.Size = New System.Drawing.Size(106, 13)
        Me.AveragingTimeLabel.TabIndex = 28
        Me.AveragingTimeLabel.Text = "samples   (10.3 secs)"
        '
        'TankLevelGroupBox
        '
        Me.TankLevelGroupBox.Controls.Add(Me.TankLevelSettingsPanel)
        Me.TankLevelGroupBox.Controls.Add(Me.TankLevelDisabledLabel)
        Me.TankLevelGroupBox.Location = New System.Drawing.Point(6, 92)
        Me.TankLevelGroupBox.Name = "TankLevelGroupBox"
        Me.TankLevelGroupBox.Size = New System.Drawing.Size(262, 72)
        Me.TankLevelGroupBox.TabIndex = 39
        Me.TankLevelGroupBox.TabStop = False
        Me.TankLevelGroupBox.Text = "Tank/reservoir level control"
        '
        'TankLevelSettingsPanel
        '
        Me.TankLevelSettingsPanel.Controls.Add(Me.Label123)
        Me.TankLevelSettingsPanel.Controls.Add(Me.Label124)
        Me.TankLevelSettingsPanel.Controls.Add(Me.Label110)
        Me.TankLevelSettingsPanel.Controls.Add(Me.TankLevelTimeoutNUD)
        Me.TankLevelSettingsPanel.Controls.Add(Me.TankLevelUnitsLabel)
        Me.TankLevelSettingsPanel.Controls.Add(Me.Label120)
        Me.TankLevelSettingsPanel.Controls.Add(Me.TankLevelFillOffsetNUD)
        Me.TankLevelSettingsPanel.Location = New System.Drawing.Point(8, 17)
        Me.TankLevelSettingsPanel.Name = "TankLevelSettingsPanel"
        Me.TankLevelSettingsPanel.Size = New System.Drawing.Size(253, 48)
        Me.TankLevelSettingsPanel.TabIndex = 28
        '
        'Label123
        '
        Me.Label123.Location = New System.Drawing.Point(0, 27)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(61, 13)
        Me.Label123.TabIndex = 31
        Me.Label123.Text = "Timeout:"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(121, 27)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(43, 13)
        Me.Label124.TabIndex = 33
        Me.Label124.Text = "minutes"
        '
        'Label110
        '
        Me.Label110.Location = New System.Drawing.Point(0, 3)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(61, 13)
        Me.Label110.TabIndex = 22
        Me.Label110.Text = "Fill Offset:"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TankLevelTimeoutNUD
        '
        Me.TankLevelTimeoutNUD.Location = New System.Drawing.Point(67, 25)
        Me.TankLevelTimeoutNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.TankLevelTimeoutNUD.Name = "TankLevelTimeoutNUD"
        Me.TankLevelTimeoutNUD.Size = New System.Drawing.Size(48, 20)
        Me.TankLevelTimeoutNUD.TabIndex = 32
        Me.TankLevelTimeoutNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TankLevelUnitsLabel
        '
        Me.TankLevelUnitsLabel.AutoSize = True
        Me.TankLevelUnitsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TankLevelUnitsLabel.Location = New System.Drawing.Point(135, 3)
        Me.TankLevelUnitsLabel.Name = "TankLevelUnitsLabel"
        Me.TankLevelUnitsLabel.Size = New System.Drawing.Size(15, 13)
        Me.TankLevelUnitsLabel.TabIndex = 24
        Me.TankLevelUnitsLabel.Text = "m"
        Me.TankLevelUnitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.Location = New System.Drawing.Point(188, 3)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(64, 13)
        Me.Label120.TabIndex = 25
        Me.Label120.Text = "(0=disabled)"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TankLevelFillOffsetNUD
        '
        Me.TankLevelFillOffsetNUD.Location = New System.Drawing.Point(67, 1)
        Me.TankLevelFillOffsetNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.TankLevelFillOffsetNUD.Name = "TankLevelFillOffsetNUD"
        Me.TankLevelFillOffsetNUD.Size = New System.Drawing.Size(60, 20)
        Me.TankLevelFillOffsetNUD.TabIndex = 23
        Me.TankLevelFillOffsetNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TankLevelDisabledLabel
        '
        Me.TankLevelDisabledLabel.AutoSize = True
        Me.TankLevelDisabledLabel.ForeColor = System.Drawing.Color.Red
        Me.TankLevelDisabledLabel.Location = New System.Drawing.Point(6, 20)
        Me.TankLevelDisabledLabel.Name = "TankLevelDisabledLabel"
        Me.TankLevelDisabledLabel.Size = New System.Drawing.Size(136, 13)
        Me.TankLevelDisabledLabel.TabIndex = 26
        Me.TankLevelDisabledLabel.Text = "Disabled (Premium Feature)"
        '
        'ClosedLoopCommsGroupBox
        '
        Me.ClosedLoopCommsGroupBox.Controls.Add(Me.Label22)
        Me.ClosedLoopCommsGroupBox.Controls.Add(Me.ModuloNumberPanel)
        Me.ClosedLoopCommsGroupBox.Controls.Add(Me.LowPointsTimeoutNUD)
        Me.ClosedLoopCommsGroupBox.Controls.Add(Me.LowPointsLabel)
        Me.ClosedLoopCommsGroupBox.Controls.Add(Me.Label115)
        Me.ClosedLoopCommsGroupBox.Controls.Add(Me.LowPointsNUD)
        Me.ClosedLoopCommsGroupBox.Location = New System.Drawing.Point(6, 68)
        Me.ClosedLoopCommsGroupBox.Name = "ClosedLoopCommsGroupBox"
        Me.ClosedLoopCommsGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ClosedLoopCommsGroupBox.Size = New System.Drawing.Size(294, 96)
        Me.ClosedLoopCommsGroupBox.TabIndex = 7
        Me.ClosedLoopCommsGroupBox.TabStop = False
        Me.ClosedLoopCommsGroupBox.Text = "Closed Loop Communication"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(197, 44)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(33, 13)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "hours"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ModuloNumberPanel
        '
        Me.ModuloNumberPanel.Controls.Add(Me.Label114)
        Me.ModuloNumberPanel.Controls.Add(Me.ModuloNumberNUD)
        Me.ModuloNumberPanel.Location = New System.Drawing.Point(15, 65)
        Me.ModuloNumberPanel.Name = "ModuloNumberPanel"
        Me.ModuloNumberPanel.Size = New System.Drawing.Size(201, 22)
        Me.ModuloNumberPanel.TabIndex = 33
        '
        'Label114
        '
        Me.Label114.Location = New System.Drawing.Point(3, 3)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(119, 13)
        Me.Label114.TabIndex = 3
        Me.Label114.Text = "Modulo Number:"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ModuloNumberNUD
        '
        Me.ModuloNumberNUD.Location = New System.Drawing.Point(128, 1)
        Me.ModuloNumberNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.ModuloNumberNUD.Name = "ModuloNumberNUD"
        Me.ModuloNumberNUD.Size = New System.Drawing.Size(48, 20)
        Me.ModuloNumberNUD.TabIndex = 4
        Me.ModuloNumberNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LowPointsTimeoutNUD
        '
        Me.LowPointsTimeoutNUD.Location = New System.Drawing.Point(143, 42)
        Me.LowPointsTimeoutNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.LowPointsTimeoutNUD.Name = "LowPointsTimeoutNUD"
        Me.LowPointsTimeoutNUD.Size = New System.Drawing.Size(48, 20)
        Me.LowPointsTimeoutNUD.TabIndex = 1
        Me.LowPointsTimeoutNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LowPointsLabel
        '
        Me.LowPointsLabel.Location = New System.Drawing.Point(18, 20)
        Me.LowPointsLabel.Name = "LowPointsLabel"
        Me.LowPointsLabel.Size = New System.Drawing.Size(119, 13)
        Me.LowPointsLabel.TabIndex = 0
        Me.LowPointsLabel.Text = "Number of Low Points:"
        Me.LowPointsLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label115
        '
        Me.Label115.Location = New System.Drawing.Point(18, 44)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(119, 13)
        Me.Label115.TabIndex = 0
        Me.Label115.Text = "Low Point timeout:"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LowPointsNUD
        '
        Me.LowPointsNUD.Enabled = False
        Me.LowPointsNUD.Location = New System.Drawing.Point(143, 18)
        Me.LowPointsNUD.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.LowPointsNUD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.LowPointsNUD.Name = "LowPointsNUD"
        Me.LowPointsNUD.Size = New System.Drawing.Size(48, 20)
        Me.LowPointsNUD.TabIndex = 1
        Me.LowPointsNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LowPointsNUD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'C4_PresCon_SettingsTab
        '
        Me.C4_PresCon_SettingsTab.BackColor = System.Drawing.Color.Transparent
        Me.C4_PresCon_SettingsTab.Controls.Add(Me.GroupBox6)
        Me.C4_PresCon_SettingsTab.Controls.Add(Me.FailsafeThresholdPanel)
        Me.C4_PresCon_SettingsTab.Controls.Add(Me.C4_AdvancedSettingsCheckBox)
        Me.C4_PresCon_SettingsTab.Controls.Add(Me.C4_ValveParametersGroupBox)
        Me.C4_PresCon_SettingsTab.Controls.Add(Me.GroupBox12)
        Me.C4_PresCon_SettingsTab.Controls.Add(Me.ValveOpTimeoutsGroupBox)
        Me.C4_PresCon_SettingsTab.Location = New System.Drawing.Point(4, 22)
        Me.C4_PresCon_SettingsTab.Name = "C4_PresCon_SettingsTab"
        Me.C4_PresCon_SettingsTab.Size = New System.Drawing.Size(582, 399)
        Me.C4_PresCon_SettingsTab.TabIndex = 2
        Me.C4_PresCon_SettingsTab.Text = "Settings"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.VminUnitsLabel)
        Me.GroupBox6.Controls.Add(Me.VmaxNUD)
        Me.GroupBox6.Controls.Add(Me.VminNUD)
        Me.GroupBox6.Controls.Add(Me.VmaxUnitsLabel)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Location = New System.Drawing.Point(9, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(264, 80)
        Me.GroupBox6.TabIndex = 16
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Outlet limits"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(41, 25)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(43, 13)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = "Vmax:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'VminUnitsLabel
        '
        Me.VminUnitsLabel.AutoSize = True
        Me.VminUnitsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VminUnitsLabel.Location = New System.Drawing.Point(156, 49)
        Me.VminUnitsLabel.Name = "VminUnitsLabel"
        Me.VminUnitsLabel.Size = New System.Drawing.Size(15, 13)
        Me.VminUnitsLabel.TabIndex = 15
        Me.VminUnitsLabel.Text = "m"
        Me.VminUnitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'VmaxNUD
        '
        Me.VmaxNUD.Location = New System.Drawing.Point(90, 23)
        Me.VmaxNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.VmaxNUD.Name = "VmaxNUD"
        Me.VmaxNUD.Size = New System.Drawing.Size(60, 20)
        Me.VmaxNUD.TabIndex = 11
        Me.VmaxNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'VminNUD
        '
        Me.VminNUD.Location = New System.Drawing.Point(90, 47)
        Me.VminNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.VminNUD.Name = "VminNUD"
        Me.VminNUD.Size = New System.Drawing.Size(60, 20)
        Me.VminNUD.TabIndex = 14
        Me.VminNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'VmaxUnitsLabel
        '
        Me.VmaxUnitsLabel.AutoSize = True
        Me.VmaxUnitsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VmaxUnitsLabel.Location = New System.Drawing.Point(156, 25)
        Me.VmaxUnitsLabel.Name = "VmaxUnitsLabel"
        Me.VmaxUnitsLabel.Size = New System.Drawing.Size(15, 13)
        Me.VmaxUnitsLabel.TabIndex = 12
        Me.VmaxUnitsLabel.Text = "m"
        Me.VmaxUnitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(41, 49)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 13)
        Me.Label21.TabIndex = 13
        Me.Label21.Text = "Vmin:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FailsafeThresholdPanel
        '
        Me.FailsafeThresholdPanel.Controls.Add(Me.FailsafeThresholdNUD)
        Me.FailsafeThresholdPanel.Controls.Add(Me.Label58)
        Me.FailsafeThresholdPanel.Controls.Add(Me.Label59)
        Me.FailsafeThresholdPanel.Location = New System.Drawing.Point(18, 263)
        Me.FailsafeThresholdPanel.Name = "FailsafeThresholdPanel"
        Me.FailsafeThresholdPanel.Size = New System.Drawing.Size(226, 32)
        Me.FailsafeThresholdPanel.TabIndex = 9
        '
        'FailsafeThresholdNUD
        '
        Me.FailsafeThresholdNUD.DecimalPlaces = 2
        Me.FailsafeThresholdNUD.Increment = New Decimal(New Integer() {2, 0, 0, 131072})
        Me.FailsafeThresholdNUD.Location = New System.Drawing.Point(150, 7)
        Me.FailsafeThresholdNUD.Maximum = New Decimal(New Integer() {51, 0, 0, 65536})
        Me.FailsafeThresholdNUD.Name = "FailsafeThresholdNUD"
        Me.FailsafeThresholdNUD.Size = New System.Drawing.Size(48, 20)
        Me.FailsafeThresholdNUD.TabIndex = 1
        Me.FailsafeThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(3, 9)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(141, 13)
        Me.Label58.TabIndex = 0
        Me.Label58.Text = "Failsafe battery threshold:"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(204, 9)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(14, 13)
        Me.Label59.TabIndex = 2
        Me.Label59.Text = "V"
        '
        'C4_AdvancedSettingsCheckBox
        '
        Me.C4_AdvancedSettingsCheckBox.AutoSize = True
        Me.C4_AdvancedSettingsCheckBox.Checked = True
        Me.C4_AdvancedSettingsCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C4_AdvancedSettingsCheckBox.Location = New System.Drawing.Point(15, 372)
        Me.C4_AdvancedSettingsCheckBox.Name = "C4_AdvancedSettingsCheckBox"
        Me.C4_AdvancedSettingsCheckBox.Size = New System.Drawing.Size(114, 17)
        Me.C4_AdvancedSettingsCheckBox.TabIndex = 6
        Me.C4_AdvancedSettingsCheckBox.Text = "Advanced settings"
        Me.C4_AdvancedSettingsCheckBox.UseVisualStyleBackColor = True
        '
        'C4_ValveParametersGroupBox
        '
        Me.C4_ValveParametersGroupBox.Controls.Add(Me.C4_ExhaustValveDeadbandNUD)
        Me.C4_ValveParametersGroupBox.Controls.Add(Me.C4_InletValveDeadbandNUD)
        Me.C4_ValveParametersGroupBox.Controls.Add(Me.C4_ExhaustValveCoefficientNUD)
        Me.C4_ValveParametersGroupBox.Controls.Add(Me.C4_InletValveCoefficientNUD)
        Me.C4_ValveParametersGroupBox.Controls.Add(Me.Label50)
        Me.C4_ValveParametersGroupBox.Controls.Add(Me.Label51)
        Me.C4_ValveParametersGroupBox.Controls.Add(Me.Label52)
        Me.C4_ValveParametersGroupBox.Controls.Add(Me.Label53)
        Me.C4_ValveParametersGroupBox.Controls.Add(Me.Label54)
        Me.C4_ValveParametersGroupBox.Controls.Add(Me.Label55)
        Me.C4_ValveParametersGroupBox.Controls.Add(Me.Label56)
        Me.C4_ValveParametersGroupBox.Controls.Add(Me.Label57)
        Me.C4_ValveParametersGroupBox.Location = New System.Drawing.Point(284, 90)
        Me.C4_ValveParametersGroupBox.Name = "C4_ValveParametersGroupBox"
        Me.C4_ValveParametersGroupBox.Size = New System.Drawing.Size(281, 128)
        Me.C4_ValveParametersGroupBox.TabIndex = 8
        Me.C4_ValveParametersGroupBox.TabStop = False
        Me.C4_ValveParametersGroupBox.Text = "Valve Parameters"
        '
        'C4_ExhaustValveDeadbandNUD
        '
        Me.C4_ExhaustValveDeadbandNUD.Location = New System.Drawing.Point(149, 95)
        Me.C4_ExhaustValveDeadbandNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C4_ExhaustValveDeadbandNUD.Name = "C4_ExhaustValveDeadbandNUD"
        Me.C4_ExhaustValveDeadbandNUD.Size = New System.Drawing.Size(48, 20)
        Me.C4_ExhaustValveDeadbandNUD.TabIndex = 10
        Me.C4_ExhaustValveDeadbandNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C4_InletValveDeadbandNUD
        '
        Me.C4_InletValveDeadbandNUD.Location = New System.Drawing.Point(149, 71)
        Me.C4_InletValveDeadbandNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C4_InletValveDeadbandNUD.Name = "C4_InletValveDeadbandNUD"
        Me.C4_InletValveDeadbandNUD.Size = New System.Drawing.Size(48, 20)
        Me.C4_InletValveDeadbandNUD.TabIndex = 7
        Me.C4_InletValveDeadbandNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C4_ExhaustValveCoefficientNUD
        '
        Me.C4_ExhaustValveCoefficientNUD.Location = New System.Drawing.Point(149, 47)
        Me.C4_ExhaustValveCoefficientNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C4_ExhaustValveCoefficientNUD.Name = "C4_ExhaustValveCoefficientNUD"
        Me.C4_ExhaustValveCoefficientNUD.Size = New System.Drawing.Size(48, 20)
        Me.C4_ExhaustValveCoefficientNUD.TabIndex = 4
        Me.C4_ExhaustValveCoefficientNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C4_InletValveCoefficientNUD
        '
        Me.C4_InletValveCoefficientNUD.Location = New System.Drawing.Point(149, 23)
        Me.C4_InletValveCoefficientNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C4_InletValveCoefficientNUD.Name = "C4_InletValveCoefficientNUD"
        Me.C4_InletValveCoefficientNUD.Size = New System.Drawing.Size(48, 20)
        Me.C4_InletValveCoefficientNUD.TabIndex = 1
        Me.C4_InletValveCoefficientNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(202, 97)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(40, 13)
        Me.Label50.TabIndex = 11
        Me.Label50.Text = "(0-255)"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(202, 73)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(40, 13)
        Me.Label51.TabIndex = 8
        Me.Label51.Text = "(0-255)"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(202, 49)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(40, 13)
        Me.Label52.TabIndex = 5
        Me.Label52.Text = "(0-255)"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(202, 25)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(40, 13)
        Me.Label53.TabIndex = 2
        Me.Label53.Text = "(0-255)"
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(6, 97)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(137, 13)
        Me.Label54.TabIndex = 9
        Me.Label54.Text = "Exhaust valve deadband:"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(6, 73)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(137, 13)
        Me.Label55.TabIndex = 6
        Me.Label55.Text = "Inlet valve deadband:"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(6, 49)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(137, 13)
        Me.Label56.TabIndex = 3
        Me.Label56.Text = "Exhaust valve coefficient:"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(6, 25)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(137, 13)
        Me.Label57.TabIndex = 0
        Me.Label57.Text = "Inlet valve coefficient:"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.ZeroReservoirButton)
        Me.GroupBox12.Controls.Add(Me.RequiredReservoirNUD)
        Me.GroupBox12.Controls.Add(Me.RequiredReservoirUnitsLabel)
        Me.GroupBox12.Controls.Add(Me.Label42)
        Me.GroupBox12.Controls.Add(Me.CurrentReservoirLabel)
        Me.GroupBox12.Controls.Add(Me.Label43)
        Me.GroupBox12.Controls.Add(Me.ReservoirPanel)
        Me.GroupBox12.Location = New System.Drawing.Point(9, 90)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(264, 156)
        Me.GroupBox12.TabIndex = 1
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Pressure Reservoir"
        '
        'ZeroReservoirButton
        '
        Me.ZeroReservoirButton.Location = New System.Drawing.Point(207, 20)
        Me.ZeroReservoirButton.Name = "ZeroReservoirButton"
        Me.ZeroReservoirButton.Size = New System.Drawing.Size(36, 23)
        Me.ZeroReservoirButton.TabIndex = 6
        Me.ZeroReservoirButton.Text = "=0"
        Me.ZeroReservoirButton.UseVisualStyleBackColor = True
        '
        'RequiredReservoirNUD
        '
        Me.RequiredReservoirNUD.Location = New System.Drawing.Point(117, 47)
        Me.RequiredReservoirNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.RequiredReservoirNUD.Name = "RequiredReservoirNUD"
        Me.RequiredReservoirNUD.Size = New System.Drawing.Size(60, 20)
        Me.RequiredReservoirNUD.TabIndex = 3
        Me.RequiredReservoirNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RequiredReservoirUnitsLabel
        '
        Me.RequiredReservoirUnitsLabel.AutoSize = True
        Me.RequiredReservoirUnitsLabel.Location = New System.Drawing.Point(183, 49)
        Me.RequiredReservoirUnitsLabel.Name = "RequiredReservoirUnitsLabel"
        Me.RequiredReservoirUnitsLabel.Size = New System.Drawing.Size(15, 13)
        Me.RequiredReservoirUnitsLabel.TabIndex = 4
        Me.RequiredReservoirUnitsLabel.Text = "m"
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(6, 49)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(105, 13)
        Me.Label42.TabIndex = 2
        Me.Label42.Text = "Required Pressure:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CurrentReservoirLabel
        '
        Me.CurrentReservoirLabel.AutoSize = True
    End Sub

End Class
