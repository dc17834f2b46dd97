Partial Class Form1
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.CO2GraphPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.CO2GraphPictureBox.TabIndex = 14
        Me.CO2GraphPictureBox.TabStop = False
        '
        'C4_PressureControlTab
        '
        Me.C4_PressureControlTab.BackColor = System.Drawing.Color.Transparent
        Me.C4_PressureControlTab.Controls.Add(Me.C4_PresConTabControl)
        Me.C4_PressureControlTab.Controls.Add(Me.C4_StartStopControlButton)
        Me.C4_PressureControlTab.Controls.Add(Me.C4_ControlStatusLabel)
        Me.C4_PressureControlTab.Controls.Add(Me.Label13)
        Me.C4_PressureControlTab.Location = New System.Drawing.Point(4, 22)
        Me.C4_PressureControlTab.Name = "C4_PressureControlTab"
        Me.C4_PressureControlTab.Size = New System.Drawing.Size(608, 456)
        Me.C4_PressureControlTab.TabIndex = 6
        Me.C4_PressureControlTab.Text = "Pressure Control"
        '
        'C4_PresConTabControl
        '
        Me.C4_PresConTabControl.Controls.Add(Me.C4_PresCon_StatusTab)
        Me.C4_PresConTabControl.Controls.Add(Me.C4_PresCon_ModesTab)
        Me.C4_PresConTabControl.Controls.Add(Me.C4_PresCon_SettingsTab)
        Me.C4_PresConTabControl.Location = New System.Drawing.Point(8, 31)
        Me.C4_PresConTabControl.Name = "C4_PresConTabControl"
        Me.C4_PresConTabControl.SelectedIndex = 0
        Me.C4_PresConTabControl.Size = New System.Drawing.Size(590, 425)
        Me.C4_PresConTabControl.TabIndex = 25
        '
        'C4_PresCon_StatusTab
        '
        Me.C4_PresCon_StatusTab.BackColor = System.Drawing.Color.Transparent
        Me.C4_PresCon_StatusTab.Controls.Add(Me.C4_InletPanel)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.C4_OutletPanel)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.C4_Flow1Panel)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.C4_Flow2Panel)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.C4_LowPoint2Label)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.LowPoint1Label)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.C4_OutletProtectionWarningLabel)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.C4_FlowTimeoutWarningLabel)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.C4_InletProfilePictureBox)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.C4_OutletProfile2PictureBox)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.C4_BypassValveLabel)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.C4_BypassValvePictureBox)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.C4_InletTargetPanel)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.C4_OutletTargetPanel)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.C4_ExhaustValveTimeoutWarningLabel)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.C4_PumpTimeoutWarningLabel)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.C4_InletValveTimeoutWarningLabel)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.C4_LowPointTimeoutWarningLabel)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.C4_PRVPictureBox)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.C4_OutletProfile1PictureBox)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.C4_FlowTargetPanel)
        Me.C4_PresCon_StatusTab.Controls.Add(Me.OutletOffsetPanel)
        Me.C4_PresCon_StatusTab.Location = New System.Drawing.Point(4, 22)
        Me.C4_PresCon_StatusTab.Name = "C4_PresCon_StatusTab"
        Me.C4_PresCon_StatusTab.Size = New System.Drawing.Size(582, 399)
        Me.C4_PresCon_StatusTab.TabIndex = 0
        Me.C4_PresCon_StatusTab.Text = "Status"
        '
        'C4_InletPanel
        '
        Me.C4_InletPanel.BackColor = System.Drawing.Color.Violet
        Me.C4_InletPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C4_InletPanel.Controls.Add(Me.C4_InletLogLabel)
        Me.C4_InletPanel.Controls.Add(Me.C4_InletNameLabel)
        Me.C4_InletPanel.Controls.Add(Me.C4_InletValueLabel)
        Me.C4_InletPanel.Location = New System.Drawing.Point(8, 320)
        Me.C4_InletPanel.Name = "C4_InletPanel"
        Me.C4_InletPanel.Size = New System.Drawing.Size(160, 63)
        Me.C4_InletPanel.TabIndex = 61
        '
        'C4_InletLogLabel
        '
        Me.C4_InletLogLabel.BackColor = System.Drawing.Color.Violet
        Me.C4_InletLogLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_InletLogLabel.Location = New System.Drawing.Point(0, 0)
        Me.C4_InletLogLabel.Name = "C4_InletLogLabel"
        Me.C4_InletLogLabel.Size = New System.Drawing.Size(159, 18)
        Me.C4_InletLogLabel.TabIndex = 16
        Me.C4_InletLogLabel.Text = PC_LASTLOGGED
        Me.C4_InletLogLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C4_InletNameLabel
        '
        Me.C4_InletNameLabel.BackColor = System.Drawing.Color.Violet
        Me.C4_InletNameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_InletNameLabel.Location = New System.Drawing.Point(-1, 18)
        Me.C4_InletNameLabel.Name = "C4_InletNameLabel"
        Me.C4_InletNameLabel.Size = New System.Drawing.Size(159, 18)
        Me.C4_InletNameLabel.TabIndex = 17
        Me.C4_InletNameLabel.Text = "Inlet Pressure"
        Me.C4_InletNameLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C4_InletValueLabel
        '
        Me.C4_InletValueLabel.BackColor = System.Drawing.Color.Violet
        Me.C4_InletValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_InletValueLabel.Location = New System.Drawing.Point(-1, 36)
        Me.C4_InletValueLabel.Name = "C4_InletValueLabel"
        Me.C4_InletValueLabel.Size = New System.Drawing.Size(159, 23)
        Me.C4_InletValueLabel.TabIndex = 18
        Me.C4_InletValueLabel.Text = "100.5 m"
        Me.C4_InletValueLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C4_OutletPanel
        '
        Me.C4_OutletPanel.BackColor = System.Drawing.Color.Violet
        Me.C4_OutletPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C4_OutletPanel.Controls.Add(Me.C4_OutletLogLabel)
        Me.C4_OutletPanel.Controls.Add(Me.C4_OutletValueLabel)
        Me.C4_OutletPanel.Controls.Add(Me.C4_OutletNameLabel)
        Me.C4_OutletPanel.Location = New System.Drawing.Point(411, 320)
        Me.C4_OutletPanel.Name = "C4_OutletPanel"
        Me.C4_OutletPanel.Size = New System.Drawing.Size(160, 63)
        Me.C4_OutletPanel.TabIndex = 60
        '
        'C4_OutletLogLabel
        '
        Me.C4_OutletLogLabel.BackColor = System.Drawing.Color.Violet
        Me.C4_OutletLogLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_OutletLogLabel.Location = New System.Drawing.Point(0, 0)
        Me.C4_OutletLogLabel.Name = "C4_OutletLogLabel"
        Me.C4_OutletLogLabel.Size = New System.Drawing.Size(160, 18)
        Me.C4_OutletLogLabel.TabIndex = 19
        Me.C4_OutletLogLabel.Text = PC_LIVE
        Me.C4_OutletLogLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C4_OutletValueLabel
        '
        Me.C4_OutletValueLabel.BackColor = System.Drawing.Color.Violet
        Me.C4_OutletValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_OutletValueLabel.Location = New System.Drawing.Point(0, 36)
        Me.C4_OutletValueLabel.Name = "C4_OutletValueLabel"
        Me.C4_OutletValueLabel.Size = New System.Drawing.Size(160, 23)
        Me.C4_OutletValueLabel.TabIndex = 21
        Me.C4_OutletValueLabel.Text = "50.4 m"
        Me.C4_OutletValueLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C4_OutletNameLabel
        '
        Me.C4_OutletNameLabel.BackColor = System.Drawing.Color.Violet
        Me.C4_OutletNameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_OutletNameLabel.Location = New System.Drawing.Point(0, 18)
        Me.C4_OutletNameLabel.Name = "C4_OutletNameLabel"
        Me.C4_OutletNameLabel.Size = New System.Drawing.Size(160, 18)
        Me.C4_OutletNameLabel.TabIndex = 20
        Me.C4_OutletNameLabel.Text = "Outlet Pressure"
        Me.C4_OutletNameLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C4_Flow1Panel
        '
        Me.C4_Flow1Panel.BackColor = System.Drawing.Color.Violet
        Me.C4_Flow1Panel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C4_Flow1Panel.Controls.Add(Me.C4_Flow1LogLabel)
        Me.C4_Flow1Panel.Controls.Add(Me.C4_Flow1ValueLabel)
        Me.C4_Flow1Panel.Controls.Add(Me.C4_Flow1NameLabel)
        Me.C4_Flow1Panel.Location = New System.Drawing.Point(431, 58)
        Me.C4_Flow1Panel.Name = "C4_Flow1Panel"
        Me.C4_Flow1Panel.Size = New System.Drawing.Size(120, 43)
        Me.C4_Flow1Panel.TabIndex = 59
        '
        'C4_Flow1LogLabel
        '
        Me.C4_Flow1LogLabel.BackColor = System.Drawing.Color.Violet
        Me.C4_Flow1LogLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_Flow1LogLabel.Location = New System.Drawing.Point(0, 0)
        Me.C4_Flow1LogLabel.Name = "C4_Flow1LogLabel"
        Me.C4_Flow1LogLabel.Size = New System.Drawing.Size(120, 13)
        Me.C4_Flow1LogLabel.TabIndex = 22
        Me.C4_Flow1LogLabel.Text = PC_LASTLOGGED
        Me.C4_Flow1LogLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C4_Flow1ValueLabel
        '
        Me.C4_Flow1ValueLabel.BackColor = System.Drawing.Color.Violet
        Me.C4_Flow1ValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_Flow1ValueLabel.Location = New System.Drawing.Point(0, 26)
        Me.C4_Flow1ValueLabel.Name = "C4_Flow1ValueLabel"
        Me.C4_Flow1ValueLabel.Size = New System.Drawing.Size(120, 13)
        Me.C4_Flow1ValueLabel.TabIndex = 23
        Me.C4_Flow1ValueLabel.Text = "2600 - 2650 litres/min"
        Me.C4_Flow1ValueLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C4_Flow1NameLabel
        '
        Me.C4_Flow1NameLabel.BackColor = System.Drawing.Color.Violet
        Me.C4_Flow1NameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_Flow1NameLabel.Location = New System.Drawing.Point(0, 13)
        Me.C4_Flow1NameLabel.Name = "C4_Flow1NameLabel"
        Me.C4_Flow1NameLabel.Size = New System.Drawing.Size(120, 13)
        Me.C4_Flow1NameLabel.TabIndex = 54
        Me.C4_Flow1NameLabel.Text = "Flow"
        Me.C4_Flow1NameLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C4_Flow2Panel
        '
        Me.C4_Flow2Panel.BackColor = System.Drawing.Color.Violet
        Me.C4_Flow2Panel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C4_Flow2Panel.Controls.Add(Me.C4_RegulatedFlowLabel)
        Me.C4_Flow2Panel.Controls.Add(Me.C4_Flow2NameLabel)
        Me.C4_Flow2Panel.Controls.Add(Me.C4_Flow2ValueLabel)
        Me.C4_Flow2Panel.Location = New System.Drawing.Point(431, 265)
        Me.C4_Flow2Panel.Name = "C4_Flow2Panel"
        Me.C4_Flow2Panel.Size = New System.Drawing.Size(120, 43)
        Me.C4_Flow2Panel.TabIndex = 58
        '
        'C4_RegulatedFlowLabel
        '
        Me.C4_RegulatedFlowLabel.BackColor = System.Drawing.Color.Violet
        Me.C4_RegulatedFlowLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_RegulatedFlowLabel.Location = New System.Drawing.Point(0, 0)
        Me.C4_RegulatedFlowLabel.Name = "C4_RegulatedFlowLabel"
        Me.C4_RegulatedFlowLabel.Size = New System.Drawing.Size(120, 13)
        Me.C4_RegulatedFlowLabel.TabIndex = 55
        Me.C4_RegulatedFlowLabel.Text = "Live Regulated"
        Me.C4_RegulatedFlowLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C4_Flow2NameLabel
        '
        Me.C4_Flow2NameLabel.BackColor = System.Drawing.Color.Violet
        Me.C4_Flow2NameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_Flow2NameLabel.Location = New System.Drawing.Point(0, 13)
        Me.C4_Flow2NameLabel.Name = "C4_Flow2NameLabel"
        Me.C4_Flow2NameLabel.Size = New System.Drawing.Size(120, 13)
        Me.C4_Flow2NameLabel.TabIndex = 57
        Me.C4_Flow2NameLabel.Text = "Flow"
        Me.C4_Flow2NameLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C4_Flow2ValueLabel
        '
        Me.C4_Flow2ValueLabel.BackColor = System.Drawing.Color.Violet
        Me.C4_Flow2ValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_Flow2ValueLabel.Location = New System.Drawing.Point(0, 26)
        Me.C4_Flow2ValueLabel.Name = "C4_Flow2ValueLabel"
        Me.C4_Flow2ValueLabel.Size = New System.Drawing.Size(120, 13)
        Me.C4_Flow2ValueLabel.TabIndex = 56
        Me.C4_Flow2ValueLabel.Text = "2600 litres/min [24]"
        Me.C4_Flow2ValueLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'C4_LowPoint2Label
        '
        Me.C4_LowPoint2Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C4_LowPoint2Label.Controls.Add(Me.C4_LowPoint2TransmitterPictureBox)
        Me.C4_LowPoint2Label.Cursor = System.Windows.Forms.Cursors.Hand
        Me.C4_LowPoint2Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_LowPoint2Label.Location = New System.Drawing.Point(434, 118)
        Me.C4_LowPoint2Label.Name = "C4_LowPoint2Label"
        Me.C4_LowPoint2Label.Size = New System.Drawing.Size(70, 38)
        Me.C4_LowPoint2Label.TabIndex = 53
        Me.C4_LowPoint2Label.Text = "  Low" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Point(s)"
        Me.C4_LowPoint2Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'C4_LowPoint2TransmitterPictureBox
        '
        Me.C4_LowPoint2TransmitterPictureBox.Image = CType(resources.GetObject("C4_LowPoint2TransmitterPictureBox.Image"), System.Drawing.Image)
        Me.C4_LowPoint2TransmitterPictureBox.Location = New System.Drawing.Point(44, 10)
        Me.C4_LowPoint2TransmitterPictureBox.Name = "C4_LowPoint2TransmitterPictureBox"
        Me.C4_LowPoint2TransmitterPictureBox.Size = New System.Drawing.Size(20, 16)
        Me.C4_LowPoint2TransmitterPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C4_LowPoint2TransmitterPictureBox.TabIndex = 55
        Me.C4_LowPoint2TransmitterPictureBox.TabStop = False
        '
        'LowPoint1Label
        '
        Me.LowPoint1Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LowPoint1Label.Controls.Add(Me.C4_LowPoint1TransmitterPictureBox)
        Me.LowPoint1Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.LowPoint1Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowPoint1Label.Location = New System.Drawing.Point(204, 83)
        Me.LowPoint1Label.Name = "LowPoint1Label"
        Me.LowPoint1Label.Size = New System.Drawing.Size(70, 38)
        Me.LowPoint1Label.TabIndex = 37
        Me.LowPoint1Label.Text = "  Low" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Point(s)"
        Me.LowPoint1Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'C4_LowPoint1TransmitterPictureBox
        '
        Me.C4_LowPoint1TransmitterPictureBox.Image = CType(resources.GetObject("C4_LowPoint1TransmitterPictureBox.Image"), System.Drawing.Image)
        Me.C4_LowPoint1TransmitterPictureBox.Location = New System.Drawing.Point(44, 10)
        Me.C4_LowPoint1TransmitterPictureBox.Name = "C4_LowPoint1TransmitterPictureBox"
        Me.C4_LowPoint1TransmitterPictureBox.Size = New System.Drawing.Size(20, 16)
        Me.C4_LowPoint1TransmitterPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C4_LowPoint1TransmitterPictureBox.TabIndex = 54
        Me.C4_LowPoint1TransmitterPictureBox.TabStop = False
        '
        'C4_OutletProtectionWarningLabel
        '
        Me.C4_OutletProtectionWarningLabel.BackColor = System.Drawing.SystemColors.Control
        Me.C4_OutletProtectionWarningLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.C4_OutletProtectionWarningLabel.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.C4_OutletProtectionWarningLabel.Location = New System.Drawing.Point(480, 7)
        Me.C4_OutletProtectionWarningLabel.Name = "C4_OutletProtectionWarningLabel"
        Me.C4_OutletProtectionWarningLabel.Size = New System.Drawing.Size(70, 35)
        Me.C4_OutletProtectionWarningLabel.TabIndex = 52
        Me.C4_OutletProtectionWarningLabel.Text = "Outlet" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Protection"
        Me.C4_OutletProtectionWarningLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.C4_OutletProtectionWarningLabel, "Cleared when measured Outlet" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "pressure is back in range." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'C4_FlowTimeoutWarningLabel
        '
        Me.C4_FlowTimeoutWarningLabel.BackColor = System.Drawing.SystemColors.Control
        Me.C4_FlowTimeoutWarningLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.C4_FlowTimeoutWarningLabel.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.C4_FlowTimeoutWarningLabel.Location = New System.Drawing.Point(413, 7)
        Me.C4_FlowTimeoutWarningLabel.Name = "C4_FlowTimeoutWarningLabel"
        Me.C4_FlowTimeoutWarningLabel.Size = New System.Drawing.Size(61, 35)
        Me.C4_FlowTimeoutWarningLabel.TabIndex = 51
        Me.C4_FlowTimeoutWarningLabel.Text = "Flow" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Timeout"
        Me.C4_FlowTimeoutWarningLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.C4_FlowTimeoutWarningLabel, "Cleared when flow detected.")
        '
        'C4_InletProfilePictureBox
        '
        Me.C4_InletProfilePictureBox.Controls.Add(Me.C4_InletProfileXLabel)
        Me.C4_InletProfilePictureBox.Controls.Add(Me.C4_InletProfileYLabel)
        Me.C4_InletProfilePictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.C4_InletProfilePictureBox.Image = CType(resources.GetObject("C4_InletProfilePictureBox.Image"), System.Drawing.Image)
        Me.C4_InletProfilePictureBox.Location = New System.Drawing.Point(55, 56)
        Me.C4_InletProfilePictureBox.Name = "C4_InletProfilePictureBox"
        Me.C4_InletProfilePictureBox.Size = New System.Drawing.Size(80, 62)
        Me.C4_InletProfilePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C4_InletProfilePictureBox.TabIndex = 48
        Me.C4_InletProfilePictureBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.C4_InletProfilePictureBox, "View and Edit Profile")
        '
        'C4_InletProfileXLabel
        '
        Me.C4_InletProfileXLabel.AutoSize = True
        Me.C4_InletProfileXLabel.Location = New System.Drawing.Point(21, 46)
        Me.C4_InletProfileXLabel.Name = "C4_InletProfileXLabel"
        Me.C4_InletProfileXLabel.Size = New System.Drawing.Size(39, 13)
        Me.C4_InletProfileXLabel.TabIndex = 0
        Me.C4_InletProfileXLabel.Text = "Daily 1"
        '
        'C4_InletProfileYLabel
        '
        Me.C4_InletProfileYLabel.AutoSize = True
        Me.C4_InletProfileYLabel.Location = New System.Drawing.Point(0, 12)
        Me.C4_InletProfileYLabel.Name = "C4_InletProfileYLabel"
        Me.C4_InletProfileYLabel.Size = New System.Drawing.Size(14, 13)
        Me.C4_InletProfileYLabel.TabIndex = 49
        Me.C4_InletProfileYLabel.Text = "P"
        '
        'C4_OutletProfile2PictureBox
        '
        Me.C4_OutletProfile2PictureBox.Controls.Add(Me.C4_OutletProfile2XLabel)
        Me.C4_OutletProfile2PictureBox.Controls.Add(Me.C4_OutletProfile2YLabel)
        Me.C4_OutletProfile2PictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.C4_OutletProfile2PictureBox.Location = New System.Drawing.Point(299, 56)
        Me.C4_OutletProfile2PictureBox.Name = "C4_OutletProfile2PictureBox"
        Me.C4_OutletProfile2PictureBox.Size = New System.Drawing.Size(80, 62)
        Me.C4_OutletProfile2PictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C4_OutletProfile2PictureBox.TabIndex = 50
        Me.C4_OutletProfile2PictureBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.C4_OutletProfile2PictureBox, "View and Edit Profile")
        '
        'C4_OutletProfile2XLabel
        '
        Me.C4_OutletProfile2XLabel.AutoSize = True
        Me.C4_OutletProfile2XLabel.Location = New System.Drawing.Point(21, 46)
        Me.C4_OutletProfile2XLabel.Name = "C4_OutletProfile2XLabel"
        Me.C4_OutletProfile2XLabel.Size = New System.Drawing.Size(39, 13)
        Me.C4_OutletProfile2XLabel.TabIndex = 0
        Me.C4_OutletProfile2XLabel.Text = "Daily 1"
        '
        'C4_OutletProfile2YLabel
        '
        Me.C4_OutletProfile2YLabel.AutoSize = True
        Me.C4_OutletProfile2YLabel.Location = New System.Drawing.Point(0, 12)
        Me.C4_OutletProfile2YLabel.Name = "C4_OutletProfile2YLabel"
        Me.C4_OutletProfile2YLabel.Size = New System.Drawing.Size(12, 13)
        Me.C4_OutletProfile2YLabel.TabIndex = 49
        Me.C4_OutletProfile2YLabel.Text = "y"
        '
        'C4_BypassValveLabel
        '
        Me.C4_BypassValveLabel.AutoSize = True
        Me.C4_BypassValveLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_BypassValveLabel.Location = New System.Drawing.Point(313, 380)
        Me.C4_BypassValveLabel.Name = "C4_BypassValveLabel"
        Me.C4_BypassValveLabel.Size = New System.Drawing.Size(41, 13)
        Me.C4_BypassValveLabel.TabIndex = 5
        Me.C4_BypassValveLabel.Text = "Bypass"
        Me.C4_BypassValveLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'C4_BypassValvePictureBox
        '
        Me.C4_BypassValvePictureBox.ErrorImage = Nothing
        Me.C4_BypassValvePictureBox.Image = CType(resources.GetObject("C4_BypassValvePictureBox.Image"), System.Drawing.Image)
        Me.C4_BypassValvePictureBox.InitialImage = Nothing
        Me.C4_BypassValvePictureBox.Location = New System.Drawing.Point(264, 362)
        Me.C4_BypassValvePictureBox.Name = "C4_BypassValvePictureBox"
        Me.C4_BypassValvePictureBox.Size = New System.Drawing.Size(46, 28)
        Me.C4_BypassValvePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C4_BypassValvePictureBox.TabIndex = 47
        Me.C4_BypassValvePictureBox.TabStop = False
        '
        'C4_InletTargetPanel
        '
        Me.C4_InletTargetPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C4_InletTargetPanel.Controls.Add(Me.C4_InletTargetLabel)
        Me.C4_InletTargetPanel.Controls.Add(Me.C4_InletThresholdLabel)
        Me.C4_InletTargetPanel.Controls.Add(Me.C4_InletThresholdNUD)
        Me.C4_InletTargetPanel.Controls.Add(Me.C4_InletTargetValueLabel)
        Me.C4_InletTargetPanel.Controls.Add(Me.C4_InletThresholdUnitsLabel)
        Me.C4_InletTargetPanel.Controls.Add(Me.C4_InletTargetValueNUD)
        Me.C4_InletTargetPanel.Controls.Add(Me.C4_InletTargetUnitsLabel)
        Me.C4_InletTargetPanel.Location = New System.Drawing.Point(7, 174)
        Me.C4_InletTargetPanel.Name = "C4_InletTargetPanel"
        Me.C4_InletTargetPanel.Size = New System.Drawing.Size(183, 52)
        Me.C4_InletTargetPanel.TabIndex = 45
        '
        'C4_InletTargetLabel
        '
        Me.C4_InletTargetLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_InletTargetLabel.Location = New System.Drawing.Point(0, 5)
        Me.C4_InletTargetLabel.Name = "C4_InletTargetLabel"
        Me.C4_InletTargetLabel.Size = New System.Drawing.Size(57, 13)
        Me.C4_InletTargetLabel.TabIndex = 37
        Me.C4_InletTargetLabel.Text = "Sustain:"
        Me.C4_InletTargetLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C4_InletThresholdLabel
        '
        Me.C4_InletThresholdLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_InletThresholdLabel.Location = New System.Drawing.Point(0, 29)
        Me.C4_InletThresholdLabel.Name = "C4_InletThresholdLabel"
        Me.C4_InletThresholdLabel.Size = New System.Drawing.Size(57, 13)
        Me.C4_InletThresholdLabel.TabIndex = 41
        Me.C4_InletThresholdLabel.Text = "Threshold:"
        Me.C4_InletThresholdLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C4_InletThresholdNUD
        '
        Me.C4_InletThresholdNUD.Location = New System.Drawing.Point(63, 27)
        Me.C4_InletThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C4_InletThresholdNUD.Name = "C4_InletThresholdNUD"
        Me.C4_InletThresholdNUD.Size = New System.Drawing.Size(60, 20)
        Me.C4_InletThresholdNUD.TabIndex = 42
        Me.C4_InletThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C4_InletTargetValueLabel
        '
        Me.C4_InletTargetValueLabel.AutoSize = True
        Me.C4_InletTargetValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_InletTargetValueLabel.Location = New System.Drawing.Point(63, 5)
        Me.C4_InletTargetValueLabel.Name = "C4_InletTargetValueLabel"
        Me.C4_InletTargetValueLabel.Size = New System.Drawing.Size(34, 13)
        Me.C4_InletTargetValueLabel.TabIndex = 38
        Me.C4_InletTargetValueLabel.Text = "100.5"
        Me.C4_InletTargetValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'C4_InletThresholdUnitsLabel
        '
        Me.C4_InletThresholdUnitsLabel.AutoSize = True
        Me.C4_InletThresholdUnitsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_InletThresholdUnitsLabel.Location = New System.Drawing.Point(129, 29)
        Me.C4_InletThresholdUnitsLabel.Name = "C4_InletThresholdUnitsLabel"
        Me.C4_InletThresholdUnitsLabel.Size = New System.Drawing.Size(15, 13)
        Me.C4_InletThresholdUnitsLabel.TabIndex = 43
        Me.C4_InletThresholdUnitsLabel.Text = "m"
        Me.C4_InletThresholdUnitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'C4_InletTargetValueNUD
        '
        Me.C4_InletTargetValueNUD.Location = New System.Drawing.Point(63, 3)
        Me.C4_InletTargetValueNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C4_InletTargetValueNUD.Name = "C4_InletTargetValueNUD"
        Me.C4_InletTargetValueNUD.Size = New System.Drawing.Size(60, 20)
        Me.C4_InletTargetValueNUD.TabIndex = 39
        Me.C4_InletTargetValueNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C4_InletTargetUnitsLabel
        '
        Me.C4_InletTargetUnitsLabel.AutoSize = True
        Me.C4_InletTargetUnitsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_InletTargetUnitsLabel.Location = New System.Drawing.Point(129, 5)
        Me.C4_InletTargetUnitsLabel.Name = "C4_InletTargetUnitsLabel"
        Me.C4_InletTargetUnitsLabel.Size = New System.Drawing.Size(15, 13)
        Me.C4_InletTargetUnitsLabel.TabIndex = 40
        Me.C4_InletTargetUnitsLabel.Text = "m"
        Me.C4_InletTargetUnitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'C4_OutletTargetPanel
        '
        Me.C4_OutletTargetPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C4_OutletTargetPanel.Controls.Add(Me.C4_OutletTargetLabel)
        Me.C4_OutletTargetPanel.Controls.Add(Me.C4_OutletThresholdLabel)
        Me.C4_OutletTargetPanel.Controls.Add(Me.C4_OutletThresholdNUD)
        Me.C4_OutletTargetPanel.Controls.Add(Me.C4_OutletThresholdUnitsLabel)
        Me.C4_OutletTargetPanel.Controls.Add(Me.C4_OutletTargetUnitsLabel)
        Me.C4_OutletTargetPanel.Controls.Add(Me.C4_OutletTargetValueLabel)
        Me.C4_OutletTargetPanel.Controls.Add(Me.C4_OutletTargetValueNUD)
        Me.C4_OutletTargetPanel.Location = New System.Drawing.Point(199, 174)
        Me.C4_OutletTargetPanel.Name = "C4_OutletTargetPanel"
        Me.C4_OutletTargetPanel.Size = New System.Drawing.Size(183, 52)
        Me.C4_OutletTargetPanel.TabIndex = 44
        '
        'C4_OutletTargetLabel
        '
        Me.C4_OutletTargetLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_OutletTargetLabel.Location = New System.Drawing.Point(10, 5)
        Me.C4_OutletTargetLabel.Name = "C4_OutletTargetLabel"
        Me.C4_OutletTargetLabel.Size = New System.Drawing.Size(47, 13)
        Me.C4_OutletTargetLabel.TabIndex = 30
        Me.C4_OutletTargetLabel.Text = "Target:"
        Me.C4_OutletTargetLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C4_OutletThresholdLabel
        '
        Me.C4_OutletThresholdLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_OutletThresholdLabel.Location = New System.Drawing.Point(0, 29)
        Me.C4_OutletThresholdLabel.Name = "C4_OutletThresholdLabel"
        Me.C4_OutletThresholdLabel.Size = New System.Drawing.Size(57, 13)
        Me.C4_OutletThresholdLabel.TabIndex = 34
        Me.C4_OutletThresholdLabel.Text = "Threshold:"
        Me.C4_OutletThresholdLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C4_OutletThresholdNUD
        '
        Me.C4_OutletThresholdNUD.Location = New System.Drawing.Point(63, 27)
        Me.C4_OutletThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C4_OutletThresholdNUD.Name = "C4_OutletThresholdNUD"
        Me.C4_OutletThresholdNUD.Size = New System.Drawing.Size(60, 20)
        Me.C4_OutletThresholdNUD.TabIndex = 35
        Me.C4_OutletThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C4_OutletThresholdUnitsLabel
        '
        Me.C4_OutletThresholdUnitsLabel.AutoSize = True
        Me.C4_OutletThresholdUnitsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_OutletThresholdUnitsLabel.Location = New System.Drawing.Point(129, 29)
        Me.C4_OutletThresholdUnitsLabel.Name = "C4_OutletThresholdUnitsLabel"
        Me.C4_OutletThresholdUnitsLabel.Size = New System.Drawing.Size(15, 13)
        Me.C4_OutletThresholdUnitsLabel.TabIndex = 36
        Me.C4_OutletThresholdUnitsLabel.Text = "m"
        Me.C4_OutletThresholdUnitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'C4_OutletTargetUnitsLabel
        '
        Me.C4_OutletTargetUnitsLabel.AutoSize = True
        Me.C4_OutletTargetUnitsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_OutletTargetUnitsLabel.Location = New System.Drawing.Point(129, 5)
        Me.C4_OutletTargetUnitsLabel.Name = "C4_OutletTargetUnitsLabel"
        Me.C4_OutletTargetUnitsLabel.Size = New System.Drawing.Size(15, 13)
        Me.C4_OutletTargetUnitsLabel.TabIndex = 33
        Me.C4_OutletTargetUnitsLabel.Text = "m"
        Me.C4_OutletTargetUnitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'C4_OutletTargetValueLabel
        '
        Me.C4_OutletTargetValueLabel.AutoSize = True
        Me.C4_OutletTargetValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_OutletTargetValueLabel.Location = New System.Drawing.Point(63, 5)
        Me.C4_OutletTargetValueLabel.Name = "C4_OutletTargetValueLabel"
        Me.C4_OutletTargetValueLabel.Size = New System.Drawing.Size(34, 13)
        Me.C4_OutletTargetValueLabel.TabIndex = 31
        Me.C4_OutletTargetValueLabel.Text = "100.5"
        Me.C4_OutletTargetValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'C4_OutletTargetValueNUD
        '
        Me.C4_OutletTargetValueNUD.Location = New System.Drawing.Point(63, 3)
        Me.C4_OutletTargetValueNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C4_OutletTargetValueNUD.Name = "C4_OutletTargetValueNUD"
        Me.C4_OutletTargetValueNUD.Size = New System.Drawing.Size(60, 20)
        Me.C4_OutletTargetValueNUD.TabIndex = 32
        Me.C4_OutletTargetValueNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C4_ExhaustValveTimeoutWarningLabel
        '
        Me.C4_ExhaustValveTimeoutWarningLabel.BackColor = System.Drawing.SystemColors.Control
        Me.C4_ExhaustValveTimeoutWarningLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.C4_ExhaustValveTimeoutWarningLabel.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.C4_ExhaustValveTimeoutWarningLabel.Location = New System.Drawing.Point(319, 7)
        Me.C4_ExhaustValveTimeoutWarningLabel.Name = "C4_ExhaustValveTimeoutWarningLabel"
        Me.C4_ExhaustValveTimeoutWarningLabel.Size = New System.Drawing.Size(88, 35)
        Me.C4_ExhaustValveTimeoutWarningLabel.TabIndex = 26
        Me.C4_ExhaustValveTimeoutWarningLabel.Text = "Exhaust Valve Timeout"
        Me.C4_ExhaustValveTimeoutWarningLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.C4_ExhaustValveTimeoutWarningLabel, "Cleared when Inlet valve activates" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Outlet > Target + Thre" & _
        "shold)," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or on the fall of each hour.")
        '
        'C4_PumpTimeoutWarningLabel
        '
        Me.C4_PumpTimeoutWarningLabel.BackColor = System.Drawing.SystemColors.Control
        Me.C4_PumpTimeoutWarningLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.C4_PumpTimeoutWarningLabel.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.C4_PumpTimeoutWarningLabel.Location = New System.Drawing.Point(6, 7)
        Me.C4_PumpTimeoutWarningLabel.Name = "C4_PumpTimeoutWarningLabel"
        Me.C4_PumpTimeoutWarningLabel.Size = New System.Drawing.Size(85, 35)
        Me.C4_PumpTimeoutWarningLabel.TabIndex = 29
        Me.C4_PumpTimeoutWarningLabel.Text = "Reservoir" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pump Timeout"
        Me.C4_PumpTimeoutWarningLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.C4_PumpTimeoutWarningLabel, "Cleared on the fall of each hour," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or when control started.")
        '
        'C4_InletValveTimeoutWarningLabel
        '
        Me.C4_InletValveTimeoutWarningLabel.BackColor = System.Drawing.SystemColors.Control
        Me.C4_InletValveTimeoutWarningLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.C4_InletValveTimeoutWarningLabel.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.C4_InletValveTimeoutWarningLabel.Location = New System.Drawing.Point(225, 7)
        Me.C4_InletValveTimeoutWarningLabel.Name = "C4_InletValveTimeoutWarningLabel"
        Me.C4_InletValveTimeoutWarningLabel.Size = New System.Drawing.Size(88, 35)
        Me.C4_InletValveTimeoutWarningLabel.TabIndex = 27
        Me.C4_InletValveTimeoutWarningLabel.Text = "Inlet Valve Timeout"
        Me.C4_InletValveTimeoutWarningLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.C4_InletValveTimeoutWarningLabel, "Cleared when Exhaust valve activates" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Outlet < Target - Threshold" & _
        ")")
        '
        'C4_LowPointTimeoutWarningLabel
        '
        Me.C4_LowPointTimeoutWarningLabel.BackColor = System.Drawing.SystemColors.Control
        Me.C4_LowPointTimeoutWarningLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.C4_LowPointTimeoutWarningLabel.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.C4_LowPointTimeoutWarningLabel.Location = New System.Drawing.Point(97, 7)
        Me.C4_LowPointTimeoutWarningLabel.Name = "C4_LowPointTimeoutWarningLabel"
        Me.C4_LowPointTimeoutWarningLabel.Size = New System.Drawing.Size(122, 35)
        Me.C4_LowPointTimeoutWarningLabel.TabIndex = 28
        Me.C4_LowPointTimeoutWarningLabel.Text = "Low Points Timeout." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Fallback to Profiling"
        Me.C4_LowPointTimeoutWarningLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.C4_LowPointTimeoutWarningLabel, "Cleared when next alarm or confidence" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "message is received from a Low Po" & _
        "int." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Can be manually cleared when restarting" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Closed Loop control.")
        '
        'C4_PRVPictureBox
        '
        Me.C4_PRVPictureBox.Controls.Add(Me.C4_PumpValueLabel)
        Me.C4_PRVPictureBox.ErrorImage = Nothing
        Me.C4_PRVPictureBox.InitialImage = Nothing
        Me.C4_PRVPictureBox.Location = New System.Drawing.Point(165, 270)
        Me.C4_PRVPictureBox.Name = "C4_PRVPictureBox"
        Me.C4_PRVPictureBox.Size = New System.Drawing.Size(243, 90)
        Me.C4_PRVPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C4_PRVPictureBox.TabIndex = 9
        Me.C4_PRVPictureBox.TabStop = False
        '
        'C4_PumpValueLabel
        '
        Me.C4_PumpValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_PumpValueLabel.Location = New System.Drawing.Point(90, 5)
        Me.C4_PumpValueLabel.Name = "C4_PumpValueLabel"
        Me.C4_PumpValueLabel.Size = New System.Drawing.Size(64, 13)
        Me.C4_PumpValueLabel.TabIndex = 37
        Me.C4_PumpValueLabel.Text = "900.0 RPM"
        Me.C4_PumpValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'C4_OutletProfile1PictureBox
        '
        Me.C4_OutletProfile1PictureBox.Controls.Add(Me.C4_OutletProfile1XLabel)
        Me.C4_OutletProfile1PictureBox.Controls.Add(Me.C4_OutletProfile1YLabel)
        Me.C4_OutletProfile1PictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.C4_OutletProfile1PictureBox.Image = CType(resources.GetObject("C4_OutletProfile1PictureBox.Image"), System.Drawing.Image)
        Me.C4_OutletProfile1PictureBox.Location = New System.Drawing.Point(196, 56)
        Me.C4_OutletProfile1PictureBox.Name = "C4_OutletProfile1PictureBox"
        Me.C4_OutletProfile1PictureBox.Size = New System.Drawing.Size(80, 62)
        Me.C4_OutletProfile1PictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.C4_OutletProfile1PictureBox.TabIndex = 49
        Me.C4_OutletProfile1PictureBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.C4_OutletProfile1PictureBox, "View and Edit Profile")
        '
        'C4_OutletProfile1XLabel
        '
        Me.C4_OutletProfile1XLabel.AutoSize = True
        Me.C4_OutletProfile1XLabel.Location = New System.Drawing.Point(21, 46)
        Me.C4_OutletProfile1XLabel.Name = "C4_OutletProfile1XLabel"
        Me.C4_OutletProfile1XLabel.Size = New System.Drawing.Size(39, 13)
        Me.C4_OutletProfile1XLabel.TabIndex = 0
        Me.C4_OutletProfile1XLabel.Text = "Daily 1"
        '
        'C4_OutletProfile1YLabel
        '
        Me.C4_OutletProfile1YLabel.AutoSize = True
        Me.C4_OutletProfile1YLabel.Location = New System.Drawing.Point(0, 12)
        Me.C4_OutletProfile1YLabel.Name = "C4_OutletProfile1YLabel"
        Me.C4_OutletProfile1YLabel.Size = New System.Drawing.Size(14, 13)
        Me.C4_OutletProfile1YLabel.TabIndex = 49
        Me.C4_OutletProfile1YLabel.Text = "P"
        '
        'C4_FlowTargetPanel
        '
        Me.C4_FlowTargetPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C4_FlowTargetPanel.Controls.Add(Me.C4_FlowTargetLabel)
        Me.C4_FlowTargetPanel.Controls.Add(Me.C4_FlowThresholdLabel)
        Me.C4_FlowTargetPanel.Controls.Add(Me.C4_FlowThresholdNUD)
        Me.C4_FlowTargetPanel.Controls.Add(Me.C4_FlowThresholdUnitsLabel)
        Me.C4_FlowTargetPanel.Controls.Add(Me.C4_FlowTargetUnitsLabel)
        Me.C4_FlowTargetPanel.Controls.Add(Me.C4_FlowTargetValueLabel)
        Me.C4_FlowTargetPanel.Controls.Add(Me.C4_FlowTargetValueNUD)
        Me.C4_FlowTargetPanel.Location = New System.Drawing.Point(391, 174)
        Me.C4_FlowTargetPanel.Name = "C4_FlowTargetPanel"
        Me.C4_FlowTargetPanel.Size = New System.Drawing.Size(183, 52)
        Me.C4_FlowTargetPanel.TabIndex = 45
        '
        'C4_FlowTargetLabel
        '
        Me.C4_FlowTargetLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_FlowTargetLabel.Location = New System.Drawing.Point(10, 5)
        Me.C4_FlowTargetLabel.Name = "C4_FlowTargetLabel"
        Me.C4_FlowTargetLabel.Size = New System.Drawing.Size(47, 13)
        Me.C4_FlowTargetLabel.TabIndex = 30
        Me.C4_FlowTargetLabel.Text = "Target:"
        Me.C4_FlowTargetLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C4_FlowThresholdLabel
        '
        Me.C4_FlowThresholdLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_FlowThresholdLabel.Location = New System.Drawing.Point(0, 29)
        Me.C4_FlowThresholdLabel.Name = "C4_FlowThresholdLabel"
        Me.C4_FlowThresholdLabel.Size = New System.Drawing.Size(57, 13)
        Me.C4_FlowThresholdLabel.TabIndex = 34
        Me.C4_FlowThresholdLabel.Text = "Threshold:"
        Me.C4_FlowThresholdLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C4_FlowThresholdNUD
        '
        Me.C4_FlowThresholdNUD.Location = New System.Drawing.Point(63, 27)
        Me.C4_FlowThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C4_FlowThresholdNUD.Name = "C4_FlowThresholdNUD"
        Me.C4_FlowThresholdNUD.Size = New System.Drawing.Size(60, 20)
        Me.C4_FlowThresholdNUD.TabIndex = 35
        Me.C4_FlowThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C4_FlowThresholdUnitsLabel
        '
        Me.C4_FlowThresholdUnitsLabel.AutoSize = True
        Me.C4_FlowThresholdUnitsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_FlowThresholdUnitsLabel.Location = New System.Drawing.Point(129, 29)
        Me.C4_FlowThresholdUnitsLabel.Name = "C4_FlowThresholdUnitsLabel"
        Me.C4_FlowThresholdUnitsLabel.Size = New System.Drawing.Size(19, 13)
        Me.C4_FlowThresholdUnitsLabel.TabIndex = 36
        Me.C4_FlowThresholdUnitsLabel.Text = "l/s"
        Me.C4_FlowThresholdUnitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'C4_FlowTargetUnitsLabel
        '
        Me.C4_FlowTargetUnitsLabel.AutoSize = True
        Me.C4_FlowTargetUnitsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_FlowTargetUnitsLabel.Location = New System.Drawing.Point(129, 5)
        Me.C4_FlowTargetUnitsLabel.Name = "C4_FlowTargetUnitsLabel"
        Me.C4_FlowTargetUnitsLabel.Size = New System.Drawing.Size(19, 13)
        Me.C4_FlowTargetUnitsLabel.TabIndex = 33
        Me.C4_FlowTargetUnitsLabel.Text = "l/s"
        Me.C4_FlowTargetUnitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'C4_FlowTargetValueLabel
        '
        Me.C4_FlowTargetValueLabel.AutoSize = True
        Me.C4_FlowTargetValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_FlowTargetValueLabel.Location = New System.Drawing.Point(63, 5)
        Me.C4_FlowTargetValueLabel.Name = "C4_FlowTargetValueLabel"
        Me.C4_FlowTargetValueLabel.Size = New System.Drawing.Size(34, 13)
        Me.C4_FlowTargetValueLabel.TabIndex = 31
        Me.C4_FlowTargetValueLabel.Text = "100.5"
        Me.C4_FlowTargetValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'C4_FlowTargetValueNUD
        '
        Me.C4_FlowTargetValueNUD.Location = New System.Drawing.Point(63, 3)
        Me.C4_FlowTargetValueNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C4_FlowTargetValueNUD.Name = "C4_FlowTargetValueNUD"
        Me.C4_FlowTargetValueNUD.Size = New System.Drawing.Size(60, 20)
        Me.C4_FlowTargetValueNUD.TabIndex = 32
        Me.C4_FlowTargetValueNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'OutletOffsetPanel
        '
        Me.OutletOffsetPanel.BackColor = System.Drawing.Color.Orange
        Me.OutletOffsetPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OutletOffsetPanel.Controls.Add(Me.C4_OutletOffsetLabel)
        Me.OutletOffsetPanel.Controls.Add(Me.C4_TimeRemainingLabel)
        Me.OutletOffsetPanel.Controls.Add(Me.C4_OutletOffsetTimeLabel)
        Me.OutletOffsetPanel.Controls.Add(Me.OutletOffsetValueLabel)
        Me.OutletOffsetPanel.Location = New System.Drawing.Point(381, 174)
        Me.OutletOffsetPanel.Name = "OutletOffsetPanel"
        Me.OutletOffsetPanel.Size = New System.Drawing.Size(176, 52)
        Me.OutletOffsetPanel.TabIndex = 46
        '
        'C4_OutletOffsetLabel
        '
        Me.C4_OutletOffsetLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_OutletOffsetLabel.Location = New System.Drawing.Point(0, 5)
        Me.C4_OutletOffsetLabel.Name = "C4_OutletOffsetLabel"
        Me.C4_OutletOffsetLabel.Size = New System.Drawing.Size(84, 13)
        Me.C4_OutletOffsetLabel.TabIndex = 30
        Me.C4_OutletOffsetLabel.Text = "Tank Fill Offset:"
        Me.C4_OutletOffsetLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C4_TimeRemainingLabel
        '
        Me.C4_TimeRemainingLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_TimeRemainingLabel.Location = New System.Drawing.Point(0, 29)
        Me.C4_TimeRemainingLabel.Name = "C4_TimeRemainingLabel"
        Me.C4_TimeRemainingLabel.Size = New System.Drawing.Size(84, 13)
        Me.C4_TimeRemainingLabel.TabIndex = 34
        Me.C4_TimeRemainingLabel.Text = "Time remaining:"
        Me.C4_TimeRemainingLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C4_OutletOffsetTimeLabel
        '
        Me.C4_OutletOffsetTimeLabel.AutoSize = True
        Me.C4_OutletOffsetTimeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_OutletOffsetTimeLabel.Location = New System.Drawing.Point(90, 29)
        Me.C4_OutletOffsetTimeLabel.Name = "C4_OutletOffsetTimeLabel"
        Me.C4_OutletOffsetTimeLabel.Size = New System.Drawing.Size(37, 13)
        Me.C4_OutletOffsetTimeLabel.TabIndex = 36
        Me.C4_OutletOffsetTimeLabel.Text = "5 mins"
        Me.C4_OutletOffsetTimeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutletOffsetValueLabel
        '
        Me.OutletOffsetValueLabel.AutoSize = True
        Me.OutletOffsetValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutletOffsetValueLabel.Location = New System.Drawing.Point(90, 5)
        Me.OutletOffsetValueLabel.Name = "OutletOffsetValueLabel"
        Me.OutletOffsetValueLabel.Size = New System.Drawing.Size(68, 13)
        Me.OutletOffsetValueLabel.TabIndex = 31
        Me.OutletOffsetValueLabel.Text = "100.5 metres"
        Me.OutletOffsetValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'C4_PresCon_ModesTab
        '
        Me.C4_PresCon_ModesTab.BackColor = System.Drawing.Color.Transparent
        Me.C4_PresCon_ModesTab.Controls.Add(Me.MiscellaneousGroupBox)
        Me.C4_PresCon_ModesTab.Controls.Add(Me.InletGroupBox)
        Me.C4_PresCon_ModesTab.Controls.Add(Me.C4_OutletGroupBox)
        Me.C4_PresCon_ModesTab.Location = New System.Drawing.Point(4, 22)
        Me.C4_PresCon_ModesTab.Name = "C4_PresCon_ModesTab"
        Me.C4_PresCon_ModesTab.Size = New System.Drawing.Size(582, 399)
        Me.C4_PresCon_ModesTab.TabIndex = 1
        Me.C4_PresCon_ModesTab.Text = "Modes"
        '
        'MiscellaneousGroupBox
        '
        Me.MiscellaneousGroupBox.Controls.Add(Me.ScheduledSwitchDailyProfilePanel)
        Me.MiscellaneousGroupBox.Controls.Add(Me.BypassValvePanel)
        Me.MiscellaneousGroupBox.Controls.Add(Me.BypassValveDisableLabel)
        Me.MiscellaneousGroupBox.Controls.Add(Me._420FeedbackPanel)
        Me.MiscellaneousGroupBox.Controls.Add(Me.Label117)
        Me.MiscellaneousGroupBox.Controls.Add(Me.OutletProtectionUnitsLabel)
        Me.MiscellaneousGroupBox.Controls.Add(Me.Label119)
        Me.MiscellaneousGroupBox.Controls.Add(Me.OutletProtectionThresholdNUD)
        Me.MiscellaneousGroupBox.Controls.Add(Me.Label132)
        Me.MiscellaneousGroupBox.Controls.Add(Me.Label131)
        Me.MiscellaneousGroupBox.Location = New System.Drawing.Point(6, 235)
        Me.MiscellaneousGroupBox.Name = "MiscellaneousGroupBox"
        Me.MiscellaneousGroupBox.Size = New System.Drawing.Size(570, 139)
        Me.MiscellaneousGroupBox.TabIndex = 37
        Me.MiscellaneousGroupBox.TabStop = False
        Me.MiscellaneousGroupBox.Text = "Miscellaneous"
        '
        'ScheduledSwitchDailyProfilePanel
        '
        Me.ScheduledSwitchDailyProfilePanel.Controls.Add(Me.Daily2to1DateTimePicker)
        Me.ScheduledSwitchDailyProfilePanel.Controls.Add(Me.Daily1to2DateTimePicker)
        Me.ScheduledSwitchDailyProfilePanel.Controls.Add(Me.Daily2to1CheckBox)
        Me.ScheduledSwitchDailyProfilePanel.Controls.Add(Me.Daily1to2CheckBox)
        Me.ScheduledSwitchDailyProfilePanel.Controls.Add(Me.Label103)
        Me.ScheduledSwitchDailyProfilePanel.Controls.Add(Me.Label121)
        Me.ScheduledSwitchDailyProfilePanel.Location = New System.Drawing.Point(0, 89)
        Me.ScheduledSwitchDailyProfilePanel.Name = "ScheduledSwitchDailyProfilePanel"
        Me.ScheduledSwitchDailyProfilePanel.Size = New System.Drawing.Size(570, 44)
        Me.ScheduledSwitchDailyProfilePanel.TabIndex = 41
        '
        'Daily2to1DateTimePicker
        '
        Me.Daily2to1DateTimePicker.AllowDrop = True
        Me.Daily2to1DateTimePicker.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.Daily2to1DateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Daily2to1DateTimePicker.Location = New System.Drawing.Point(180, 24)
        Me.Daily2to1DateTimePicker.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Daily2to1DateTimePicker.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.Daily2to1DateTimePicker.Name = "Daily2to1DateTimePicker"
        Me.Daily2to1DateTimePicker.Size = New System.Drawing.Size(135, 20)
        Me.Daily2to1DateTimePicker.TabIndex = 34
        '
        'Daily1to2DateTimePicker
        '
        Me.Daily1to2DateTimePicker.AllowDrop = True
        Me.Daily1to2DateTimePicker.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.Daily1to2DateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Daily1to2DateTimePicker.Location = New System.Drawing.Point(180, 0)
        Me.Daily1to2DateTimePicker.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Daily1to2DateTimePicker.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.Daily1to2DateTimePicker.Name = "Daily1to2DateTimePicker"
        Me.Daily1to2DateTimePicker.Size = New System.Drawing.Size(135, 20)
        Me.Daily1to2DateTimePicker.TabIndex = 33
        '
        'Daily2to1CheckBox
        '
        Me.Daily2to1CheckBox.AutoSize = True
        Me.Daily2to1CheckBox.Location = New System.Drawing.Point(159, 27)
        Me.Daily2to1CheckBox.Name = "Daily2to1CheckBox"
        Me.Daily2to1CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Daily2to1CheckBox.TabIndex = 32
        Me.Daily2to1CheckBox.UseVisualStyleBackColor = True
        '
        'Daily1to2CheckBox
        '
        Me.Daily1to2CheckBox.AutoSize = True
        Me.Daily1to2CheckBox.Location = New System.Drawing.Point(159, 3)
        Me.Daily1to2CheckBox.Name = "Daily1to2CheckBox"
        Me.Daily1to2CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Daily1to2CheckBox.TabIndex = 31
        Me.Daily1to2CheckBox.UseVisualStyleBackColor = True
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(6, 27)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(147, 13)
        Me.Label103.TabIndex = 30
        Me.Label103.Text = "Switch from Daily 2 to Daily 1:"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(6, 3)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(147, 13)
        Me.Label121.TabIndex = 29
        Me.Label121.Text = "Switch from Daily 1 to Daily 2:"
        '
        'BypassValvePanel
        '
        Me.BypassValvePanel.Controls.Add(Me.Label112)
        Me.BypassValvePanel.Controls.Add(Me.Label15)
        Me.BypassValvePanel.Controls.Add(Me.BypassValveHeadlossUnitsLabel)
        Me.BypassValvePanel.Controls.Add(Me.BypassValveHeadlossNUD)
        Me.BypassValvePanel.Location = New System.Drawing.Point(136, 17)
        Me.BypassValvePanel.Name = "BypassValvePanel"
        Me.BypassValvePanel.Size = New System.Drawing.Size(285, 22)
        Me.BypassValvePanel.TabIndex = 38
        '
        'Label112
        '
        Me.Label112.Location = New System.Drawing.Point(5, 3)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(69, 13)
        Me.Label112.TabIndex = 22
        Me.Label112.Text = "Headloss:"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(198, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 13)
    End Sub

End Class
