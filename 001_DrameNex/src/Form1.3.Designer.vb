Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.Label138 = New System.Windows.Forms.Label
        Me.Label139 = New System.Windows.Forms.Label
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.HourglassPictureBox = New System.Windows.Forms.PictureBox
        Me.MainTabControl.SuspendLayout()
        Me.LocalTab.SuspendLayout()
        Me.PasswordPanel.SuspendLayout()
        Me.C4_GeneralTab.SuspendLayout()
        Me.GPSLocationGroupBox.SuspendLayout()
        Me.GPSLocationPanel.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.CopyContextMenuStrip.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TextBoxContextMenuStrip.SuspendLayout()
        Me.C4_ChannelsTab.SuspendLayout()
        Me.HiResEventGroupBox.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.CTabLVContextMenu.SuspendLayout()
        Me.C4_AlarmsTab.SuspendLayout()
        CType(Me.AlarmIconsAdvancedPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RepeatDataSendOnAlarmGroupBox.SuspendLayout()
        CType(Me.C4_RepeatIntervalNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C4_NumberOfRepeatsNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThresholdAlarmsTimeWindowGroupBox.SuspendLayout()
        CType(Me.AlarmIconsExtraPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlarmIconsLowPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlarmIconsHighPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ATabLVContextMenu.SuspendLayout()
        Me.C4_IndexTab.SuspendLayout()
        Me.ITabSnapshotGroupBox.SuspendLayout()
        Me.IndexTabListView.SuspendLayout()
        Me.C4_RemoteCommsTab.SuspendLayout()
        Me.SubDailyPanel.SuspendLayout()
        Me.SubDaily3Panel.SuspendLayout()
        Me.SubDaily2Panel.SuspendLayout()
        Me.C4_RCTabControl.SuspendLayout()
        Me.C4_RCBearerTab.SuspendLayout()
        Me.GPRSPanel.SuspendLayout()
        Me.SecondaryAPNGroupBox.SuspendLayout()
        Me.ServerGroupBox.SuspendLayout()
        Me.WITSServerGroupBox.SuspendLayout()
        Me.PrimaryAPNGroupBox.SuspendLayout()
        Me.OfficeSMSPanel.SuspendLayout()
        Me.OfficeSMS2Panel.SuspendLayout()
        Me.DataNumbersPanel.SuspendLayout()
        Me.C4_RCSIMTab.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SMSMessagesGroupBox.SuspendLayout()
        Me.C4_RCModemTab.SuspendLayout()
        Me.AlwaysOnGroupBox.SuspendLayout()
        CType(Me.SMSPollIntervalNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C4_RCLPPTab.SuspendLayout()
        Me.LPPGroupBox.SuspendLayout()
        Me.ConfidMsgPanel2.SuspendLayout()
        CType(Me.ConfidMsgIntervalNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ConfidMsgPanel1.SuspendLayout()
        Me.PagerSMSExtraPanel.SuspendLayout()
        Me.MSISDNContextMenuStrip.SuspendLayout()
        CType(Me.LPnumberNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C4_RCAdvancedTab.SuspendLayout()
        Me.ModemSendOptionsPanel.SuspendLayout()
        Me.ErrorCategoryPanel.SuspendLayout()
        CType(Me.ErrorCategoryInfoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorCategoryNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C4_PowerTab.SuspendLayout()
        Me.C4_ClockedsOutputTab.SuspendLayout()
        Me.CO1GroupBox.SuspendLayout()
        Me.CO1WarningPanel.SuspendLayout()
        CType(Me.CO1WarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CO1TestGroupBox.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.CO1GraphPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CO2GroupBox.SuspendLayout()
        Me.CO2TestGroupBox.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.CO2WarningPanel.SuspendLayout()
        CType(Me.CO2WarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CO2GraphPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C4_PressureControlTab.SuspendLayout()
        Me.C4_PresConTabControl.SuspendLayout()
        Me.C4_PresCon_StatusTab.SuspendLayout()
        Me.C4_InletPanel.SuspendLayout()
        Me.C4_OutletPanel.SuspendLayout()
        Me.C4_Flow1Panel.SuspendLayout()
        Me.C4_Flow2Panel.SuspendLayout()
        Me.C4_LowPoint2Label.SuspendLayout()
        CType(Me.C4_LowPoint2TransmitterPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LowPoint1Label.SuspendLayout()
        CType(Me.C4_LowPoint1TransmitterPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C4_InletProfilePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C4_InletProfilePictureBox.SuspendLayout()
        CType(Me.C4_OutletProfile2PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C4_OutletProfile2PictureBox.SuspendLayout()
        CType(Me.C4_BypassValvePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C4_InletTargetPanel.SuspendLayout()
        CType(Me.C4_InletThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C4_InletTargetValueNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C4_OutletTargetPanel.SuspendLayout()
        CType(Me.C4_OutletThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C4_OutletTargetValueNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C4_PRVPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C4_PRVPictureBox.SuspendLayout()
        CType(Me.C4_OutletProfile1PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C4_OutletProfile1PictureBox.SuspendLayout()
        Me.C4_FlowTargetPanel.SuspendLayout()
        CType(Me.C4_FlowThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C4_FlowTargetValueNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OutletOffsetPanel.SuspendLayout()
        Me.C4_PresCon_ModesTab.SuspendLayout()
        Me.MiscellaneousGroupBox.SuspendLayout()
        Me.ScheduledSwitchDailyProfilePanel.SuspendLayout()
        Me.BypassValvePanel.SuspendLayout()
        CType(Me.BypassValveHeadlossNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._420FeedbackPanel.SuspendLayout()
        CType(Me.OutletProtectionThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InletGroupBox.SuspendLayout()
        Me.InletSettingsPanel.SuspendLayout()
        Me.InletProfilePanel.SuspendLayout()
        CType(Me.InletProfileWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C4_OutletGroupBox.SuspendLayout()
        Me.ControlResponseGroupBox.SuspendLayout()
        CType(Me.CRIncrementNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CRDecrementPanel.SuspendLayout()
        CType(Me.CRDecrementNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowRegulationGroupBox.SuspendLayout()
        Me.FlowRegFailsafePanel.SuspendLayout()
        CType(Me.FlowRegFailsafePressureNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FlowRegScalerNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FlowRegSamplingIntervalNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OutletProfilePanel.SuspendLayout()
        CType(Me.OutletProfileWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OutletAltProfilePanel.SuspendLayout()
        CType(Me.OutletAltProfileWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlarmDecayPanel.SuspendLayout()
        Me.AlarmDecaySettingsPanel.SuspendLayout()
        CType(Me.AlarmDecayNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AveragingNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TankLevelGroupBox.SuspendLayout()
        Me.TankLevelSettingsPanel.SuspendLayout()
        CType(Me.TankLevelTimeoutNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TankLevelFillOffsetNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClosedLoopCommsGroupBox.SuspendLayout()
        Me.ModuloNumberPanel.SuspendLayout()
        CType(Me.ModuloNumberNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LowPointsTimeoutNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LowPointsNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C4_PresCon_SettingsTab.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.VmaxNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VminNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FailsafeThresholdPanel.SuspendLayout()
        CType(Me.FailsafeThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C4_ValveParametersGroupBox.SuspendLayout()
        CType(Me.C4_ExhaustValveDeadbandNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C4_InletValveDeadbandNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C4_ExhaustValveCoefficientNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C4_InletValveCoefficientNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.RequiredReservoirNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ReservoirPanel.SuspendLayout()
        CType(Me.PumpTimeoutNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReservoirThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ValveOpTimeoutsGroupBox.SuspendLayout()
        CType(Me.C4_ExhaustTimeoutNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C4_InletTimeoutNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C4_WiFiNFCTab.SuspendLayout()
        Me.NFCGroupBox.SuspendLayout()
        Me.WiFiGroupBox.SuspendLayout()
        Me.WiFiAdvancedPanel.SuspendLayout()
        CType(Me.WiFiInactivityTimeoutNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WiFiNoConnectTimeoutNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_GeneralTab.SuspendLayout()
        Me.N4_GeneralTab_CellModGroupBox.SuspendLayout()
        CType(Me.N4_EMUserIDWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N4_EMUserIDNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_GeneralTab_ClocksGroupBox.SuspendLayout()
        CType(Me.N4_SetLoggerClockPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N4_SetCellularModuleClockPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_GeneralTab_LoggerGroupBox.SuspendLayout()
        CType(Me.N4_LoggerVersionPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N4_LoggerUserCountNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N4_LoggerUnitID_NUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_GeneralTab_ScratchpadGroupBox.SuspendLayout()
        Me.N4_ChannelsTab.SuspendLayout()
        Me.N4_Channels_TabControl.SuspendLayout()
        Me.C4_Channels_SummaryTab.SuspendLayout()
        Me.N4_Channels_A1Tab.SuspendLayout()
        CType(Me.A1_OffsetNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A1_High_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A1_NALow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A1_CurLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A1_High_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A1_Low_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A1_CurHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A1_NAHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A1_Low_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThresholdCurrentlyLowPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThresholdNormal2HighPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThresholdCurrentlyHighPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThresholdHigh2NormalPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_Channels_A2Tab.SuspendLayout()
        CType(Me.A2_OffsetNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A2_High_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A2_NALow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A2_CurLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A2_High_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A2_Low_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A2_CurHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A2_NAHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A2_Low_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_Channels_A3Tab.SuspendLayout()
        CType(Me.A3_OffsetNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A3_High_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A3_NALow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A3_CurLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A3_High_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A3_Low_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A3_CurHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A3_NAHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A3_Low_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_Channels_A4Tab.SuspendLayout()
        CType(Me.A4_OffsetNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A4_High_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A4_NALow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A4_CurLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A4_High_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A4_Low_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A4_CurHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A4_NAHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.A4_Low_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_Channels_DFTab.SuspendLayout()
        CType(Me.DF_High_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DF_NALow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DF_CurLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DF_High_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DF_Low_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DF_CurHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DF_NAHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DF_Low_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox60, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox62, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_Channels_C1Tab.SuspendLayout()
        CType(Me.C1_High_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1_NALow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1_CurLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1_High_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1_Low_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1_CurHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1_NAHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1_Low_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox38, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_Channels_C2Tab.SuspendLayout()
        CType(Me.C2_High_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C2_NALow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C2_CurLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C2_High_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C2_Low_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C2_CurHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C2_NAHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C2_Low_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox44, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_Channels_C3Tab.SuspendLayout()
        CType(Me.C3_High_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C3_NALow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C3_CurLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C3_High_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C3_Low_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C3_CurHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C3_NAHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C3_Low_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox56, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_Channels_C4Tab.SuspendLayout()
        CType(Me.C4_High_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C4_NALow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C4_CurLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C4_High_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C4_Low_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C4_CurHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C4_NAHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C4_Low_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox63, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox64, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox65, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox66, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox67, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox68, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_DigitalAlarmsTab.SuspendLayout()
        Me.N4_DigitalAlarmsTab_Panel.SuspendLayout()
        Me.LiveUpdateWarningPanel.SuspendLayout()
        CType(Me.LiveUpdateWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_DigitalAlarmsTab_Ch8Panel.SuspendLayout()
        CType(Me.Ch8_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch8_LivePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_DigitalAlarmsTab_Ch7Panel.SuspendLayout()
        CType(Me.Ch7_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch7_LivePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch6_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch5_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch4_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch3_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch2_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch1_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch6_LivePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch5_LivePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch4_LivePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch3_LivePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch2_LivePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch1_LivePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N4_ScanTimeNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_RemoteCommsTab.SuspendLayout()
        Me.N4_RemoteCommsCMGroupBox.SuspendLayout()
        CType(Me.N4_RepeatIntervalNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N4_NumberOfRepeatsNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_RCTabControl.SuspendLayout()
        Me.N4_RCBearerTab.SuspendLayout()
        Me.N4_MQTTBrokerGroupBox.SuspendLayout()
        Me.N4_APNGroupBox.SuspendLayout()
        Me.N4_RCModemTab.SuspendLayout()
        Me.IPWakeupGroupBox.SuspendLayout()
        Me.SMSWakeupGroupBox.SuspendLayout()
        Me.N4_RemoteCommsLoggerGroupBox.SuspendLayout()
        CType(Me.N4_Dialout3WarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N4_Dialout2WarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N4_Dialout1WarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_PowerTab.SuspendLayout()
        Me.N4_PowerTab_CellModGroupBox.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EM_PVBattery_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EM_PVBatteryNALow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EM_PVBatteryLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EM_ExtPwrNALow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EM_ExtPwrLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EM_ExtPwr_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_PowerTab_LoggerGroupBox.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThresholdLow2NormalPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThresholdNormal2LowPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logger_Battery_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logger_Watchdog_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logger_BatteryNALow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logger_BatteryLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logger_ExtPwrNALow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logger_ExtPwrLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logger_ExtPwr_ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_PressureControlTab.SuspendLayout()
        Me.N4_PresConTabControl.SuspendLayout()
        Me.N4_PresCon_StatusTab.SuspendLayout()
        Me.N4_InletPanel.SuspendLayout()
        Me.N4_OutletPanel.SuspendLayout()
        Me.N4_OutletTargetPanel.SuspendLayout()
        CType(Me.N4_OutletThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N4_OutletTargetValueNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N4_PRVPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N4_OutletProfilePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_OutletProfilePictureBox.SuspendLayout()
        Me.N4_PresCon_SettingsTab.SuspendLayout()
        Me.ProfilingGroupBox.SuspendLayout()
        Me.N4_NextProfilePanel.SuspendLayout()
        CType(Me.N4_ProfilePressureOffsetNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InferenceOfFlowGroupBox.SuspendLayout()
        CType(Me.N4_IoFThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_OutletGroupBox.SuspendLayout()
        CType(Me.N4_ControlTimeoutNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_ValveParametearsGroupBox.SuspendLayout()
        CType(Me.N4_SettleTimeNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N4_ExhaustValveDeadbandNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N4_ExhaustValveCoefficientNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N4_InletValveCoefficientNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N4_InletValveDeadbandNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.N4_PresCon_AlarmsTab.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NA_FTCLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NA_FTCHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InferenceOfFlow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CurrentlyFTCLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FTCLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CurrentlyFTCHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FTCHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.NpChangesPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.HourglassPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainTabControl
        '
        Me.MainTabControl.AllowDrop = True
        Me.MainTabControl.Controls.Add(Me.LocalTab)
        Me.MainTabControl.Controls.Add(Me.C4_GeneralTab)
        Me.MainTabControl.Controls.Add(Me.C4_ChannelsTab)
        Me.MainTabControl.Controls.Add(Me.C4_AlarmsTab)
        Me.MainTabControl.Controls.Add(Me.C4_IndexTab)
        Me.MainTabControl.Controls.Add(Me.C4_RemoteCommsTab)
        Me.MainTabControl.Controls.Add(Me.C4_PowerTab)
        Me.MainTabControl.Controls.Add(Me.C4_ClockedsOutputTab)
        Me.MainTabControl.Controls.Add(Me.C4_PressureControlTab)
        Me.MainTabControl.Controls.Add(Me.C4_WiFiNFCTab)
        Me.MainTabControl.Controls.Add(Me.C4_DisplayTab)
        Me.MainTabControl.Controls.Add(Me.N4_GeneralTab)
        Me.MainTabControl.Controls.Add(Me.N4_ChannelsTab)
        Me.MainTabControl.Controls.Add(Me.N4_DigitalAlarmsTab)
        Me.MainTabControl.Controls.Add(Me.N4_RemoteCommsTab)
        Me.MainTabControl.Controls.Add(Me.N4_PowerTab)
        Me.MainTabControl.Controls.Add(Me.N4_ClockedOutputsTab)
        Me.MainTabControl.Controls.Add(Me.N4_PressureControlTab)
        Me.MainTabControl.Controls.Add(Me.N4_DisplayTab)
        Me.MainTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabControl.Enabled = False
        Me.MainTabControl.Location = New System.Drawing.Point(0, 24)
        Me.MainTabControl.Name = "MainTabControl"
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(616, 482)
        Me.MainTabControl.TabIndex = 0
        '
        'LocalTab
        '
        Me.LocalTab.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.LocalTab.Controls.Add(Me.PasswordPanel)
        Me.LocalTab.Controls.Add(Me.CommunicateButton)
        Me.LocalTab.Location = New System.Drawing.Point(4, 22)
        Me.LocalTab.Name = "LocalTab"
        Me.LocalTab.Size = New System.Drawing.Size(608, 456)
        Me.LocalTab.TabIndex = 0
        Me.LocalTab.Text = "Local comms"
        '
        'PasswordPanel
        '
        Me.PasswordPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PasswordPanel.Controls.Add(Me.Label74)
        Me.PasswordPanel.Controls.Add(Me.PasswordTextBox)
        Me.PasswordPanel.Location = New System.Drawing.Point(189, 137)
        Me.PasswordPanel.Name = "PasswordPanel"
        Me.PasswordPanel.Size = New System.Drawing.Size(227, 37)
        Me.PasswordPanel.TabIndex = 7
        '
        'Label74
        '
        Me.Label74.Location = New System.Drawing.Point(3, 11)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(64, 13)
        Me.Label74.TabIndex = 5
        Me.Label74.Text = "Password:"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.PasswordTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordTextBox.Location = New System.Drawing.Point(73, 8)
        Me.PasswordTextBox.MaxLength = 64
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.Size = New System.Drawing.Size(140, 20)
        Me.PasswordTextBox.TabIndex = 6
        Me.PasswordTextBox.UseSystemPasswordChar = True
        '
        'CommunicateButton
        '
        Me.CommunicateButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommunicateButton.Location = New System.Drawing.Point(226, 180)
        Me.CommunicateButton.Name = "CommunicateButton"
        Me.CommunicateButton.Size = New System.Drawing.Size(156, 57)
        Me.CommunicateButton.TabIndex = 0
        Me.CommunicateButton.Text = "Communicate"
        Me.CommunicateButton.UseVisualStyleBackColor = True
        '
        'C4_GeneralTab
        '
        Me.C4_GeneralTab.BackColor = System.Drawing.Color.Transparent
        Me.C4_GeneralTab.Controls.Add(Me.GPSLocationGroupBox)
        Me.C4_GeneralTab.Controls.Add(Me.GroupBox1)
        Me.C4_GeneralTab.Controls.Add(Me.GroupBox4)
        Me.C4_GeneralTab.Controls.Add(Me.GroupBox2)
        Me.C4_GeneralTab.Controls.Add(Me.GroupBox3)
        Me.C4_GeneralTab.Location = New System.Drawing.Point(4, 22)
        Me.C4_GeneralTab.Name = "C4_GeneralTab"
        Me.C4_GeneralTab.Size = New System.Drawing.Size(608, 456)
        Me.C4_GeneralTab.TabIndex = 1
        Me.C4_GeneralTab.Text = "General"
        '
        'GPSLocationGroupBox
        '
        Me.GPSLocationGroupBox.Controls.Add(Me.GPSLocationPanel)
        Me.GPSLocationGroupBox.Controls.Add(Me.GPSLocationDisabled)
        Me.GPSLocationGroupBox.Location = New System.Drawing.Point(10, 379)
        Me.GPSLocationGroupBox.Name = "GPSLocationGroupBox"
        Me.GPSLocationGroupBox.Size = New System.Drawing.Size(586, 74)
        Me.GPSLocationGroupBox.TabIndex = 5
        Me.GPSLocationGroupBox.TabStop = False
        Me.GPSLocationGroupBox.Text = "GPS Location"
        '
        'GPSLocationPanel
        '
        Me.GPSLocationPanel.Controls.Add(Me.ShowMapButton)
        Me.GPSLocationPanel.Controls.Add(Me.Label145)
        Me.GPSLocationPanel.Controls.Add(Me.GeoLocAccuracyLabel)
        Me.GPSLocationPanel.Controls.Add(Me.Label140)
        Me.GPSLocationPanel.Controls.Add(Me.GeoLocAccuracyPromptLabel)
        Me.GPSLocationPanel.Controls.Add(Me.RecordGPSLocButton)
        Me.GPSLocationPanel.Controls.Add(Me.LongitudeLabel)
        Me.GPSLocationPanel.Controls.Add(Me.LatitudeLabel)
        Me.GPSLocationPanel.Location = New System.Drawing.Point(1, 15)
        Me.GPSLocationPanel.Name = "GPSLocationPanel"
        Me.GPSLocationPanel.Size = New System.Drawing.Size(576, 55)
        Me.GPSLocationPanel.TabIndex = 6
        '
        'ShowMapButton
        '
        Me.ShowMapButton.Location = New System.Drawing.Point(492, 29)
        Me.ShowMapButton.Name = "ShowMapButton"
        Me.ShowMapButton.Size = New System.Drawing.Size(75, 23)
        Me.ShowMapButton.TabIndex = 12
        Me.ShowMapButton.Text = "Show Map"
        Me.ShowMapButton.UseVisualStyleBackColor = True
        '
        'Label145
        '
        Me.Label145.Location = New System.Drawing.Point(20, 5)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(63, 13)
        Me.Label145.TabIndex = 1
        Me.Label145.Text = "Latitude:"
        Me.Label145.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GeoLocAccuracyLabel
        '
        Me.GeoLocAccuracyLabel.AutoSize = True
        Me.GeoLocAccuracyLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeoLocAccuracyLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GeoLocAccuracyLabel.Location = New System.Drawing.Point(266, 29)
        Me.GeoLocAccuracyLabel.Name = "GeoLocAccuracyLabel"
        Me.GeoLocAccuracyLabel.Size = New System.Drawing.Size(33, 13)
        Me.GeoLocAccuracyLabel.TabIndex = 11
        Me.GeoLocAccuracyLabel.Text = "±20m"
        '
        'Label140
        '
        Me.Label140.Location = New System.Drawing.Point(20, 29)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(63, 13)
        Me.Label140.TabIndex = 2
        Me.Label140.Text = "Longitude:"
        Me.Label140.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GeoLocAccuracyPromptLabel
        '
        Me.GeoLocAccuracyPromptLabel.Location = New System.Drawing.Point(183, 29)
        Me.GeoLocAccuracyPromptLabel.Name = "GeoLocAccuracyPromptLabel"
        Me.GeoLocAccuracyPromptLabel.Size = New System.Drawing.Size(77, 13)
        Me.GeoLocAccuracyPromptLabel.TabIndex = 10
        Me.GeoLocAccuracyPromptLabel.Text = "Accuracy:"
        Me.GeoLocAccuracyPromptLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'RecordGPSLocButton
        '
        Me.RecordGPSLocButton.Location = New System.Drawing.Point(492, 0)
        Me.RecordGPSLocButton.Name = "RecordGPSLocButton"
        Me.RecordGPSLocButton.Size = New System.Drawing.Size(75, 23)
        Me.RecordGPSLocButton.TabIndex = 3
        Me.RecordGPSLocButton.Text = "Record"
        Me.RecordGPSLocButton.UseVisualStyleBackColor = True
        '
        'LongitudeLabel
        '
        Me.LongitudeLabel.AutoSize = True
        Me.LongitudeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LongitudeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LongitudeLabel.Location = New System.Drawing.Point(89, 29)
        Me.LongitudeLabel.Name = "LongitudeLabel"
        Me.LongitudeLabel.Size = New System.Drawing.Size(55, 13)
        Me.LongitudeLabel.TabIndex = 9
        Me.LongitudeLabel.Text = "-1.573062"
        '
        'LatitudeLabel
        '
        Me.LatitudeLabel.AutoSize = True
        Me.LatitudeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LatitudeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LatitudeLabel.Location = New System.Drawing.Point(89, 5)
        Me.LatitudeLabel.Name = "LatitudeLabel"
        Me.LatitudeLabel.Size = New System.Drawing.Size(58, 13)
        Me.LatitudeLabel.TabIndex = 8
        Me.LatitudeLabel.Text = "53.091314"
        '
        'GPSLocationDisabled
        '
        Me.GPSLocationDisabled.AutoSize = True
        Me.GPSLocationDisabled.Location = New System.Drawing.Point(141, 34)
        Me.GPSLocationDisabled.Name = "GPSLocationDisabled"
        Me.GPSLocationDisabled.Size = New System.Drawing.Size(305, 13)
        Me.GPSLocationDisabled.TabIndex = 7
        Me.GPSLocationDisabled.Text = "Location information disabled. Tools > Options > Misc to enable"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SetClockButton)
        Me.GroupBox1.Controls.Add(Me.ClockLabel)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.PCClockLabel)
        Me.GroupBox1.Controls.Add(Me.LoggerClockLabel)
        Me.GroupBox1.Location = New System.Drawing.Point(204, 84)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 70)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Clock"
        '
        'SetClockButton
        '
        Me.SetClockButton.Location = New System.Drawing.Point(299, 39)
        Me.SetClockButton.Name = "SetClockButton"
        Me.SetClockButton.Size = New System.Drawing.Size(80, 23)
        Me.SetClockButton.TabIndex = 4
        Me.SetClockButton.Text = ADJUSTCLOCK
        Me.SetClockButton.UseVisualStyleBackColor = True
        '
        'ClockLabel
        '
        Me.ClockLabel.Location = New System.Drawing.Point(5, 20)
        Me.ClockLabel.Name = "ClockLabel"
        Me.ClockLabel.Size = New System.Drawing.Size(63, 13)
        Me.ClockLabel.TabIndex = 0
        Me.ClockLabel.Text = "Local time:"
        Me.ClockLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(5, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Logger:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PCClockLabel
        '
        Me.PCClockLabel.AutoSize = True
        Me.PCClockLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PCClockLabel.Location = New System.Drawing.Point(72, 20)
        Me.PCClockLabel.Name = "PCClockLabel"
        Me.PCClockLabel.Size = New System.Drawing.Size(140, 13)
        Me.PCClockLabel.TabIndex = 1
        Me.PCClockLabel.Text = "Wed 10 Jun 2009  10:00:02"
        '
        'LoggerClockLabel
        '
        Me.LoggerClockLabel.AutoSize = True
        Me.LoggerClockLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoggerClockLabel.Location = New System.Drawing.Point(72, 44)
        Me.LoggerClockLabel.Name = "LoggerClockLabel"
        Me.LoggerClockLabel.Size = New System.Drawing.Size(212, 13)
        Me.LoggerClockLabel.TabIndex = 3
        Me.LoggerClockLabel.Text = "Wed 10 Jun 2009  10:00:02  =20:00+20:00"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LoggingModeComboBox)
        Me.GroupBox4.Controls.Add(Me.StartStopButton)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.StatusLabel)
        Me.GroupBox4.Location = New System.Drawing.Point(204, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(392, 75)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Recording"
        '
        'LoggingModeComboBox
        '
        Me.LoggingModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LoggingModeComboBox.FormattingEnabled = True
        Me.LoggingModeComboBox.Location = New System.Drawing.Point(75, 41)
        Me.LoggingModeComboBox.Name = "LoggingModeComboBox"
        Me.LoggingModeComboBox.Size = New System.Drawing.Size(105, 21)
        Me.LoggingModeComboBox.TabIndex = 3
        '
        'StartStopButton
        '
        Me.StartStopButton.Location = New System.Drawing.Point(299, 30)
        Me.StartStopButton.Name = "StartStopButton"
        Me.StartStopButton.Size = New System.Drawing.Size(80, 23)
        Me.StartStopButton.TabIndex = 4
        Me.StartStopButton.Text = "Start logging"
        Me.StartStopButton.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(5, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Mode:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(5, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Status:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.Location = New System.Drawing.Point(72, 20)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(172, 13)
        Me.StatusLabel.TabIndex = 1
        Me.StatusLabel.Text = "Waiting to start on 12/01/09 10:00"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.C4_SerialNumberTextBox)
        Me.GroupBox2.Controls.Add(Me.TemperatureLabel)
        Me.GroupBox2.Controls.Add(Me.Label106)
        Me.GroupBox2.Controls.Add(Me.C4_MemSizeLabel)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.C4_LoggerVersionLabel)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(180, 151)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Logger"
        '
        'C4_SerialNumberTextBox
        '
        Me.C4_SerialNumberTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.C4_SerialNumberTextBox.ContextMenuStrip = Me.CopyContextMenuStrip
        Me.C4_SerialNumberTextBox.Location = New System.Drawing.Point(92, 44)
        Me.C4_SerialNumberTextBox.Name = "C4_SerialNumberTextBox"
        Me.C4_SerialNumberTextBox.ReadOnly = True
        Me.C4_SerialNumberTextBox.Size = New System.Drawing.Size(82, 13)
        Me.C4_SerialNumberTextBox.TabIndex = 11
        Me.C4_SerialNumberTextBox.Text = "20028899999"
        '
        'CopyContextMenuStrip
        '
        Me.CopyContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem})
        Me.CopyContextMenuStrip.Name = "CopyContextMenuStrip"
        Me.CopyContextMenuStrip.Size = New System.Drawing.Size(103, 26)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'TemperatureLabel
        '
        Me.TemperatureLabel.AutoSize = True
        Me.TemperatureLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemperatureLabel.Location = New System.Drawing.Point(89, 92)
        Me.TemperatureLabel.Name = "TemperatureLabel"
        Me.TemperatureLabel.Size = New System.Drawing.Size(30, 13)
        Me.TemperatureLabel.TabIndex = 7
        Me.TemperatureLabel.Text = "99°C"
        '
        'Label106
        '
        Me.Label106.Location = New System.Drawing.Point(7, 92)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(77, 13)
        Me.Label106.TabIndex = 6
        Me.Label106.Text = "Temperature:"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'C4_MemSizeLabel
        '
        Me.C4_MemSizeLabel.AutoSize = True
        Me.C4_MemSizeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_MemSizeLabel.Location = New System.Drawing.Point(89, 68)
        Me.C4_MemSizeLabel.Name = "C4_MemSizeLabel"
        Me.C4_MemSizeLabel.Size = New System.Drawing.Size(60, 13)
        Me.C4_MemSizeLabel.TabIndex = 5
        Me.C4_MemSizeLabel.Text = "222 Kbytes"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(7, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Memory size:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'C4_LoggerVersionLabel
        '
        Me.C4_LoggerVersionLabel.AutoSize = True
        Me.C4_LoggerVersionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_LoggerVersionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C4_LoggerVersionLabel.Location = New System.Drawing.Point(89, 20)
        Me.C4_LoggerVersionLabel.Name = "C4_LoggerVersionLabel"
        Me.C4_LoggerVersionLabel.Size = New System.Drawing.Size(54, 13)
        Me.C4_LoggerVersionLabel.TabIndex = 1
        Me.C4_LoggerVersionLabel.Text = "Cello 0.00"
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(7, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Serial Number:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Version:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.NpMainPromptLabel7)
        Me.GroupBox3.Controls.Add(Me.NpMainValueTextBox7)
        Me.GroupBox3.Controls.Add(Me.GTabNpChangesLabel)
        Me.GroupBox3.Controls.Add(Me.NpMainPromptLabel6)
        Me.GroupBox3.Controls.Add(Me.NpMainValueTextBox6)
        Me.GroupBox3.Controls.Add(Me.NpMainPromptLabel5)
        Me.GroupBox3.Controls.Add(Me.NpMainValueTextBox5)
        Me.GroupBox3.Controls.Add(Me.NpMainPromptLabel4)
        Me.GroupBox3.Controls.Add(Me.NpMainValueTextBox4)
        Me.GroupBox3.Controls.Add(Me.NpMainPromptLabel3)
        Me.GroupBox3.Controls.Add(Me.NpMainPromptLabel2)
        Me.GroupBox3.Controls.Add(Me.NpMainPromptLabel1)
        Me.GroupBox3.Controls.Add(Me.NpMainValueTextBox3)
        Me.GroupBox3.Controls.Add(Me.NpMainValueTextBox1)
        Me.GroupBox3.Controls.Add(Me.NpMainValueTextBox2)
        Me.GroupBox3.Controls.Add(Me.NpTitleLabel)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(10, 160)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(586, 213)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Notepad"
        '
        'NpMainPromptLabel7
        '
        Me.NpMainPromptLabel7.Location = New System.Drawing.Point(7, 182)
        Me.NpMainPromptLabel7.Name = "NpMainPromptLabel7"
        Me.NpMainPromptLabel7.Size = New System.Drawing.Size(111, 20)
        Me.NpMainPromptLabel7.TabIndex = 13
        Me.NpMainPromptLabel7.Text = "Site Ref:"
        Me.NpMainPromptLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NpMainValueTextBox7
        '
        Me.NpMainValueTextBox7.BackColor = System.Drawing.SystemColors.Window
        Me.NpMainValueTextBox7.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.NpMainValueTextBox7.Location = New System.Drawing.Point(124, 183)
        Me.NpMainValueTextBox7.Name = "NpMainValueTextBox7"
        Me.NpMainValueTextBox7.Size = New System.Drawing.Size(447, 20)
        Me.NpMainValueTextBox7.TabIndex = 14
        '
        'TextBoxContextMenuStrip
        '
        Me.TextBoxContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TBCutToolStripMenuItem, Me.TBCopyToolStripMenuItem, Me.TBPasteToolStripMenuItem, Me.TBDeleteToolStripMenuItem, Me.ToolStripSeparator16, Me.TBSelectAllToolStripMenuItem})
        Me.TextBoxContextMenuStrip.Name = "TextBoxContextMenuStrip"
        Me.TextBoxContextMenuStrip.Size = New System.Drawing.Size(165, 120)
        '
        'TBCutToolStripMenuItem
        '
        Me.TBCutToolStripMenuItem.Name = "TBCutToolStripMenuItem"
        Me.TBCutToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+X"
    End Sub
End Class
