Imports System.Windows
Imports Microsoft.Win32
Imports Microsoft.Win32.SafeHandles
Imports System.Runtime.InteropServices
Imports System
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports System.Convert
Imports System.Math

Partial Class Form1
    Inherits Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Pressure 1", "1000 Unit:255", "1000 Unit:255", "30 mins", "16-bit summary, rotating", "30000/60000"}, -1)
        '
        'CurrentReservoirLabel
        '
        Me.CurrentReservoirLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentReservoirLabel.Location = New System.Drawing.Point(117, 25)
        Me.CurrentReservoirLabel.Name = "CurrentReservoirLabel"
        Me.CurrentReservoirLabel.Size = New System.Drawing.Size(36, 13)
        Me.CurrentReservoirLabel.TabIndex = 1
        Me.CurrentReservoirLabel.Text = "100 m"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(6, 25)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(105, 13)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Current pressure:"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ReservoirPanel
        '
        Me.ReservoirPanel.Controls.Add(Me.SaveFSButton)
        Me.ReservoirPanel.Controls.Add(Me.Label12)
        Me.ReservoirPanel.Controls.Add(Me.Label46)
        Me.ReservoirPanel.Controls.Add(Me.ReservoirFullScaleComboBox)
        Me.ReservoirPanel.Controls.Add(Me.PumpTimeoutNUD)
        Me.ReservoirPanel.Controls.Add(Me.ReservoirThresholdNUD)
        Me.ReservoirPanel.Controls.Add(Me.ThresholdLabel1)
        Me.ReservoirPanel.Controls.Add(Me.PumpTimeoutLabel)
        Me.ReservoirPanel.Controls.Add(Me.ReservoirThresholdUnitsLabel)
        Me.ReservoirPanel.Location = New System.Drawing.Point(6, 69)
        Me.ReservoirPanel.Name = "ReservoirPanel"
        Me.ReservoirPanel.Size = New System.Drawing.Size(252, 77)
        Me.ReservoirPanel.TabIndex = 5
        '
        'SaveFSButton
        '
        Me.SaveFSButton.Location = New System.Drawing.Point(201, 49)
        Me.SaveFSButton.Name = "SaveFSButton"
        Me.SaveFSButton.Size = New System.Drawing.Size(47, 23)
        Me.SaveFSButton.TabIndex = 17
        Me.SaveFSButton.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.SaveFSButton, "x")
        Me.SaveFSButton.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(165, 30)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 13)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "secs"
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(36, 54)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(69, 13)
        Me.Label46.TabIndex = 6
        Me.Label46.Text = "Full scale:"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ReservoirFullScaleComboBox
        '
        Me.ReservoirFullScaleComboBox.FormattingEnabled = True
        Me.ReservoirFullScaleComboBox.Items.AddRange(New Object() {"1.000 bar", "10.20 m", "14.50 PSI"})
        Me.ReservoirFullScaleComboBox.Location = New System.Drawing.Point(111, 51)
        Me.ReservoirFullScaleComboBox.Name = "ReservoirFullScaleComboBox"
        Me.ReservoirFullScaleComboBox.Size = New System.Drawing.Size(80, 21)
        Me.ReservoirFullScaleComboBox.TabIndex = 7
        '
        'PumpTimeoutNUD
        '
        Me.PumpTimeoutNUD.DecimalPlaces = 1
        Me.PumpTimeoutNUD.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.PumpTimeoutNUD.Location = New System.Drawing.Point(111, 27)
        Me.PumpTimeoutNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 65536})
        Me.PumpTimeoutNUD.Name = "PumpTimeoutNUD"
        Me.PumpTimeoutNUD.Size = New System.Drawing.Size(48, 20)
        Me.PumpTimeoutNUD.TabIndex = 4
        Me.PumpTimeoutNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ReservoirThresholdNUD
        '
        Me.ReservoirThresholdNUD.Location = New System.Drawing.Point(111, 3)
        Me.ReservoirThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.ReservoirThresholdNUD.Name = "ReservoirThresholdNUD"
        Me.ReservoirThresholdNUD.Size = New System.Drawing.Size(60, 20)
        Me.ReservoirThresholdNUD.TabIndex = 1
        Me.ReservoirThresholdNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ThresholdLabel1
        '
        Me.ThresholdLabel1.Location = New System.Drawing.Point(9, 4)
        Me.ThresholdLabel1.Name = "ThresholdLabel1"
        Me.ThresholdLabel1.Size = New System.Drawing.Size(96, 13)
        Me.ThresholdLabel1.TabIndex = 0
        Me.ThresholdLabel1.Text = "Threshold:"
        Me.ThresholdLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PumpTimeoutLabel
        '
        Me.PumpTimeoutLabel.Location = New System.Drawing.Point(9, 28)
        Me.PumpTimeoutLabel.Name = "PumpTimeoutLabel"
        Me.PumpTimeoutLabel.Size = New System.Drawing.Size(96, 13)
        Me.PumpTimeoutLabel.TabIndex = 3
        Me.PumpTimeoutLabel.Text = "Pump timeout:"
        Me.PumpTimeoutLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ReservoirThresholdUnitsLabel
        '
        Me.ReservoirThresholdUnitsLabel.AutoSize = True
        Me.ReservoirThresholdUnitsLabel.Location = New System.Drawing.Point(177, 4)
        Me.ReservoirThresholdUnitsLabel.Name = "ReservoirThresholdUnitsLabel"
        Me.ReservoirThresholdUnitsLabel.Size = New System.Drawing.Size(15, 13)
        Me.ReservoirThresholdUnitsLabel.TabIndex = 2
        Me.ReservoirThresholdUnitsLabel.Text = "m"
        '
        'ValveOpTimeoutsGroupBox
        '
        Me.ValveOpTimeoutsGroupBox.Controls.Add(Me.C4_ExhaustTimeoutNUD)
        Me.ValveOpTimeoutsGroupBox.Controls.Add(Me.C4_InletTimeoutNUD)
        Me.ValveOpTimeoutsGroupBox.Controls.Add(Me.C4_ExhaustTimeoutLabel)
        Me.ValveOpTimeoutsGroupBox.Controls.Add(Me.Label48)
        Me.ValveOpTimeoutsGroupBox.Controls.Add(Me.C4_InletTimeoutLabel)
        Me.ValveOpTimeoutsGroupBox.Controls.Add(Me.Label49)
        Me.ValveOpTimeoutsGroupBox.Location = New System.Drawing.Point(284, 6)
        Me.ValveOpTimeoutsGroupBox.Name = "ValveOpTimeoutsGroupBox"
        Me.ValveOpTimeoutsGroupBox.Size = New System.Drawing.Size(281, 80)
        Me.ValveOpTimeoutsGroupBox.TabIndex = 7
        Me.ValveOpTimeoutsGroupBox.TabStop = False
        Me.ValveOpTimeoutsGroupBox.Text = "Valve Operation Timeouts"
        '
        'C4_ExhaustTimeoutNUD
        '
        Me.C4_ExhaustTimeoutNUD.Location = New System.Drawing.Point(102, 47)
        Me.C4_ExhaustTimeoutNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C4_ExhaustTimeoutNUD.Name = "C4_ExhaustTimeoutNUD"
        Me.C4_ExhaustTimeoutNUD.Size = New System.Drawing.Size(48, 20)
        Me.C4_ExhaustTimeoutNUD.TabIndex = 4
        Me.C4_ExhaustTimeoutNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C4_InletTimeoutNUD
        '
        Me.C4_InletTimeoutNUD.Location = New System.Drawing.Point(102, 23)
        Me.C4_InletTimeoutNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C4_InletTimeoutNUD.Name = "C4_InletTimeoutNUD"
        Me.C4_InletTimeoutNUD.Size = New System.Drawing.Size(48, 20)
        Me.C4_InletTimeoutNUD.TabIndex = 1
        Me.C4_InletTimeoutNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C4_ExhaustTimeoutLabel
        '
        Me.C4_ExhaustTimeoutLabel.AutoSize = True
        Me.C4_ExhaustTimeoutLabel.Location = New System.Drawing.Point(157, 49)
        Me.C4_ExhaustTimeoutLabel.Name = "C4_ExhaustTimeoutLabel"
        Me.C4_ExhaustTimeoutLabel.Size = New System.Drawing.Size(76, 13)
        Me.C4_ExhaustTimeoutLabel.TabIndex = 5
        Me.C4_ExhaustTimeoutLabel.Text = "ops   (10 secs)"
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(9, 49)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(87, 13)
        Me.Label48.TabIndex = 3
        Me.Label48.Text = "Exhaust valve:"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'C4_InletTimeoutLabel
        '
        Me.C4_InletTimeoutLabel.AutoSize = True
        Me.C4_InletTimeoutLabel.Location = New System.Drawing.Point(156, 25)
        Me.C4_InletTimeoutLabel.Name = "C4_InletTimeoutLabel"
        Me.C4_InletTimeoutLabel.Size = New System.Drawing.Size(118, 13)
        Me.C4_InletTimeoutLabel.TabIndex = 2
        Me.C4_InletTimeoutLabel.Text = "ops   (10 mins, 50 secs)"
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(9, 25)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(87, 13)
        Me.Label49.TabIndex = 0
        Me.Label49.Text = "Inlet valve:"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'C4_StartStopControlButton
        '
        Me.C4_StartStopControlButton.Location = New System.Drawing.Point(325, 6)
        Me.C4_StartStopControlButton.Name = "C4_StartStopControlButton"
        Me.C4_StartStopControlButton.Size = New System.Drawing.Size(75, 23)
        Me.C4_StartStopControlButton.TabIndex = 4
        Me.C4_StartStopControlButton.Text = "Start Control"
        Me.C4_StartStopControlButton.UseVisualStyleBackColor = True
        '
        'C4_ControlStatusLabel
        '
        Me.C4_ControlStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.C4_ControlStatusLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C4_ControlStatusLabel.Location = New System.Drawing.Point(220, 7)
        Me.C4_ControlStatusLabel.Name = "C4_ControlStatusLabel"
        Me.C4_ControlStatusLabel.Size = New System.Drawing.Size(85, 20)
        Me.C4_ControlStatusLabel.TabIndex = 1
        Me.C4_ControlStatusLabel.Text = PC_CONTROLLING
        Me.C4_ControlStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(169, 11)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Status:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'C4_WiFiNFCTab
        '
        Me.C4_WiFiNFCTab.BackColor = System.Drawing.Color.Transparent
        Me.C4_WiFiNFCTab.Controls.Add(Me.NFCGroupBox)
        Me.C4_WiFiNFCTab.Controls.Add(Me.WiFiGroupBox)
        Me.C4_WiFiNFCTab.Location = New System.Drawing.Point(4, 22)
        Me.C4_WiFiNFCTab.Name = "C4_WiFiNFCTab"
        Me.C4_WiFiNFCTab.Size = New System.Drawing.Size(608, 456)
        Me.C4_WiFiNFCTab.TabIndex = 10
        Me.C4_WiFiNFCTab.Text = "WiFi"
        '
        'NFCGroupBox
        '
        Me.NFCGroupBox.Controls.Add(Me.Label101)
        Me.NFCGroupBox.Location = New System.Drawing.Point(53, 240)
        Me.NFCGroupBox.Name = "NFCGroupBox"
        Me.NFCGroupBox.Size = New System.Drawing.Size(502, 103)
        Me.NFCGroupBox.TabIndex = 1
        Me.NFCGroupBox.TabStop = False
        Me.NFCGroupBox.Text = "NFC"
        Me.NFCGroupBox.Visible = False
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(42, 25)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(331, 13)
        Me.Label101.TabIndex = 8
        Me.Label101.Text = "WiFi pairing. S/N && notepad codes. Status, lastlogs.   Local comms..."
        Me.Label101.Visible = False
        '
        'WiFiGroupBox
        '
        Me.WiFiGroupBox.Controls.Add(Me.WiFiAdvancedPanel)
        Me.WiFiGroupBox.Controls.Add(Me.WiFiAdvancedCheckBox)
        Me.WiFiGroupBox.Controls.Add(Me.WiFiPasswordTextBox)
        Me.WiFiGroupBox.Controls.Add(Me.StartWiFiButton)
        Me.WiFiGroupBox.Controls.Add(Me.Label87)
        Me.WiFiGroupBox.Controls.Add(Me.Label5)
        Me.WiFiGroupBox.Controls.Add(Me.WiFiWake_TapCheckBox)
        Me.WiFiGroupBox.Controls.Add(Me.WiFiWake_NFCCheckBox)
        Me.WiFiGroupBox.Controls.Add(Me.WiFiWake_MagnetCheckBox)
        Me.WiFiGroupBox.Location = New System.Drawing.Point(53, 8)
        Me.WiFiGroupBox.Name = "WiFiGroupBox"
        Me.WiFiGroupBox.Size = New System.Drawing.Size(502, 226)
        Me.WiFiGroupBox.TabIndex = 0
        Me.WiFiGroupBox.TabStop = False
        Me.WiFiGroupBox.Text = "WiFi"
        '
        'WiFiAdvancedPanel
        '
        Me.WiFiAdvancedPanel.Controls.Add(Me.Label88)
        Me.WiFiAdvancedPanel.Controls.Add(Me.Label99)
        Me.WiFiAdvancedPanel.Controls.Add(Me.WiFiInactivityTimeoutNUD)
        Me.WiFiAdvancedPanel.Controls.Add(Me.Label100)
        Me.WiFiAdvancedPanel.Controls.Add(Me.Label89)
        Me.WiFiAdvancedPanel.Controls.Add(Me.WiFiNoConnectTimeoutNUD)
        Me.WiFiAdvancedPanel.Controls.Add(Me.Label90)
        Me.WiFiAdvancedPanel.Location = New System.Drawing.Point(6, 73)
        Me.WiFiAdvancedPanel.Name = "WiFiAdvancedPanel"
        Me.WiFiAdvancedPanel.Size = New System.Drawing.Size(490, 114)
        Me.WiFiAdvancedPanel.TabIndex = 12
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(101, 69)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(169, 13)
        Me.Label88.TabIndex = 7
        Me.Label88.Text = "Other settings: channel, mode, etc"
        Me.Label88.Visible = False
        '
        'Label99
        '
        Me.Label99.Location = New System.Drawing.Point(15, 36)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(108, 13)
        Me.Label99.TabIndex = 11
        Me.Label99.Text = "Inactivity timeout:"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'WiFiInactivityTimeoutNUD
        '
        Me.WiFiInactivityTimeoutNUD.Location = New System.Drawing.Point(129, 34)
        Me.WiFiInactivityTimeoutNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.WiFiInactivityTimeoutNUD.Name = "WiFiInactivityTimeoutNUD"
        Me.WiFiInactivityTimeoutNUD.Size = New System.Drawing.Size(52, 20)
        Me.WiFiInactivityTimeoutNUD.TabIndex = 12
        Me.WiFiInactivityTimeoutNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(187, 36)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(29, 13)
        Me.Label100.TabIndex = 13
        Me.Label100.Text = "secs"
        '
        'Label89
        '
        Me.Label89.Location = New System.Drawing.Point(15, 12)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(108, 13)
        Me.Label89.TabIndex = 8
        Me.Label89.Text = "No-connect timeout:"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'WiFiNoConnectTimeoutNUD
        '
        Me.WiFiNoConnectTimeoutNUD.Location = New System.Drawing.Point(129, 10)
        Me.WiFiNoConnectTimeoutNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.WiFiNoConnectTimeoutNUD.Name = "WiFiNoConnectTimeoutNUD"
        Me.WiFiNoConnectTimeoutNUD.Size = New System.Drawing.Size(52, 20)
        Me.WiFiNoConnectTimeoutNUD.TabIndex = 9
        Me.WiFiNoConnectTimeoutNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(187, 12)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(29, 13)
        Me.Label90.TabIndex = 10
        Me.Label90.Text = "secs"
        '
        'WiFiAdvancedCheckBox
        '
        Me.WiFiAdvancedCheckBox.AutoSize = True
        Me.WiFiAdvancedCheckBox.Location = New System.Drawing.Point(43, 193)
        Me.WiFiAdvancedCheckBox.Name = "WiFiAdvancedCheckBox"
        Me.WiFiAdvancedCheckBox.Size = New System.Drawing.Size(116, 17)
        Me.WiFiAdvancedCheckBox.TabIndex = 11
        Me.WiFiAdvancedCheckBox.Text = "Advanced Settings"
        Me.WiFiAdvancedCheckBox.UseVisualStyleBackColor = True
        '
        'WiFiPasswordTextBox
        '
        Me.WiFiPasswordTextBox.Location = New System.Drawing.Point(110, 47)
        Me.WiFiPasswordTextBox.Name = "WiFiPasswordTextBox"
        Me.WiFiPasswordTextBox.Size = New System.Drawing.Size(100, 20)
        Me.WiFiPasswordTextBox.TabIndex = 6
        Me.WiFiPasswordTextBox.UseSystemPasswordChar = True
        '
        'StartWiFiButton
        '
        Me.StartWiFiButton.Location = New System.Drawing.Point(408, 15)
        Me.StartWiFiButton.Name = "StartWiFiButton"
        Me.StartWiFiButton.Size = New System.Drawing.Size(75, 23)
        Me.StartWiFiButton.TabIndex = 5
        Me.StartWiFiButton.Text = "Start WiFi"
        Me.StartWiFiButton.UseVisualStyleBackColor = True
        '
        'Label87
        '
        Me.Label87.Location = New System.Drawing.Point(6, 50)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(98, 13)
        Me.Label87.TabIndex = 4
        Me.Label87.Text = "Logon password:"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(21, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Wake on:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'WiFiWake_TapCheckBox
        '
        Me.WiFiWake_TapCheckBox.AutoSize = True
        Me.WiFiWake_TapCheckBox.Location = New System.Drawing.Point(258, 19)
        Me.WiFiWake_TapCheckBox.Name = "WiFiWake_TapCheckBox"
        Me.WiFiWake_TapCheckBox.Size = New System.Drawing.Size(78, 17)
        Me.WiFiWake_TapCheckBox.TabIndex = 2
        Me.WiFiWake_TapCheckBox.Text = "Double tap"
        Me.WiFiWake_TapCheckBox.UseVisualStyleBackColor = True
        '
        'WiFiWake_NFCCheckBox
        '
        Me.WiFiWake_NFCCheckBox.AutoSize = True
        Me.WiFiWake_NFCCheckBox.Location = New System.Drawing.Point(174, 19)
        Me.WiFiWake_NFCCheckBox.Name = "WiFiWake_NFCCheckBox"
        Me.WiFiWake_NFCCheckBox.Size = New System.Drawing.Size(47, 17)
        Me.WiFiWake_NFCCheckBox.TabIndex = 1
        Me.WiFiWake_NFCCheckBox.Text = "NFC"
        Me.WiFiWake_NFCCheckBox.UseVisualStyleBackColor = True
        '
        'WiFiWake_MagnetCheckBox
        '
        Me.WiFiWake_MagnetCheckBox.AutoSize = True
        Me.WiFiWake_MagnetCheckBox.Location = New System.Drawing.Point(90, 19)
        Me.WiFiWake_MagnetCheckBox.Name = "WiFiWake_MagnetCheckBox"
        Me.WiFiWake_MagnetCheckBox.Size = New System.Drawing.Size(62, 17)
        Me.WiFiWake_MagnetCheckBox.TabIndex = 0
        Me.WiFiWake_MagnetCheckBox.Text = "Magnet"
        Me.WiFiWake_MagnetCheckBox.UseVisualStyleBackColor = True
        '
        'C4_DisplayTab
        '
        Me.C4_DisplayTab.BackColor = System.Drawing.Color.Transparent
        Me.C4_DisplayTab.Location = New System.Drawing.Point(4, 22)
        Me.C4_DisplayTab.Name = "C4_DisplayTab"
        Me.C4_DisplayTab.Padding = New System.Windows.Forms.Padding(3)
        Me.C4_DisplayTab.Size = New System.Drawing.Size(608, 456)
        Me.C4_DisplayTab.TabIndex = 7
        Me.C4_DisplayTab.Text = "Display"
        '
        'N4_GeneralTab
        '
        Me.N4_GeneralTab.BackColor = System.Drawing.Color.Transparent
        Me.N4_GeneralTab.Controls.Add(Me.N4_GeneralTab_CellModGroupBox)
        Me.N4_GeneralTab.Controls.Add(Me.N4_GeneralTab_ClocksGroupBox)
        Me.N4_GeneralTab.Controls.Add(Me.N4_GeneralTab_LoggerGroupBox)
        Me.N4_GeneralTab.Controls.Add(Me.N4_GeneralTab_ScratchpadGroupBox)
        Me.N4_GeneralTab.Location = New System.Drawing.Point(4, 22)
        Me.N4_GeneralTab.Name = "N4_GeneralTab"
        Me.N4_GeneralTab.Size = New System.Drawing.Size(608, 456)
        Me.N4_GeneralTab.TabIndex = 12
        Me.N4_GeneralTab.Text = "General"
        '
        'N4_GeneralTab_CellModGroupBox
        '
        Me.N4_GeneralTab_CellModGroupBox.Controls.Add(Me.N4_EMUserIDWarningPictureBox)
        Me.N4_GeneralTab_CellModGroupBox.Controls.Add(Me.N4_EMUserIDNUD)
        Me.N4_GeneralTab_CellModGroupBox.Controls.Add(Me.N4_EMSerialNumberTextBox)
        Me.N4_GeneralTab_CellModGroupBox.Controls.Add(Me.Label150)
        Me.N4_GeneralTab_CellModGroupBox.Controls.Add(Me.N4_EMVersionLabel)
        Me.N4_GeneralTab_CellModGroupBox.Controls.Add(Me.Label152)
        Me.N4_GeneralTab_CellModGroupBox.Controls.Add(Me.Label153)
        Me.N4_GeneralTab_CellModGroupBox.Location = New System.Drawing.Point(10, 127)
        Me.N4_GeneralTab_CellModGroupBox.Name = "N4_GeneralTab_CellModGroupBox"
        Me.N4_GeneralTab_CellModGroupBox.Size = New System.Drawing.Size(180, 94)
        Me.N4_GeneralTab_CellModGroupBox.TabIndex = 12
        Me.N4_GeneralTab_CellModGroupBox.TabStop = False
        Me.N4_GeneralTab_CellModGroupBox.Text = "Cellular module"
        '
        'N4_EMUserIDWarningPictureBox
        '
        Me.N4_EMUserIDWarningPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.N4_EMUserIDWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.N4_EMUserIDWarningPictureBox.Image = Global.DrameNex.My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.N4_EMUserIDWarningPictureBox.Location = New System.Drawing.Point(10, 66)
        Me.N4_EMUserIDWarningPictureBox.Name = "N4_EMUserIDWarningPictureBox"
        Me.N4_EMUserIDWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.N4_EMUserIDWarningPictureBox.TabIndex = 65
        Me.N4_EMUserIDWarningPictureBox.TabStop = False
        '
        'N4_EMUserIDNUD
        '
        Me.N4_EMUserIDNUD.Location = New System.Drawing.Point(90, 66)
        Me.N4_EMUserIDNUD.Maximum = New Decimal(New Integer() {-1, 0, 0, 0})
        Me.N4_EMUserIDNUD.Name = "N4_EMUserIDNUD"
        Me.N4_EMUserIDNUD.Size = New System.Drawing.Size(84, 20)
        Me.N4_EMUserIDNUD.TabIndex = 15
        Me.N4_EMUserIDNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.N4_EMUserIDNUD.Value = New Decimal(New Integer() {222222222, 0, 0, 0})
        '
        'N4_EMSerialNumberTextBox
        '
        Me.N4_EMSerialNumberTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.N4_EMSerialNumberTextBox.ContextMenuStrip = Me.CopyContextMenuStrip
        Me.N4_EMSerialNumberTextBox.Location = New System.Drawing.Point(92, 44)
        Me.N4_EMSerialNumberTextBox.Name = "N4_EMSerialNumberTextBox"
        Me.N4_EMSerialNumberTextBox.ReadOnly = True
        Me.N4_EMSerialNumberTextBox.Size = New System.Drawing.Size(82, 13)
        Me.N4_EMSerialNumberTextBox.TabIndex = 11
        Me.N4_EMSerialNumberTextBox.Text = "20028899999"
        '
        'Label150
        '
        Me.Label150.Location = New System.Drawing.Point(37, 68)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(47, 13)
        Me.Label150.TabIndex = 4
        Me.Label150.Text = "User ID:"
        Me.Label150.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_EMVersionLabel
        '
        Me.N4_EMVersionLabel.AutoSize = True
        Me.N4_EMVersionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_EMVersionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.N4_EMVersionLabel.Location = New System.Drawing.Point(89, 20)
        Me.N4_EMVersionLabel.Name = "N4_EMVersionLabel"
        Me.N4_EMVersionLabel.Size = New System.Drawing.Size(83, 13)
        Me.N4_EMVersionLabel.TabIndex = 1
        Me.N4_EMVersionLabel.Text = "Autogas IP 0.00"
        '
        'Label152
        '
        Me.Label152.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label152.Location = New System.Drawing.Point(7, 44)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(77, 13)
        Me.Label152.TabIndex = 2
        Me.Label152.Text = "Serial Number:"
        Me.Label152.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label153
        '
        Me.Label153.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label153.Location = New System.Drawing.Point(7, 20)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(77, 13)
        Me.Label153.TabIndex = 0
        Me.Label153.Text = "Version:"
        Me.Label153.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_GeneralTab_ClocksGroupBox
        '
        Me.N4_GeneralTab_ClocksGroupBox.Controls.Add(Me.N4_SetLoggerClockPictureBox)
        Me.N4_GeneralTab_ClocksGroupBox.Controls.Add(Me.N4_SetCellularModuleClockPictureBox)
        Me.N4_GeneralTab_ClocksGroupBox.Controls.Add(Me.N4_EMProductLabel)
        Me.N4_GeneralTab_ClocksGroupBox.Controls.Add(Me.N4_EMClockLabel)
        Me.N4_GeneralTab_ClocksGroupBox.Controls.Add(Me.N4_SetClockButton)
        Me.N4_GeneralTab_ClocksGroupBox.Controls.Add(Me.N4_ClockLabel)
        Me.N4_GeneralTab_ClocksGroupBox.Controls.Add(Me.Label62)
        Me.N4_GeneralTab_ClocksGroupBox.Controls.Add(Me.N4_PCClockLabel)
        Me.N4_GeneralTab_ClocksGroupBox.Controls.Add(Me.N4_LoggerClockLabel)
        Me.N4_GeneralTab_ClocksGroupBox.Location = New System.Drawing.Point(204, 127)
        Me.N4_GeneralTab_ClocksGroupBox.Name = "N4_GeneralTab_ClocksGroupBox"
        Me.N4_GeneralTab_ClocksGroupBox.Size = New System.Drawing.Size(392, 94)
        Me.N4_GeneralTab_ClocksGroupBox.TabIndex = 8
        Me.N4_GeneralTab_ClocksGroupBox.TabStop = False
        Me.N4_GeneralTab_ClocksGroupBox.Text = "Clocks"
        '
        'N4_SetLoggerClockPictureBox
        '
        Me.N4_SetLoggerClockPictureBox.Image = Global.DrameNex.My.Resources.Resources.Line_Arrow_Top_Transparent
        Me.N4_SetLoggerClockPictureBox.Location = New System.Drawing.Point(238, 47)
        Me.N4_SetLoggerClockPictureBox.Name = "N4_SetLoggerClockPictureBox"
        Me.N4_SetLoggerClockPictureBox.Size = New System.Drawing.Size(61, 14)
        Me.N4_SetLoggerClockPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.N4_SetLoggerClockPictureBox.TabIndex = 8
        Me.N4_SetLoggerClockPictureBox.TabStop = False
        '
        'N4_SetCellularModuleClockPictureBox
        '
        Me.N4_SetCellularModuleClockPictureBox.Image = Global.DrameNex.My.Resources.Resources.Line_Arrow_Bottom_Transparent
        Me.N4_SetCellularModuleClockPictureBox.Location = New System.Drawing.Point(238, 64)
        Me.N4_SetCellularModuleClockPictureBox.Name = "N4_SetCellularModuleClockPictureBox"
        Me.N4_SetCellularModuleClockPictureBox.Size = New System.Drawing.Size(61, 14)
        Me.N4_SetCellularModuleClockPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.N4_SetCellularModuleClockPictureBox.TabIndex = 7
        Me.N4_SetCellularModuleClockPictureBox.TabStop = False
        '
        'N4_EMProductLabel
        '
        Me.N4_EMProductLabel.Location = New System.Drawing.Point(0, 68)
        Me.N4_EMProductLabel.Name = "N4_EMProductLabel"
        Me.N4_EMProductLabel.Size = New System.Drawing.Size(88, 13)
        Me.N4_EMProductLabel.TabIndex = 5
        Me.N4_EMProductLabel.Text = "Cellular module:"
        Me.N4_EMProductLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_EMClockLabel
        '
        Me.N4_EMClockLabel.AutoSize = True
        Me.N4_EMClockLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_EMClockLabel.Location = New System.Drawing.Point(92, 68)
        Me.N4_EMClockLabel.Name = "N4_EMClockLabel"
        Me.N4_EMClockLabel.Size = New System.Drawing.Size(140, 13)
        Me.N4_EMClockLabel.TabIndex = 6
        Me.N4_EMClockLabel.Text = "Wed 10 Jun 2009  10:00:02"
        '
        'N4_SetClockButton
        '
        Me.N4_SetClockButton.Location = New System.Drawing.Point(299, 51)
        Me.N4_SetClockButton.Name = "N4_SetClockButton"
        Me.N4_SetClockButton.Size = New System.Drawing.Size(80, 23)
        Me.N4_SetClockButton.TabIndex = 4
        Me.N4_SetClockButton.Text = SETCLOCK
        Me.N4_SetClockButton.UseVisualStyleBackColor = True
        '
        'N4_ClockLabel
        '
        Me.N4_ClockLabel.Location = New System.Drawing.Point(25, 20)
        Me.N4_ClockLabel.Name = "N4_ClockLabel"
        Me.N4_ClockLabel.Size = New System.Drawing.Size(63, 13)
        Me.N4_ClockLabel.TabIndex = 0
        Me.N4_ClockLabel.Text = "Local time:"
        Me.N4_ClockLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(25, 44)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(63, 13)
        Me.Label62.TabIndex = 2
        Me.Label62.Text = "Logger:"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_PCClockLabel
        '
        Me.N4_PCClockLabel.AutoSize = True
        Me.N4_PCClockLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_PCClockLabel.Location = New System.Drawing.Point(92, 20)
        Me.N4_PCClockLabel.Name = "N4_PCClockLabel"
        Me.N4_PCClockLabel.Size = New System.Drawing.Size(140, 13)
        Me.N4_PCClockLabel.TabIndex = 1
        Me.N4_PCClockLabel.Text = "Wed 10 Jun 2009  10:00:02"
        '
        'N4_LoggerClockLabel
        '
        Me.N4_LoggerClockLabel.AutoSize = True
        Me.N4_LoggerClockLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_LoggerClockLabel.Location = New System.Drawing.Point(92, 44)
        Me.N4_LoggerClockLabel.Name = "N4_LoggerClockLabel"
        Me.N4_LoggerClockLabel.Size = New System.Drawing.Size(140, 13)
        Me.N4_LoggerClockLabel.TabIndex = 3
        Me.N4_LoggerClockLabel.Text = "Wed 10 Jun 2009  10:00:02"
        '
        'N4_GeneralTab_LoggerGroupBox
        '
        Me.N4_GeneralTab_LoggerGroupBox.Controls.Add(Me.N4_LoggerVersionPictureBox)
        Me.N4_GeneralTab_LoggerGroupBox.Controls.Add(Me.N4_ClearDataButton)
        Me.N4_GeneralTab_LoggerGroupBox.Controls.Add(Me.N4_StartStopButton)
        Me.N4_GeneralTab_LoggerGroupBox.Controls.Add(Me.N4_LoggerUserCountNUD)
        Me.N4_GeneralTab_LoggerGroupBox.Controls.Add(Me.Label66)
        Me.N4_GeneralTab_LoggerGroupBox.Controls.Add(Me.N4_StatusLabel)
        Me.N4_GeneralTab_LoggerGroupBox.Controls.Add(Me.N4_LoggerUnitID_NUD)
        Me.N4_GeneralTab_LoggerGroupBox.Controls.Add(Me.Label75)
        Me.N4_GeneralTab_LoggerGroupBox.Controls.Add(Me.N4_MemSizeLabel)
        Me.N4_GeneralTab_LoggerGroupBox.Controls.Add(Me.Label79)
        Me.N4_GeneralTab_LoggerGroupBox.Controls.Add(Me.N4_LoggerVersionLabel)
        Me.N4_GeneralTab_LoggerGroupBox.Controls.Add(Me.Label84)
        Me.N4_GeneralTab_LoggerGroupBox.Controls.Add(Me.Label128)
        Me.N4_GeneralTab_LoggerGroupBox.Location = New System.Drawing.Point(10, 3)
        Me.N4_GeneralTab_LoggerGroupBox.Name = "N4_GeneralTab_LoggerGroupBox"
        Me.N4_GeneralTab_LoggerGroupBox.Size = New System.Drawing.Size(586, 118)
        Me.N4_GeneralTab_LoggerGroupBox.TabIndex = 5
        Me.N4_GeneralTab_LoggerGroupBox.TabStop = False
        Me.N4_GeneralTab_LoggerGroupBox.Text = "Logger"
        '
        'N4_LoggerVersionPictureBox
        '
        Me.N4_LoggerVersionPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.N4_LoggerVersionPictureBox.Image = CType(resources.GetObject("N4_LoggerVersionPictureBox.Image"), System.Drawing.Image)
        Me.N4_LoggerVersionPictureBox.InitialImage = Nothing
        Me.N4_LoggerVersionPictureBox.Location = New System.Drawing.Point(161, 18)
        Me.N4_LoggerVersionPictureBox.Name = "N4_LoggerVersionPictureBox"
        Me.N4_LoggerVersionPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.N4_LoggerVersionPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.N4_LoggerVersionPictureBox.TabIndex = 37
        Me.N4_LoggerVersionPictureBox.TabStop = False
        '
        'N4_ClearDataButton
        '
        Me.N4_ClearDataButton.Location = New System.Drawing.Point(493, 44)
        Me.N4_ClearDataButton.Name = "N4_ClearDataButton"
        Me.N4_ClearDataButton.Size = New System.Drawing.Size(80, 23)
        Me.N4_ClearDataButton.TabIndex = 15
        Me.N4_ClearDataButton.Text = "Clear data"
        Me.N4_ClearDataButton.UseVisualStyleBackColor = True
        '
        'N4_StartStopButton
        '
        Me.N4_StartStopButton.Location = New System.Drawing.Point(493, 15)
        Me.N4_StartStopButton.Name = "N4_StartStopButton"
        Me.N4_StartStopButton.Size = New System.Drawing.Size(80, 23)
        Me.N4_StartStopButton.TabIndex = 4
        Me.N4_StartStopButton.Text = "Start logging"
        Me.N4_StartStopButton.UseVisualStyleBackColor = True
        '
        'N4_LoggerUserCountNUD
        '
        Me.N4_LoggerUserCountNUD.Location = New System.Drawing.Point(90, 90)
        Me.N4_LoggerUserCountNUD.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.N4_LoggerUserCountNUD.Name = "N4_LoggerUserCountNUD"
        Me.N4_LoggerUserCountNUD.Size = New System.Drawing.Size(60, 20)
        Me.N4_LoggerUserCountNUD.TabIndex = 14
        Me.N4_LoggerUserCountNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.N4_LoggerUserCountNUD.Value = New Decimal(New Integer() {22222, 0, 0, 0})
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(219, 20)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(63, 13)
        Me.Label66.TabIndex = 0
        Me.Label66.Text = "Status:"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_StatusLabel
        '
        Me.N4_StatusLabel.AutoSize = True
        Me.N4_StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_StatusLabel.Location = New System.Drawing.Point(288, 20)
        Me.N4_StatusLabel.Name = "N4_StatusLabel"
        Me.N4_StatusLabel.Size = New System.Drawing.Size(12, 13)
        Me.N4_StatusLabel.TabIndex = 1
        Me.N4_StatusLabel.Text = "x"
        '
        'N4_LoggerUnitID_NUD
        '
        Me.N4_LoggerUnitID_NUD.Location = New System.Drawing.Point(90, 42)
        Me.N4_LoggerUnitID_NUD.Maximum = New Decimal(New Integer() {65534, 0, 0, 0})
        Me.N4_LoggerUnitID_NUD.Name = "N4_LoggerUnitID_NUD"
        Me.N4_LoggerUnitID_NUD.Size = New System.Drawing.Size(60, 20)
        Me.N4_LoggerUnitID_NUD.TabIndex = 13
        Me.N4_LoggerUnitID_NUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.N4_LoggerUnitID_NUD.Value = New Decimal(New Integer() {22222, 0, 0, 0})
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(7, 92)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(77, 13)
        Me.Label75.TabIndex = 6
        Me.Label75.Text = "User Count:"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_MemSizeLabel
        '
        Me.N4_MemSizeLabel.AutoSize = True
        Me.N4_MemSizeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_MemSizeLabel.Location = New System.Drawing.Point(89, 68)
        Me.N4_MemSizeLabel.Name = "N4_MemSizeLabel"
        Me.N4_MemSizeLabel.Size = New System.Drawing.Size(60, 13)
        Me.N4_MemSizeLabel.TabIndex = 5
        Me.N4_MemSizeLabel.Text = "222 Kbytes"
        '
        'Label79
        '
        Me.Label79.Location = New System.Drawing.Point(7, 68)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(77, 13)
        Me.Label79.TabIndex = 4
        Me.Label79.Text = "Memory size:"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_LoggerVersionLabel
        '
        Me.N4_LoggerVersionLabel.AutoSize = True
        Me.N4_LoggerVersionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_LoggerVersionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.N4_LoggerVersionLabel.Location = New System.Drawing.Point(89, 20)
        Me.N4_LoggerVersionLabel.Name = "N4_LoggerVersionLabel"
        Me.N4_LoggerVersionLabel.Size = New System.Drawing.Size(67, 13)
        Me.N4_LoggerVersionLabel.TabIndex = 1
        Me.N4_LoggerVersionLabel.Text = "Newlog 0.00"
        '
        'Label84
        '
        Me.Label84.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label84.Location = New System.Drawing.Point(7, 44)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(77, 13)
        Me.Label84.TabIndex = 2
        Me.Label84.Text = "Unit ID:"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label128
        '
        Me.Label128.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label128.Location = New System.Drawing.Point(7, 20)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(77, 13)
        Me.Label128.TabIndex = 0
        Me.Label128.Text = "Version:"
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'N4_GeneralTab_ScratchpadGroupBox
        '
        Me.N4_GeneralTab_ScratchpadGroupBox.Controls.Add(Me.N4_ScratchpadCharsUsedLabel)
        Me.N4_GeneralTab_ScratchpadGroupBox.Controls.Add(Me.Label148)
        Me.N4_GeneralTab_ScratchpadGroupBox.Controls.Add(Me.N4_ScratchpadTextBox)
        Me.N4_GeneralTab_ScratchpadGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_GeneralTab_ScratchpadGroupBox.Location = New System.Drawing.Point(10, 227)
        Me.N4_GeneralTab_ScratchpadGroupBox.Name = "N4_GeneralTab_ScratchpadGroupBox"
        Me.N4_GeneralTab_ScratchpadGroupBox.Size = New System.Drawing.Size(586, 217)
        Me.N4_GeneralTab_ScratchpadGroupBox.TabIndex = 6
        Me.N4_GeneralTab_ScratchpadGroupBox.TabStop = False
        Me.N4_GeneralTab_ScratchpadGroupBox.Text = "Scratchpad"
        '
        'N4_ScratchpadCharsUsedLabel
        '
        Me.N4_ScratchpadCharsUsedLabel.AutoSize = True
        Me.N4_ScratchpadCharsUsedLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_ScratchpadCharsUsedLabel.Location = New System.Drawing.Point(18, 191)
        Me.N4_ScratchpadCharsUsedLabel.Name = "N4_ScratchpadCharsUsedLabel"
        Me.N4_ScratchpadCharsUsedLabel.Size = New System.Drawing.Size(22, 13)
        Me.N4_ScratchpadCharsUsedLabel.TabIndex = 16
        Me.N4_ScratchpadCharsUsedLabel.Text = "x/x"
        '
        'Label148
        '
        Me.Label148.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label148.Location = New System.Drawing.Point(18, 243)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(440, 23)
        Me.Label148.TabIndex = 15
        Me.Label148.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'N4_ScratchpadTextBox
        '
        Me.N4_ScratchpadTextBox.AcceptsReturn = True
        Me.N4_ScratchpadTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.N4_ScratchpadTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.N4_ScratchpadTextBox.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4_ScratchpadTextBox.Location = New System.Drawing.Point(13, 19)
        Me.N4_ScratchpadTextBox.Multiline = True
        Me.N4_ScratchpadTextBox.Name = "N4_ScratchpadTextBox"
        Me.N4_ScratchpadTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.N4_ScratchpadTextBox.Size = New System.Drawing.Size(560, 160)
        Me.N4_ScratchpadTextBox.TabIndex = 2
        Me.N4_ScratchpadTextBox.Text = "A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "B"
        Me.N4_ScratchpadTextBox.WordWrap = False
        '
        'N4_ChannelsTab
        '
        Me.N4_ChannelsTab.BackColor = System.Drawing.Color.Transparent
        Me.N4_ChannelsTab.Controls.Add(Me.N4_ReadDataButton)
        Me.N4_ChannelsTab.Controls.Add(Me.N4_Channels_TabControl)
        Me.N4_ChannelsTab.Controls.Add(Me.N4_CalibrateButton)
        Me.N4_ChannelsTab.Location = New System.Drawing.Point(4, 22)
        Me.N4_ChannelsTab.Name = "N4_ChannelsTab"
        Me.N4_ChannelsTab.Size = New System.Drawing.Size(608, 456)
        Me.N4_ChannelsTab.TabIndex = 13
        Me.N4_ChannelsTab.Text = "Channels"
        '
        'N4_ReadDataButton
        '
        Me.N4_ReadDataButton.Location = New System.Drawing.Point(520, 421)
        Me.N4_ReadDataButton.Name = "N4_ReadDataButton"
        Me.N4_ReadDataButton.Size = New System.Drawing.Size(75, 23)
        Me.N4_ReadDataButton.TabIndex = 177
        Me.N4_ReadDataButton.Text = "Read Data"
        Me.N4_ReadDataButton.UseVisualStyleBackColor = True
        '
        'N4_Channels_TabControl
        '
        Me.N4_Channels_TabControl.Controls.Add(Me.C4_Channels_SummaryTab)
        Me.N4_Channels_TabControl.Controls.Add(Me.N4_Channels_A1Tab)
        Me.N4_Channels_TabControl.Controls.Add(Me.N4_Channels_A2Tab)
        Me.N4_Channels_TabControl.Controls.Add(Me.N4_Channels_A3Tab)
        Me.N4_Channels_TabControl.Controls.Add(Me.N4_Channels_A4Tab)
        Me.N4_Channels_TabControl.Controls.Add(Me.N4_Channels_DFTab)
        Me.N4_Channels_TabControl.Controls.Add(Me.N4_Channels_C1Tab)
        Me.N4_Channels_TabControl.Controls.Add(Me.N4_Channels_C2Tab)
        Me.N4_Channels_TabControl.Controls.Add(Me.N4_Channels_C3Tab)
        Me.N4_Channels_TabControl.Controls.Add(Me.N4_Channels_C4Tab)
        Me.N4_Channels_TabControl.Location = New System.Drawing.Point(9, 12)
        Me.N4_Channels_TabControl.Name = "N4_Channels_TabControl"
        Me.N4_Channels_TabControl.SelectedIndex = 0
        Me.N4_Channels_TabControl.Size = New System.Drawing.Size(590, 318)
        Me.N4_Channels_TabControl.TabIndex = 176
        '
        'C4_Channels_SummaryTab
        '
        Me.C4_Channels_SummaryTab.BackColor = System.Drawing.Color.Transparent
        Me.C4_Channels_SummaryTab.Controls.Add(Me.N4_ChannelsTab_ListView)
        Me.C4_Channels_SummaryTab.Location = New System.Drawing.Point(4, 22)
        Me.C4_Channels_SummaryTab.Name = "C4_Channels_SummaryTab"
        Me.C4_Channels_SummaryTab.Padding = New System.Windows.Forms.Padding(3)
        Me.C4_Channels_SummaryTab.Size = New System.Drawing.Size(582, 292)
        Me.C4_Channels_SummaryTab.TabIndex = 0
        Me.C4_Channels_SummaryTab.Text = "Summary"
        '
        'N4_ChannelsTab_ListView
        '
        Me.N4_ChannelsTab_ListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.N4_ChannelsTab_ListView.FullRowSelect = True
        Me.N4_ChannelsTab_ListView.GridLines = True
        Me.N4_ChannelsTab_ListView.HideSelection = False
        Me.N4_ChannelsTab_ListView.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem6})
        Me.N4_ChannelsTab_ListView.Location = New System.Drawing.Point(6, 8)
        Me.N4_ChannelsTab_ListView.Name = "N4_ChannelsTab_ListView"
        Me.N4_ChannelsTab_ListView.Size = New System.Drawing.Size(570, 251)
        Me.N4_ChannelsTab_ListView.SmallImageList = Me.DummyImageList
        Me.N4_ChannelsTab_ListView.TabIndex = 117
        Me.N4_ChannelsTab_ListView.UseCompatibleStateImageBehavior = False
        Me.N4_ChannelsTab_ListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Measurand"
        Me.ColumnHeader1.Width = 85
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = LV_RANGE
        Me.ColumnHeader2.Width = 79
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = LV_LIVEINPUT
        Me.ColumnHeader3.Width = 79
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = LV_RATE
        Me.ColumnHeader4.Width = 48
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Type"
        Me.ColumnHeader5.Width = 123
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Stored points"
        Me.ColumnHeader6.Width = 80
        '
        'N4_Channels_A1Tab
        '
        Me.N4_Channels_A1Tab.BackColor = System.Drawing.Color.Transparent
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_OffsetUnitLabel)
        Me.N4_Channels_A1Tab.Controls.Add(Me.Label238)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_OffsetNUD)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_StoredPointsLabel)
        Me.N4_Channels_A1Tab.Controls.Add(Me.Label217)
        Me.N4_Channels_A1Tab.Controls.Add(Me.Label192)
        Me.N4_Channels_A1Tab.Controls.Add(Me.Label160)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_Low_ThresholdUnitLabel)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_High_ThresholdUnitLabel)
        Me.N4_Channels_A1Tab.Controls.Add(Me.Label159)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_RateComboBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_RangeTextBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_UnitComboBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.Label206)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_Low_AlarmTimeLabel)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_High_ThresholdNUD)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_NALow_ClearButton)
        Me.N4_Channels_A1Tab.Controls.Add(Me.Label207)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_NALow_AlarmStatusPictureBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.Label205)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_NALow_DialOnAlarmCheckBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.Label204)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_NALow_AlarmEnableCheckBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.Label203)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_CurLow_ClearButton)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_CurLow_AlarmStatusPictureBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_LiveLabel)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_CurLow_DialOnAlarmCheckBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_High_AlarmEnableCheckBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_CurLow_AlarmEnableCheckBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_High_DialOnAlarmCheckBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_Low_ClearButton)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_High_AlarmStatusPictureBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_Low_AlarmStatusPictureBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_High_ClearButton)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_Low_DialOnAlarmCheckBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_CurHigh_AlarmEnableCheckBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_Low_AlarmEnableCheckBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_CurHigh_DialOnAlarmCheckBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_NAHigh_ClearButton)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_CurHigh_AlarmStatusPictureBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_NAHigh_AlarmStatusPictureBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_CurHigh_ClearButton)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_NAHigh_DialOnAlarmCheckBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_Low_ThresholdNUD)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_NAHigh_AlarmEnableCheckBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.Label210)
        Me.N4_Channels_A1Tab.Controls.Add(Me.PictureBox15)
        Me.N4_Channels_A1Tab.Controls.Add(Me.A1_High_AlarmTimeLabel)
        Me.N4_Channels_A1Tab.Controls.Add(Me.ThresholdCurrentlyLowPictureBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.ThresholdNormal2HighPictureBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.PictureBox16)
        Me.N4_Channels_A1Tab.Controls.Add(Me.ThresholdCurrentlyHighPictureBox)
        Me.N4_Channels_A1Tab.Controls.Add(Me.ThresholdHigh2NormalPictureBox)
        Me.N4_Channels_A1Tab.Location = New System.Drawing.Point(4, 22)
        Me.N4_Channels_A1Tab.Name = "N4_Channels_A1Tab"
        Me.N4_Channels_A1Tab.Padding = New System.Windows.Forms.Padding(3)
        Me.N4_Channels_A1Tab.Size = New System.Drawing.Size(582, 292)
        Me.N4_Channels_A1Tab.TabIndex = 1
        Me.N4_Channels_A1Tab.Text = "A1"
        '
        'A1_OffsetUnitLabel
        '
        Me.A1_OffsetUnitLabel.AutoSize = True
        Me.A1_OffsetUnitLabel.Location = New System.Drawing.Point(172, 37)
        Me.A1_OffsetUnitLabel.Name = "A1_OffsetUnitLabel"
        Me.A1_OffsetUnitLabel.Size = New System.Drawing.Size(46, 13)
        Me.A1_OffsetUnitLabel.TabIndex = 233
        Me.A1_OffsetUnitLabel.Text = "mbars-G"
        '
        'Label238
        '
        Me.Label238.Location = New System.Drawing.Point(25, 37)
        Me.Label238.Name = "Label238"
        Me.Label238.Size = New System.Drawing.Size(77, 13)
        Me.Label238.TabIndex = 232
        Me.Label238.Text = "Offset:"
        Me.Label238.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'A1_OffsetNUD
        '
        Me.A1_OffsetNUD.DecimalPlaces = 2
        Me.A1_OffsetNUD.Location = New System.Drawing.Point(108, 35)
        Me.A1_OffsetNUD.Maximum = New System.Decimal(New Integer() {255, 0, 0, 0})
        Me.A1_OffsetNUD.Name = "A1_OffsetNUD"
        Me.A1_OffsetNUD.Size = New System.Drawing.Size(58, 20)
        Me.A1_OffsetNUD.TabIndex = 231
        Me.A1_OffsetNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.A1_OffsetNUD.Value = New System.Decimal(New Integer() {20000, 0, 0, 131072})
        '
        'A1_StoredPointsLabel
        '
        Me.A1_StoredPointsLabel.AutoSize = True
        Me.A1_StoredPointsLabel.Location = New System.Drawing.Point(328, 37)
        Me.A1_StoredPointsLabel.Name = "A1_StoredPointsLabel"
        Me.A1_StoredPointsLabel.Size = New System.Drawing.Size(105, 13)
        Me.A1_StoredPointsLabel.TabIndex = 230
        Me.A1_StoredPointsLabel.Text = "10/1000 (4/21 days)"
        '
        'Label217
        '
        Me.Label217.Location = New System.Drawing.Point(245, 37)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(77, 13)
        Me.Label217.TabIndex = 229
        Me.Label217.Text = "Stored points:"
        Me.Label217.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label192
        '
        Me.Label192.Location = New System.Drawing.Point(245, 11)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(77, 13)
        Me.Label192.TabIndex = 228
        Me.Label192.Text = "Rate:"
        Me.Label192.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label160
        '
        Me.Label160.Location = New System.Drawing.Point(25, 63)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(77, 13)
        Me.Label160.TabIndex = 227
        Me.Label160.Text = "Live:"
        Me.Label160.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'A1_Low_ThresholdUnitLabel
        '
        Me.A1_Low_ThresholdUnitLabel.AutoSize = True
        Me.A1_Low_ThresholdUnitLabel.Location = New System.Drawing.Point(130, 209)
        Me.A1_Low_ThresholdUnitLabel.Name = "A1_Low_ThresholdUnitLabel"
        Me.A1_Low_ThresholdUnitLabel.Size = New System.Drawing.Size(12, 13)
        Me.A1_Low_ThresholdUnitLabel.TabIndex = 225
        Me.A1_Low_ThresholdUnitLabel.Text = "x"
        '
        'A1_High_ThresholdUnitLabel
        '
        Me.A1_High_ThresholdUnitLabel.AutoSize = True
        Me.A1_High_ThresholdUnitLabel.Location = New System.Drawing.Point(129, 135)
        Me.A1_High_ThresholdUnitLabel.Name = "A1_High_ThresholdUnitLabel"
        Me.A1_High_ThresholdUnitLabel.Size = New System.Drawing.Size(47, 13)
        Me.A1_High_ThresholdUnitLabel.TabIndex = 224
        Me.A1_High_ThresholdUnitLabel.Text = "Unit:200"
        '
        'Label159
        '
        Me.Label159.Location = New System.Drawing.Point(25, 11)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(77, 13)
        Me.Label159.TabIndex = 217
        Me.Label159.Text = "Range:"
        Me.Label159.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'A1_RateComboBox
        '
        Me.A1_RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.A1_RateComboBox.FormattingEnabled = True
        Me.A1_RateComboBox.Location = New System.Drawing.Point(328, 8)
        Me.A1_RateComboBox.Name = "A1_RateComboBox"
        Me.A1_RateComboBox.Size = New System.Drawing.Size(62, 21)
        Me.A1_RateComboBox.TabIndex = 218
        '
        'A1_RangeTextBox
        '
        Me.A1_RangeTextBox.Location = New System.Drawing.Point(108, 8)
        Me.A1_RangeTextBox.Name = "A1_RangeTextBox"
        Me.A1_RangeTextBox.Size = New System.Drawing.Size(52, 20)
        Me.A1_RangeTextBox.TabIndex = 219
        '
        'A1_UnitComboBox
        '
        Me.A1_UnitComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.A1_UnitComboBox.FormattingEnabled = True
        Me.A1_UnitComboBox.Location = New System.Drawing.Point(166, 8)
        Me.A1_UnitComboBox.Name = "A1_UnitComboBox"
        Me.A1_UnitComboBox.Size = New System.Drawing.Size(62, 21)
        Me.A1_UnitComboBox.TabIndex = 220
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.Location = New System.Drawing.Point(214, 105)
    End Sub

End Class
