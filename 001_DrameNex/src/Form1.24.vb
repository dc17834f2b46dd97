' Draws the C4 pressure-control status diagram and sets up the C4 remote-comms tab. The paint
' handler reads control modes, feature flags and C4_Memory bytes to give each diagram line a state
' (Active, Standby, Failsafe or None), then draws it with DrawLineAndArrow. For the remote-comms
' tab, Clear_C4_RemoteCommsTab first removes the optional pages and resets every control.
' ReadParametersFor_C4_RemoteCommsTab then queues the memory reads and follow-up commands.
' C4_RemoteCommsTab_C4_M0040 and C4_RemoteCommsTab_C4_M0200 fill the tab from C4_Memory and add
' back the pages the device supports, so they depend on that reset having run first.
Option Explicit On
Option Infer Off
Imports DrameNex.Subroutines
Imports DrameNex.GPS_Subroutines
Imports DrameNex.Logger_C3_Protocol
Imports DrameNex.Logger_C4_Protocol
Imports DrameNex.Form1a
Imports DrameNex.PW_Subroutines
Imports System.IO
Imports DrameNex.Queues
Imports DrameNex.EventHandlerTypes
Imports DrameNex.Logger_C4_ProtocolAccess

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    'Form1 is the central form for the user interface.
    'This file deals with the setting up of displays, user input via various controls, and results from queries to the GBox.

#Region "C4 Subroutines"
    Private Sub C4_PresCon_StatusTab_Paint(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.PaintEventArgs) Handles C4_PresCon_StatusTab.Paint

        ' Nothing is painted until the tab's values have been read (TabState.Available), so the
        ' diagram is never built from memory that has not been loaded.
        If PressureControlTabRead <> TabState.Available Then Exit Sub

        ' ActiveStandby is the default state for lines that only follow whether C4 is controlling;
        ' many later lines and both circuit defaults reuse it.
        Dim ActiveStandby As PCSLine = IIf(C4_Controlling, PCSLine.Active, PCSLine.Standby)

        'Check for pressure sensor no flow channel or advanced control outlet active control mode
        Dim DP3isNoFlow As Boolean = CurrentFeatures_C4.AdvancedControl AndAlso (C4_Memory(20569) = 5)
        ' NoVFC is also True when channel 4 is a low-res voltage or summary channel; it later
        ' swaps PCSLine04 for PCSLine22 and PCSLine15 for PCSLine23.
        Dim NoVFC As Boolean = DP3isNoFlow Or _
                                    (Scaling(4).ChannelType = ChType.Voltage_LoRes Or _
                                     Scaling(4).ChannelType = ChType.Summary_LoRes)

        ' Only Regulo units can raise this. Example: byte 129 = 4 gives 4 And 12 = 4 > 0, so the
        ' alarm is set. When set, it forces the inlet control line, the differential-pressure line
        ' and the cross output line to Standby.
        Dim RV_PIDAlarm As Boolean = CurrentFeatures_C4.IsRegulo AndAlso _
                                     ((C4_Memory(129) And 12) > 0 Or _
                                      (CurrentFeatures_C4.AdvancedControl AndAlso (C4_Memory(284) And &H50) > 0))
        'Draw inlet control circuits if only one inlet
        Dim ULFSOpen As Boolean = False
        ' Inlet circuits are drawn only with advanced control and an inlet mode of time-pressure
        ' or advanced total flow; other inlet modes draw nothing here.
        If CurrentFeatures_C4.AdvancedControl Then
            Select Case C4_InletMode
                Case ControlMode.TimePressureProfile, ControlMode.AdvTotalFlow

                    If C4_InletMode = ControlMode.TimePressureProfile Then DrawLineAndArrow(ActiveStandby, PCSLine01, True, e)

                    'Inlet VFC
                    DrawLineAndArrow(ActiveStandby, PCSLine02, True, e)
                    'Inlet static pressure    
                    DrawLineAndArrow(ActiveStandby, PCSLine03, True, e)

                    ' ULFSOpen needs both controlling and bit &H20 of byte 284. It stays False
                    ' when this branch is skipped and is read again for the differential-pressure
                    ' and cross output lines.
                    ULFSOpen = C4_Controlling And (C4_Memory(284) And &H20) > 0

                    'Inlet control
                    Dim ControllingStates As PCSLine = _
                            IIf(ULFSOpen And Not RV_PIDAlarm, PCSLine.Active, PCSLine.Standby)

                    DrawLineAndArrow(ControllingStates, IIf(NoVFC, PCSLine22, PCSLine04), True, e)

                    ' The inlet cross icon is drawn whenever this branch runs, whatever the line
                    ' states are.
                    e.Graphics.DrawImageUnscaled(My.Resources.Cross_Summer, C4_InletCrossLocation)

            End Select
        End If

        'Draw outlet control circuits

        'Inlet control valve if flowing 
        Dim ActiveInletCircuit As PCSLine = ActiveStandby

        'Outlet control
        'Inlet control if not flowing
        Dim ActiveOutletCircuit As PCSLine = PCSLine.None

        ' The outlet mode sets ActiveInletCircuit and ActiveOutletCircuit, which drive PCSLine11,
        ' 12, 13 and the outlet cross below. FixedPressure keeps the defaults: inlet follows
        ' ActiveStandby and outlet is None.
        Select Case C4_OutletMode

            Case ControlMode.TimePressureProfile

                'Inlet and outlet control circuits currently not controlling
                Dim OutletProportionalOpen As Boolean = C4_Memory(289) = 254

                Dim InletPCSLine As PCSLine
                ' With an alternate outlet profile, PCSLine05 and 09 are Active only when
                ' controlling and byte 289 is exactly 254. InletPCSLine is then recomputed for the
                ' opposite case, so while controlling exactly one group (05/09 or 08) shows
                ' Active, and both show Standby otherwise.
                If CurrentFeatures_C4.AdvancedControl AndAlso C4_OutletAltProfile <> ProfileType.Disabled Then

                    'Inlet control valve
                    InletPCSLine = IIf(C4_Controlling And OutletProportionalOpen, PCSLine.Active, PCSLine.Standby)

                    DrawLineAndArrow(InletPCSLine, PCSLine05, True, e)

                    'Inlet static pressure    
                    DrawLineAndArrow(InletPCSLine, PCSLine09, True, e)

                    'Inlet VFC
                    DrawLineAndArrow(ActiveStandby, PCSLine07, True, e)

                    InletPCSLine = IIf(C4_Controlling AndAlso (Not OutletProportionalOpen), PCSLine.Active, PCSLine.Standby)
                Else

                    ' Without an alternate profile, PCSLine08 just follows ActiveStandby.
                    InletPCSLine = ActiveStandby

                End If

                'Outlet Control
                DrawLineAndArrow(InletPCSLine, PCSLine08, True, e)
                'Inline Pressure Sensors
                If CurrentFeatures_C4.AdvancedControl AndAlso (C4_Memory(302) > 0 Or C4_Memory(310) > 0) Then
                    ' Inline sensor line is drawn when either byte 302 or byte 310 is nonzero.
                    DrawLineAndArrow(ActiveStandby, PCSLine20, True, e)
                End If

            Case ControlMode.FlowPressureProfile

                'Inlet and outlet control circuits currently not controlling
                Dim OutletVFCActive As Boolean = C4_Memory(289) = 254

                Dim InletPCSLine As PCSLine
                ' Same split as the time-pressure case. While controlling, PCSLine06 and 08 are
                ' Active when byte 289 is 254, and PCSLine09 is Active otherwise.
                If CurrentFeatures_C4.AdvancedControl AndAlso C4_OutletAltProfile <> ProfileType.Disabled Then

                    'Inlet control valve
                    InletPCSLine = IIf(C4_Controlling And OutletVFCActive, PCSLine.Active, PCSLine.Standby)

                    'Outlet VFC
                    DrawLineAndArrow(InletPCSLine, PCSLine06, True, e)
                    'Outlet control
                    DrawLineAndArrow(InletPCSLine, PCSLine08, True, e)

                    InletPCSLine = IIf(C4_Controlling AndAlso (Not OutletVFCActive), PCSLine.Active, PCSLine.Standby)

                Else

                    'Inlet control
                    InletPCSLine = ActiveStandby

                End If

                'Inlet static pressure    
                DrawLineAndArrow(InletPCSLine, PCSLine09, True, e)
                'Inlet control
                DrawLineAndArrow(ActiveStandby, PCSLine07, True, e)
                'Inline Pressure Sensors
                If CurrentFeatures_C4.AdvancedControl AndAlso (C4_Memory(302) > 0 Or C4_Memory(310) > 0) Then
                    DrawLineAndArrow(ActiveStandby, PCSLine20, True, e)
                End If

            Case ControlMode.ClosedLoop
                ' FlowFailed is bit 3 (mask 8) of the byte at index QCLFL.
                Dim FlowFailed As Boolean = (C4_Memory(QCLFL) And 8) > 0

                'Outlet control
                Dim ActiveOutletCircuit2 As PCSLine = IIf(C4_Controlling And Not FlowFailed, PCSLine.Active, PCSLine.Standby)
                ' While controlling, PCSLine19 is Active if flow has not failed. If flow has
                ' failed, the lines drawn next switch to Failsafe, so only one path leads at a
                ' time.
                DrawLineAndArrow(ActiveOutletCircuit2, PCSLine19, True, e)

                ActiveOutletCircuit2 = IIf(C4_Controlling And FlowFailed, PCSLine.Failsafe, PCSLine.Standby)
                'Inlet static pressure
                DrawLineAndArrow(ActiveOutletCircuit2, PCSLine09, True, e)

                If C4_OutletProfile = ProfileType.Flow Then
                    'Inlet VFC
                    DrawLineAndArrow(ActiveOutletCircuit2, PCSLine07, True, e)
                End If

                ' Nested IIf: Failsafe when controlling with failed flow, Active when controlling
                ' otherwise, Standby when not controlling.
                ActiveInletCircuit = IIf(C4_Controlling, IIf(FlowFailed, PCSLine.Failsafe, PCSLine.Active), PCSLine.Standby)

            Case ControlMode.FixedFlow, ControlMode.TimeFlowProfile

                Dim FSOpen As Boolean = (C4_Memory(284) And &H8) > 0

                ' FSOpen (bit &H8 of byte 284) decides which side leads while controlling. Open
                ' puts the inlet at Failsafe; closed makes the outlet Active. Example: controlling
                ' with FSOpen False gives inlet Standby and outlet Active.
                ActiveInletCircuit = IIf(C4_Controlling And FSOpen, PCSLine.Failsafe, PCSLine.Standby)

                'Outlet VFC for pressure profiling
                If C4_OutletAltProfile <> ProfileType.Fixed Then DrawLineAndArrow(ActiveInletCircuit, PCSLine08, True, e)

                'Outlet control if flowing
                ActiveOutletCircuit = IIf(C4_Controlling And Not FSOpen, PCSLine.Active, PCSLine.Standby)

                'Outlet target flow
                If C4_OutletMode = ControlMode.TimeFlowProfile Then DrawLineAndArrow(ActiveOutletCircuit, PCSLine10, True, e)

                'Outlet static pressure
                DrawLineAndArrow(ActiveOutletCircuit, PCSLine16, True, e)

            ' Fixed pressure draws no extra outlet lines, and both circuit defaults are left as
            ' they are.
            Case ControlMode.FixedPressure

        End Select

        ' When DP3isNoFlow and bit &H4 of byte 284 are both set, PCSLine21 replaces the relief
        ' arrow. The inlet circuit is then cleared to None, so PCSLine11 is drawn as None and the
        ' cross state comes only from the outlet circuit.
        If DP3isNoFlow AndAlso (C4_Memory(284) And &H4) > 0 Then
            'Flow active to maintain differential pressure
            DrawLineAndArrow(IIf(ULFSOpen Or RV_PIDAlarm, PCSLine.Standby, ActiveInletCircuit), PCSLine21, True, e)
            ActiveInletCircuit = PCSLine.None
        Else
            'Draw pressure relief control arrow
            Dim ICActive As PCSLine = IIf(C4_Controlling And (ActiveInletCircuit >= 2), PCSLine.Active, PCSLine.Standby)
            DrawLineAndArrow(ICActive, PCSLine14, True, e)
        End If

        DrawLineAndArrow(ActiveInletCircuit, PCSLine11, False, e)
        DrawLineAndArrow(ActiveOutletCircuit, PCSLine12, False, e)

        ' Math.Max keeps whichever of the two states has the larger underlying value.
        Dim CrossActive As PCSLine = Math.Max(ActiveInletCircuit, ActiveOutletCircuit)
        DrawLineAndArrow(CrossActive, PCSLine13, True, e)

        ' The outlet cross icon and its output line appear only when that combined value is above
        ' zero.
        If CrossActive > 0 Then
            e.Graphics.DrawImageUnscaled(My.Resources.Cross_Summer, C4_OutletCrossLocation)
            'ULFSOpen added 20150406
            DrawLineAndArrow(IIf(ULFSOpen Or RV_PIDAlarm, PCSLine.Standby, IIf(CrossActive = PCSLine.Failsafe, PCSLine.Active, CrossActive)), _
                            IIf(NoVFC, PCSLine23, PCSLine15), True, e)
        End If

        ' Pulsed lines need advanced control and a nonzero byte 303; they are Active when
        ' controlling and bit &H10 of byte 284 is set.
        If CurrentFeatures_C4.AdvancedControl AndAlso C4_Memory(303) > 0 Then
            Dim Pulsed As PCSLine = IIf(C4_Controlling And (C4_Memory(284) And &H10) > 0, PCSLine.Active, PCSLine.Standby)

            'Inlet pulsed commands 
            DrawLineAndArrow(Pulsed, PCSLine17, False, e)
            DrawLineAndArrow(Pulsed, PCSLine18, False, e)

        End If

    End Sub
    Private Sub Clear_C4_RemoteCommsTab()
        ' TabPages.Add appends, so the SIM page is added back first. The LPP, modem and advanced
        ' pages are re-added later by C4_RemoteCommsTab_C4_M0040, in that order.
        With C4_RCTabControl.TabPages
            .Remove(C4_RCSIMTab)
            .Remove(C4_RCModemTab)
            .Remove(C4_RCLPPTab)
            .Remove(C4_RCAdvancedTab)
            If CurrentFeatures_C4.GSMModem Then .Add(C4_RCSIMTab)

        End With

        ' Capability flags return to False; C4_RemoteCommsTab_C4_M0040 sets
        ' C4_ModemAlwaysOnCapable again if the device reports it.
        C4_GPRScapable = False
        C4_WITScapable = False
        C4_ModemAlwaysOnCapable = False
        LastRemoteCommsMode = RemoteCommsMode.Unknown

        C4_RegularCheckBox.Enabled = False : C4_RegularCheckBox.Checked = False
        RemoteCommsModeComboBox.Enabled = False
        With RemoteCommsModeComboBox
            ' The list is emptied here and gets its single RemoteCommsModes(0) entry at the end of
            ' this method.
            .Items.Clear()
        End With
        C4_RegularIntervalComboBox.Enabled = False : C4_RegularIntervalComboBox.SelectedIndex = -1
        C4_RegularTimeLabel.Enabled = False
        ' C4_RemoteCommsTab_C4_M0200 builds the picker value on this same date, so only the time
        ' of day ever changes.
        C4_RegularWakeupTimePicker.Enabled = False : C4_RegularWakeupTimePicker.Value = New DateTime(2000, 1, 1, 0, 0, 0)
        C4_RegularDayLabel.Visible = False : C4_RegularDayComboBox.Visible = False
        RxMsgCheckBox.Enabled = False : RxMsgCheckBox.Visible = False : RxMsgCheckBox.Checked = False : ModemSendOptionsPanel.Visible = False : ModemSendOptionsPanel.Enabled = False
        DataCheckBox.Checked = False : IndexCheckBox.Checked = False : ClockSyncCheckBox.Checked = False : ErrorLogCheckBox.Checked = False : StatusMsgCheckBox.Checked = False
        DailyRxMsgCheckBox.Checked = False : DailyRxMsgCheckBox.Visible = False
        ' The error-category panel is shown or hidden by feature, but it always starts disabled.
        ErrorCategoryPanel.Visible = CurrentFeatures_C4.ErrorLogCategories : ErrorCategoryPanel.Enabled = False
        ErrorCategoryNUD.Value = 0
        '-----------------------------------------------
        SubDailyPanel.Visible = False

        C4_SubDailyDataCheckBox.Enabled = False : C4_SubDailyDataCheckBox.Checked = False

        ' List contents depend on the feature flags, so an index does not stand for a fixed
        ' interval. Example: with both 1-min and 5-min flags, "5 mins" is index 4; with only the
        ' 5-min flag, it is index 0.
        With C4_SubDailyDataIntervalComboBox
            .Enabled = False
            .Items.Clear()
            If CurrentFeatures_C4._1MinCommsInterval Then
                .Items.Add("1 min")
                .Items.Add("2 mins")
                .Items.Add("3 mins")
                .Items.Add("4 mins")
            End If
            If CurrentFeatures_C4._5MinsCommsInterval Then
                .Items.Add("5 mins")
                ' "6 mins" and "12 mins" appear only when both the 1-min and 5-min flags are set.
                If CurrentFeatures_C4._1MinCommsInterval Then .Items.Add("6 mins")
                .Items.Add("10 mins")
                If CurrentFeatures_C4._1MinCommsInterval Then .Items.Add("12 mins")
                .Items.Add("15 mins")
                .Items.Add("20 mins")
            End If
            If CurrentFeatures_C4._30MinsCommsInterval Then .Items.Add("30 mins")
            ' The entries from "Hour" to "12 hours" are always present, whatever the flags.
            .Items.Add("Hour")
            .Items.Add("2 hours")
            .Items.Add("3 hours")
            .Items.Add("4 hours")
            .Items.Add("6 hours")
            .Items.Add("8 hours")
            .Items.Add("12 hours")
            .SelectedIndex = -1
        End With

        C4_SubDailyDataSyncComboBox.Enabled = False : C4_SubDailyDataSyncComboBox.SelectedIndex = -1

        DataModeLabel.Visible = CurrentFeatures_C4.SolitaryDataMsg : DataModeComboBox.Visible = CurrentFeatures_C4.SolitaryDataMsg : DataModeComboBox.Enabled = False : DataModeComboBox.SelectedIndex = -1

        IndexDataSendCheckBox.Visible = CurrentFeatures_C4.SubDailyIndexMsgSend : IndexDataSendCheckBox.Enabled = False : IndexDataSendCheckBox.Checked = False

        C4_SubDailyRxCheckBox.Enabled = False : C4_SubDailyRxCheckBox.Checked = False
        ' Built the same way as the sub-daily data list; any change to one interval list should be
        ' made to both.
        With C4_SubDailyRxMsgIntervalComboBox
            .Enabled = False
            .Items.Clear()
            If CurrentFeatures_C4._1MinCommsInterval Then
                .Items.Add("1 min")
                .Items.Add("2 mins")
                .Items.Add("3 mins")
                .Items.Add("4 mins")
            End If
            If CurrentFeatures_C4._5MinsCommsInterval Then
                .Items.Add("5 mins")
                If CurrentFeatures_C4._1MinCommsInterval Then .Items.Add("6 mins")
                .Items.Add("10 mins")
                If CurrentFeatures_C4._1MinCommsInterval Then .Items.Add("12 mins")
                .Items.Add("15 mins")
                .Items.Add("20 mins")
            End If
            If CurrentFeatures_C4._30MinsCommsInterval Then .Items.Add("30 mins")
            .Items.Add("Hour")
            .Items.Add("2 hours")
            .Items.Add("3 hours")
            .Items.Add("4 hours")
            .Items.Add("6 hours")
            .Items.Add("8 hours")
            .Items.Add("12 hours")
            .SelectedIndex = -1
        End With

        SubDailyRxMsgSyncComboBox.Enabled = False : SubDailyRxMsgSyncComboBox.SelectedIndex = -1


        DataNumbersPanel.Visible = False : DataNumbersPanel.Enabled = False
        DataCallNumber1TextBox.Text = "" : DataCallNumber2TextBox.Text = "" : DataCallNumber3TextBox.Text = ""


        ' Without single-sequence dialout, the list has one entry, selected and enabled at once.
        ' With it, there are two entries, no selection, and C4_RemoteCommsTab_C4_M0200 later sets
        ' the index and enables the box.
        RetryLabel.Enabled = Not CurrentFeatures_C4.SingleSequenceDialout
        With RetryModeComboBox
            .Enabled = False
            .Items.Clear()
            .Items.Add("Repeat every 2 hours")
            If CurrentFeatures_C4.SingleSequenceDialout Then
                .Items.Add("Single sequence")
                .SelectedIndex = -1
            Else
                .SelectedIndex = 0
                .Enabled = True
            End If
        End With
        '----------------------------------------------------

        OfficeSMSPanel.Visible = False : OfficeSMSTextBox.Enabled = False : OfficeSMSTextBox.Text = ""
        ' The secondary SMS panel is visible only when the device has that feature.
        OfficeSMS2Panel.Visible = CurrentFeatures_C4.SecondarySMS : OfficeSMS2TextBox.Enabled = False : OfficeSMS2TextBox.Text = ""
        GPRSPanel.Visible = False
        PrimaryAPNGroupBox.Enabled = False
        APNserverTextBox.Text = "" : APNuserTextBox.Text = "" : APNpasswordTextBox.Text = ""
        SecondaryAPNGroupBox.Enabled = False
        APN2serverTextBox.Text = "" : APN2userTextBox.Text = "" : APN2passwordTextBox.Text = ""
        FillParamsButton.Enabled = False
        APNmodeLabel.Visible = CurrentFeatures_C4.APNandIPmodes : APNmodeComboBox.Visible = CurrentFeatures_C4.APNandIPmodes : APNmodeComboBox.Enabled = False
        ServerGroupBox.Enabled = False
        ServerURLTextBox.Text = "" : ServerPortTextBox.Text = ""
        WITSServerGroupBox.Enabled = False
        WITSServerURL1TextBox.Text = "" : WITSServerURL2TextBox.Text = "" : WITSServerURL3TextBox.Text = "" : WITSServerURL4TextBox.Text = ""
        WITSPort1TextBox.Text = "" : WITSPort2TextBox.Text = "" : WITSPort3TextBox.Text = "" : WITSPort4TextBox.Text = ""

        IPmodeLabel.Visible = CurrentFeatures_C4.APNandIPmodes : IPmodeComboBox.Visible = CurrentFeatures_C4.APNandIPmodes : IPmodeComboBox.Enabled = False

        LPPCheckBox.Enabled = False : LPPControlChannelsComboBox.Enabled = False
        LPPGroupBox.Enabled = False

        PagerSMS1TextBox.Enabled = False : PagerSMS1TextBox.Text = ""
        PagerSMSExtraPanel.Visible = CurrentFeatures_C4._5PagerSMSNums : PagerSMSExtraPanel.Enabled = False
        PagerSMS2TextBox.Text = "" : PagerSMS3TextBox.Text = "" : PagerSMS4TextBox.Text = "" : PagerSMS5TextBox.Text = ""

        SendDevProfCheckBox.Checked = False : DevProfileDateTimePicker.Value = New DateTime(2000, 1, 1, 0, 0, 0)

        ' Panel 1 needs InactivityConfidMsg off and panel 2 needs it on, so the two confidence
        ' panels are never both visible.
        ConfidMsgPanel1.Visible = CurrentFeatures_C4._5PagerSMSNums And (Not CurrentFeatures_C4.InactivityConfidMsg)

        With ConfidMsgIntervalComboBox
            .Enabled = False
            .Items.Clear()
            ' "Deviation Profile" is always index 0; the interval entries after it shift with the
            ' feature flags.
            .Items.Add("Deviation Profile")
            If CurrentFeatures_C4._5MinsCommsInterval Then
                .Items.Add("5 mins")
                .Items.Add("10 mins")
                .Items.Add("15 mins")
                .Items.Add("20 mins")
            End If

            If CurrentFeatures_C4._30MinsCommsInterval Then .Items.Add("30 mins")
            .Items.Add("Hour")
            .Items.Add("2 hours")
            .Items.Add("3 hours")
            .Items.Add("4 hours")
            .Items.Add("6 hours")
            .Items.Add("8 hours")
            .Items.Add("12 hours")
            .SelectedIndex = -1
        End With
        ConfidMsgSyncLabel.Visible = False : ConfidMsgSyncComboBox.Visible = False

        ConfidMsgPanel2.Visible = CurrentFeatures_C4.InactivityConfidMsg
        SendConfigMsgCheckBox.Enabled = False : SendConfigMsgCheckBox.Checked = False
        ' Default values are shown until the device's settings are read.
        ConfidMsgIntervalNUD.Enabled = False : ConfidMsgIntervalNUD.Value = 1

        OwnNumberTextBox.Enabled = False : OwnNumberTextBox.Text = ""
        ICCIDPromptLabel.Visible = CurrentFeatures_C4.SIM_ICCID : ICCIDTextBox.Text = ""
        IssuerPromptLabel.Visible = CurrentFeatures_C4.SIM_ICCID
        IssuerLabel.Text = ""
        IMSITextBox.Text = ""
        NetworkLabel.Text = "" : MsgReserveLabel.Text = "" : MsgsSentLabel.Text = "" : MsgUpdateLabel.Text = "" : MCRBypassLabel.Text = ""

        ModemAlwaysOnCheckBox.Enabled = False

        SMSPollCheckBox.Enabled = False : SMSPollCheckBox.Checked = False
        SMSPollIntervalNUD.Enabled = False : SMSPollIntervalNUD.Value = 30

        GPRSCSDCheckBox.Enabled = False : GPRSCSDCheckBox.Checked = False
        GPRSCSD1TextBox.Enabled = False : GPRSCSD1TextBox.Text = ""
        GPRSCSD2TextBox.Enabled = False : GPRSCSD2TextBox.Text = ""

        ResetModemDailyCheckBox.Enabled = False : ResetModemDailyCheckBox.Checked = False
        RegularModemResetTimePicker.Enabled = False : RegularModemResetTimePicker.Value = New DateTime(2000, 1, 1, 0, 0, 0)

        CGCLASSModeComboBox.Enabled = False : CGCLASSModeComboBox.SelectedIndex = -1

        With RemoteCommsModeComboBox
            .Items.Add(RemoteCommsModes(0))
            ' Without a GSM modem, no modem data is read, so the only mode entry is selected and
            ' enabled now; with a modem, the box stays disabled and unselected.
            If Not CurrentFeatures_C4.GSMModem Then .SelectedItem = RemoteCommsModes(0) : .Enabled = True
        End With

    End Sub

    Private Sub ReadParametersFor_C4_RemoteCommsTab()

        If CurrentFeatures_C4.GSMModem Then
            ' GSM units read 112 bytes from address 768, while other units read only 48 bytes from
            ' the same address; both use C4_M0300.
            C4_CQAddRead(768, 112, CommsEvent.C4_M0300, 1)

            CommsQueue_AddCommand(Nothing, CommsEvent.C4_ReadAPNsAndWITS, 1)

            ' The 64 pager bytes at address 880 are read only when five pager SMS numbers are
            ' supported.
            If CurrentFeatures_C4._5PagerSMSNums Then C4_CQAddRead(880, 64, CommsEvent.C4_M0370, 1)

            If CurrentFeatures_C4.SecondarySMS Or CurrentFeatures_C4.SIM_ICCID Then
                ' A single 43-byte read at 1120 with no event serves both features; the M0460 and
                ' M0477 commands are queued after it.
                C4_CQAddRead(1120, 43, CommsEvent.None, 1)
                If CurrentFeatures_C4.SecondarySMS Then CommsQueue_AddCommand(Nothing, CommsEvent.C4_M0460, 1)
                If CurrentFeatures_C4.SIM_ICCID Then CommsQueue_AddCommand(Nothing, CommsEvent.C4_M0477, 1)
            End If

        Else
            C4_CQAddRead(768, 48, CommsEvent.C4_M0300, 1)
        End If

        ' C4_RemoteCommsTabAll is queued after every read above.
        CommsQueue_AddCommand(Nothing, CommsEvent.C4_RemoteCommsTabAll, 1)
    End Sub

    Private Sub C4_RemoteCommsTab_C4_M0040()
        ' The list and the combo are rebuilt together, so combo item i always corresponds to
        ' LPPCapableChannels(i).
        LPPCapableChannels.Clear()
        With LPPControlChannelsComboBox
            .Items.Clear()

            ' Cello units qualify only below version 350 or at version 380 and above.
            If CurrentFeatures_C4.IsCello And (CurrentFeatures_C4.Version < 350 Or CurrentFeatures_C4.Version >= 380) Then
                ' Checks channels 0 to 7 when LPPControlAllChannels is set, otherwise channel 0
                ' only. Example: if channels 0 and 3 are low-res voltage, the list becomes {0, 3}
                ' and two blank items are added.
                For Index As Integer = 0 To IIf(CurrentFeatures_C4.LPPControlAllChannels, 7, 0)
                    Select Case Scaling(Index).ChannelType
                        Case ChType.Voltage_LoRes, ChType.Summary_LoRes
                            LPPCapableChannels.Add(CShort(Index))
                            .Items.Add("")
                    End Select
                Next

                ' The LPP page is added only when at least one channel qualifies.
                If LPPCapableChannels.Count > 0 Then
                    C4_RCTabControl.TabPages.Add(C4_RCLPPTab)
                End If

            End If
        End With


        ' The modem page needs the feature flag and bit &H8 of byte 109; it then queues a 32-byte
        ' read at 2128.
        If CurrentFeatures_C4.ModemAlwaysOn And (C4_Memory(109) And &H8) > 0 Then
            C4_ModemAlwaysOnCapable = True
            C4_RCTabControl.TabPages.Add(C4_RCModemTab)
            C4_CQAddRead(2128, 32, CommsEvent.C4_M0850, 1)
            If CurrentFeatures_C4.IsRegulo Then ViewAlarmsRxToolStripMenuItem.Enabled = True
        End If

        ' The advanced page is always added last, after any LPP or modem page.
        C4_RCTabControl.TabPages.Add(C4_RCAdvancedTab)

    End Sub

    Private Sub C4_RemoteCommsTab_C4_M0200()
        C4_RegularCheckBox.Checked = (C4_Memory(512) And &H2) > 0 : C4_RegularCheckBox.Enabled = True : C4_RegularIntervalComboBox.Enabled = True
        ' Index 1 if bit &H80 of byte 523 is set, else 0 if its low five bits are zero, else 2.
        ' Example: 0x05 gives 2, and 0x80 gives 1.
        C4_RegularIntervalComboBox.SelectedIndex = IIf((C4_Memory(523) And &H80) > 0, 1, IIf((C4_Memory(523) And &H1F) = 0, 0, 2))
        C4_RegularTimeLabel.Enabled = True
        ' The hour comes from byte 524 and the minute from byte 525. The DateTime constructor
        ' throws ArgumentOutOfRangeException if the hour is above 23 or the minute above 59.
        C4_RegularWakeupTimePicker.Value = New DateTime(2000, 1, 1, C4_Memory(524), C4_Memory(525), 0)
        ' Runs once the picker holds the device's wakeup time.
        C4_UpdateDailyRxMsgAndSyncTime()
        C4_RegularWakeupTimePicker.Enabled = True
        If CurrentFeatures_C4.SubDailyIndexMsgSend Then
            IndexDataSendCheckBox.Checked = (C4_Memory(521) And &H10) > 0
            UpdateIndexDataSendCB()
        End If
        If CurrentFeatures_C4.SingleSequenceDialout Then
            ' Bit &H40 of byte 526 selects index 1 ("Single sequence"); clear selects index 0.
            RetryLabel.Enabled = True : RetryModeComboBox.SelectedIndex = IIf((C4_Memory(526) And &H40) > 0, 1, 0) : RetryModeComboBox.Enabled = True
        End If

    End Sub
#End Region


End Class
