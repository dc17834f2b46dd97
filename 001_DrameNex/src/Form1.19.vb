' Refreshes the pressure-control tab from C4_Memory, the form's copy of logger memory, and turns
' the tab's edits back into that memory plus queued C4_CQAddWrite writes.
' C4_PressureControlTab_C4_MPCIND sets the warning indicators and the outlet offset panel from
' status bytes. C4_PTabUpdate fills the name, value and target labels for the outlet, inlet, flow
' and pump-pressure channels, and stores CPLiveFlowMidBand, which CPLiveUpdate later passes to
' EditCP_ParentObj. The mode, profile, start/stop and averaging handlers always change C4_Memory
' or the mode fields first and queue the matching write afterwards, and C4_ControlStatusUpdated
' locks the mode and profile combos while C4_Controlling is set.
Imports System.IO.Ports
Imports System.Threading
Imports System.Math
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

#Region " Update Panels with new values "


    ''' <summary>
    ''' Each warning label is driven by a flag bit or a counter compare in C4_Memory. The outlet
    ''' offset panel is shown only on advanced Regulo units and only while byte 314 is non-zero, and
    ''' byte 314 is displayed as minutes.
    ''' </summary>
    Private Sub C4_PressureControlTab_C4_MPCIND()

        UpdateReservoir()

        ' The pump timeout warning appears as soon as PMPONT reaches PMPTMX, so equal values
        ' already count as timed out.
        SetIndicatorLabel(C4_PumpTimeoutWarningLabel, C4_Memory(PMPONT) >= C4_Memory(PMPTMX))

        ' Bit &H8 of QCLFL is the same bit that C4_StartStopControlButton_Click asks about before
        ' restarting Closed Loop; here it only counts in ClosedLoop mode.
        SetIndicatorLabel(C4_LowPointTimeoutWarningLabel, C4_OutletMode = ControlMode.ClosedLoop AndAlso ((C4_Memory(QCLFL) And &H8) > 0))

        ' The offset stays 0 when neither byte 302 nor byte 310 is positive, so the panel can show
        ' a zero value while byte 314 is non-zero.
        Dim ProfilingTimeOffset As Double

        If CurrentFeatures_C4.IsRegulo Then
            ' Bits &H4 and &H8 of byte 129 drive the inlet and exhaust valve timeout warnings.
            SetIndicatorLabel(C4_InletValveTimeoutWarningLabel, (C4_Memory(129) And &H4) > 0)
            SetIndicatorLabel(C4_ExhaustValveTimeoutWarningLabel, (C4_Memory(129) And &H8) > 0)

            If CurrentFeatures_C4.AdvancedControl Then
                ' The flow timeout bit (&H8 of byte 284) is shown only in the three flow-using
                ' modes, while the outlet protection bit (&H40) is shown in any mode.
                SetIndicatorLabel(C4_FlowTimeoutWarningLabel, (C4_OutletMode = ControlMode.FlowPressureProfile Or C4_OutletMode = ControlMode.FixedFlow Or C4_OutletMode = ControlMode.TimeFlowProfile) AndAlso (C4_Memory(284) And &H8) > 0)
                SetIndicatorLabel(C4_OutletProtectionWarningLabel, (C4_Memory(284) And &H40) > 0)

                If C4_Memory(314) = 0 Then
                    OutletOffsetValueLabel.Text = ""
                    C4_OutletOffsetTimeLabel.Text = ""
                    OutletOffsetPanel.BackColor = Color.Transparent
                Else
                    ' Byte 302 takes priority over byte 310, but the offset is then read from byte
                    ' 315 rather than from byte 302 itself.
                    If C4_Memory(302) > 0 Then
                        ProfilingTimeOffset = C4_Memory(315)
                    ElseIf C4_Memory(310) > 0 Then
                        ProfilingTimeOffset = C4_Memory(310)
                    End If

                    With Scaling(0)
                        ' Converts raw to engineering units by OutputRange/InputRange. For
                        ' example, a raw 50 with OutputRange 100 and InputRange 1000 shows as 5,
                        ' formatted with Scaling(0).Format and its Unit.
                        OutletOffsetValueLabel.Text = (ProfilingTimeOffset * .OutputRange / .InputRange).ToString(.Format) & " " & .Unit
                    End With
                    C4_OutletOffsetTimeLabel.Text = C4_Memory(314) & " mins"
                    OutletOffsetPanel.BackColor = Color.Orange
                End If
            End If
        End If

        ' Invalidate schedules a repaint of the status tab so its drawing follows the indicators
        ' just set.
        C4_PresCon_StatusTab.Invalidate()

    End Sub


    ''' <summary>
    ''' Control characters below a space, such as backspace, are let through, and so are digits. Any
    ''' other key is marked handled, so it never reaches the box; a minus sign, for example, cannot
    ''' be typed.
    ''' </summary>
    Private Sub Integer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles LowPointsNUD.KeyPress, ModuloNumberNUD.KeyPress, LowPointsTimeoutNUD.KeyPress, CRDecrementNUD.KeyPress, CRIncrementNUD.KeyPress, C4_ExhaustTimeoutNUD.KeyPress, C4_InletTimeoutNUD.KeyPress, C4_ExhaustValveDeadbandNUD.KeyPress, C4_InletValveDeadbandNUD.KeyPress, C4_ExhaustValveCoefficientNUD.KeyPress, C4_InletValveCoefficientNUD.KeyPress, LPnumberNUD.KeyPress
        e.Handled = Not ((e.KeyChar < " ") Or (e.KeyChar >= "0" And e.KeyChar <= "9"))
    End Sub


    Private Sub Decimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles VminNUD.KeyPress, VmaxNUD.KeyPress, _
                                                                                                                  RequiredReservoirNUD.KeyPress, PumpTimeoutNUD.KeyPress, ReservoirThresholdNUD.KeyPress, FailsafeThresholdNUD.KeyPress
        ' This is the same filter with "." also allowed. It does not limit how many dots are typed
        ' and does not follow the culture's decimal separator.
        e.Handled = Not ((e.KeyChar < " ") Or (e.KeyChar >= "0" And e.KeyChar <= "9") Or (e.KeyChar = "."))
    End Sub


    ''' <summary>
    ''' Clicking a low-point label or picture opens the alarm view only on Regulo units; on other
    ''' units the click does nothing.
    ''' </summary>
    Private Sub ViewAlarmsRx_Click2(ByVal sender As Object, ByVal e As System.EventArgs) Handles C4_LowPoint2Label.Click, LowPoint1Label.Click, C4_LowPoint2TransmitterPictureBox.Click, C4_LowPoint1TransmitterPictureBox.Click
        If CurrentFeatures_C4.IsRegulo Then
            ViewAlarmsRx()
        End If
    End Sub

    ''' <summary>
    ''' A thischannel of -1 updates every channel block, and any other value updates only that
    ''' channel. The columntype picks which label group is refreshed. With allowcreate False, only
    ''' labels that already hold text are rewritten, so blank labels stay blank. Each block runs
    ''' only when the channel's Scaling type matches.
    ''' </summary>
    Friend Sub C4_PTabUpdate(ByVal columntype As LVColumnType, ByVal thischannel As Short, ByVal allowcreate As Boolean)

        Dim InletValue As Short
        Dim OutletValue As Short

        If (thischannel = -1) Or (thischannel = 0) Then
            With Scaling(0)
                If (.ChannelType = ChType.Voltage_LoRes) Or (.ChannelType = ChType.Summary_LoRes) Then
                    Select Case columntype
                        Case LVColumnType.Measurand
                            If allowcreate Or (C4_OutletNameLabel.Text <> "") Then
                                C4_OutletNameLabel.Text = C4_GetMeasurand(0)
                            End If
                        Case LVColumnType.Inputs
                            If allowcreate Or (C4_OutletLogLabel.Text <> "") Then
                                Dim OutletHasValue As Boolean = False
                                ' AutomaticLiveInput is -1 when the label shows a live reading
                                ' from byte 182 and 0 otherwise. CTabNewLiveInputValue passes the
                                ' same raw value on for channel 0.
                                If C4_Controlling Or Logging Or CurrentFeatures_C4.AdvancedControl Or CurrentFeatures_C4.IsModulo Then
                                    OutletValue = C4_Memory(182)
                                    OutletHasValue = True
                                    C4_OutletLogLabel.Text = PC_LIVE
                                    AutomaticLiveInput(0) = -1
                                    CTabNewLiveInputValue(0, OutletValue, "")
                                Else
                                    C4_OutletLogLabel.Text = ""
                                    AutomaticLiveInput(0) = 0
                                End If
                                ' IIf evaluates both of its arguments, so ScaledValueToString runs
                                ' even when no value is shown; its text is then thrown away.
                                C4_OutletValueLabel.Text = IIf(OutletHasValue, ScaledValueToString(Scaling(0), OutletValue, 1, True, True), "")
                            End If
                        Case LVColumnType.TargetValue
                            ' The outlet target is scaled with the control feedback channel's
                            ' Scaling, not with Scaling(0), because the target in byte 263 belongs
                            ' to that channel.
                            C4_OutletTargetValueLabel.Text = ScaledValueToString(Scaling(GetControlFeedbackChannel), C4_Memory(263), 1, True, True)
                    End Select
                End If
            End With
        End If

        If (thischannel = -1) Or (thischannel = 1) Then
            With Scaling(1)
                ' The inlet accepts a Summary_LoRes channel only on advanced-control units,
                ' whereas the outlet accepts it always.
                If (.ChannelType = ChType.Voltage_LoRes) Or (CurrentFeatures_C4.AdvancedControl And (.ChannelType = ChType.Summary_LoRes)) Then
                    Select Case columntype
                        Case LVColumnType.Measurand
                            If allowcreate Or (C4_InletNameLabel.Text <> "") Then
                                C4_InletNameLabel.Text = C4_GetMeasurand(1)
                            End If
                        Case LVColumnType.Inputs
                            If allowcreate Or (C4_InletLogLabel.Text <> "") Then
                                Dim InletHasValue As Boolean = False
                                ' Only Regulo units show a live inlet reading, from byte 183.
                                ' Modulo units that are logging show the last logged value from
                                ' byte 165, which is left blank when byte 164 is 255.
                                If CurrentFeatures_C4.IsRegulo And (C4_Controlling Or Logging Or CurrentFeatures_C4.AdvancedControl) Then
                                    InletValue = C4_Memory(183)
                                    InletHasValue = True
                                    C4_InletLogLabel.Text = PC_LIVE
                                    AutomaticLiveInput(1) = -1
                                    CTabNewLiveInputValue(1, InletValue, "")
                                Else
                                    If CurrentFeatures_C4.IsModulo And Logging Then
                                        If C4_Memory(164) < 255 Then
                                            InletValue = C4_Memory(165)
                                            InletHasValue = True
                                        End If
                                        C4_InletLogLabel.Text = PC_LASTLOGGED
                                    Else
                                        C4_InletLogLabel.Text = ""
                                    End If
                                    AutomaticLiveInput(1) = 0
                                End If
                                C4_InletValueLabel.Text = IIf(InletHasValue, ScaledValueToString(Scaling(1), InletValue, 1, True, True), "")
                            End If
                        Case LVColumnType.TargetValue
                            C4_InletTargetValueLabel.Text = ScaledValueToString(Scaling(1), C4_Memory(305), 1, True, True)
                    End Select
                End If
            End With
        End If

        If (thischannel = -1) Or (thischannel = 2) Then
            With Scaling(2)
                If (.ChannelType = ChType.Count) Then
                    Select Case columntype
                        Case LVColumnType.Measurand
                            If allowcreate Or (C4_Flow1NameLabel.Text <> "") Then
                                C4_Flow1NameLabel.Text = C4_GetMeasurand(2)
                            End If
                            If allowcreate Or (C4_Flow2NameLabel.Text <> "") Then
                                C4_Flow2NameLabel.Text = C4_GetMeasurand(2)
                            End If
                        Case LVColumnType.Inputs
                            ' Clearing the labels and setting CPLiveFlowMidBand to -1 first means
                            ' a stale band never survives when no new band is computed.
                            If allowcreate Or (C4_Flow1LogLabel.Text <> "") Then
                                C4_Flow1LogLabel.Text = ""
                                C4_Flow1ValueLabel.Text = ""
                                C4_Flow2ValueLabel.Text = ""
                                CPLiveFlowMidBand = -1
                                If C4_Controlling Then
                                    ' The flow band is shown in FlowPressureProfile, or in
                                    ' TimePressureProfile on advanced units when byte 289 is 254.
                                    If C4_OutletMode = ControlMode.FlowPressureProfile Or (CurrentFeatures_C4.AdvancedControl AndAlso C4_OutletMode = ControlMode.TimePressureProfile And C4_Memory(289) = 254) Then
                                        ' During inlet sustain, FINDEX is set to allowed amount of inlet overflow
                                        Dim ProfileIndex As Short = C4_Memory(FINDEX)

                                        ' A ProfileIndex of 0 leaves the value blank and the
                                        ' midband at -1, but the label is still marked live.
                                        If ProfileIndex > 0 Then
                                            Dim LowFlow1 As Single
                                            Dim LowFlow2 As String
                                            Dim HiFlow1 As Single
                                            Dim HiFlow2 As String

                                            If ProfileIndex = 255 Then
                                                ' For byte scaling range excludes zero value
                                                LowFlow1 = 0
                                                LowFlow2 = "0"
                                            Else
                                                ' The band edges come from ProfileIndex: low uses
                                                ' (index+1) and high uses index. For example,
                                                ' OutputRange 1, TimeUnitFactor 3600, byte 270 = 10,
                                                ' byte 271 = 100 and index 4 give low 36000/50 = 720
                                                ' and high 36000/40 = 900, so the midband is 810. A
                                                ' zero in byte 271 makes the Single division
                                                ' infinite rather than raising an exception.
                                                LowFlow1 = .OutputRange * .TimeUnitFactor * C4_Memory(270) / (0.1F * (ProfileIndex + 1) * C4_Memory(271))
                                                SetRateFormat(LowFlow1, 3, Scaling(2))
                                                LowFlow2 = LowFlow1.ToString(.RateFormat)
                                            End If
                                            HiFlow1 = .OutputRange * .TimeUnitFactor * C4_Memory(270) / (0.1F * ProfileIndex * C4_Memory(271))
                                            SetRateFormat(HiFlow1, 3, Scaling(2))
                                            HiFlow2 = HiFlow1.ToString(.RateFormat)
                                            C4_Flow1ValueLabel.Text = LowFlow2 & " – " & HiFlow2 & " " & .RateUnit
                                            CPLiveFlowMidBand = (LowFlow1 + HiFlow1) / 2
                                        End If
                                        C4_Flow1LogLabel.Text = PC_LIVE
                                        ' The jump skips the logging branch, so a live band always
                                        ' takes precedence over the last logged flow.
                                        GoTo FlowComplete
                                    End If
                                End If
                                If Logging Then
                                    If C4_Memory(166) < 255 Then
                                        ' The logged flow is rebuilt as high*128 + low; for
                                        ' example, bytes 3 and 5 give 389. A high byte of 255
                                        ' leaves the label blank.
                                        Dim FlowValue As Short = C4_Memory(166) * 128 + C4_Memory(167)
                                        C4_Flow1ValueLabel.Text = ScaledValueToString(Scaling(2), FlowValue, ChannelRateInSeconds(2), True, True)
                                    End If
                                    C4_Flow1LogLabel.Text = PC_LASTLOGGED
                                End If
                            End If
' Both the live path and the logged path arrive here. Flow2 shows the regulated flow only while
' controlling in FixedFlow or TimeFlowProfile, with the raw byte 298 in brackets.
FlowComplete:
                            If (allowcreate Or (C4_Flow2ValueLabel.Text <> "")) AndAlso (C4_Controlling And (C4_OutletMode = ControlMode.FixedFlow Or C4_OutletMode = ControlMode.TimeFlowProfile)) Then
                                C4_Flow2ValueLabel.Text = ScaledRegulatedFlowValue(C4_Memory(298), True) & " [" & C4_Memory(298) & "]"
                            End If
                        Case LVColumnType.TargetValue
                            C4_FlowTargetValueLabel.Text = ScaledRegulatedFlowValue(C4_Memory(296), True)
                    End Select
                End If
            End With
        End If

        ' The pump pressure row appears only when byte 20569 is 5. The loop looks for the first
        ' channel whose type byte (184+n) is also 5, and ChNum ends at 8 when none matches, which
        ' the check below rejects.
        If CurrentFeatures_C4.AdvancedControl AndAlso C4_Memory(20569) = 5 Then
            ' Regulo with pressure sensor connected
            Dim ChNum As Short
            For ChNum = 0 To 7
                If C4_Memory(ChNum + 184) = 5 Then Exit For
            Next

            If ChNum < 8 AndAlso ((thischannel = -1) OrElse (thischannel = ChNum)) Then
                With Scaling(ChNum)
                    If (.ChannelType = ChType.Voltage_LoRes) Or (.ChannelType = ChType.Summary_LoRes) Then
                        Select Case columntype
                            Case LVColumnType.Inputs
                                If allowcreate Or (C4_PumpValueLabel.Text <> "") Then
                                    ' Byte 180 holds the pump pressure. It is reported as a live
                                    ' input on the matched channel and scaled with that channel's
                                    ' Scaling.
                                    Dim PumpPressure As Short = C4_Memory(180)
                                    AutomaticLiveInput(ChNum) = -1
                                    CTabNewLiveInputValue(ChNum, PumpPressure, "")
                                    C4_PumpValueLabel.Text = ScaledValueToString(Scaling(ChNum), PumpPressure, 1, True, True)
                                End If
                            Case Else
                        End Select
                    End If
                End With
            End If
        End If

    End Sub


    Private Sub CPLiveUpdate()

        If EditCP_ParentObj IsNot Nothing Then
            If C4_Controlling Then
                ' The week starts on Monday, because day 0 maps to 6. For example, day 3 at 14:30
                ' gives 870 + 1440*2 = 3750 minutes.
                Dim MinsInWeek As Short = Comms.LoggerClock.Hour * 60 + Comms.LoggerClock.Minute + 1440 * IIf(LoggerDayOfWeek = 0, 6, LoggerDayOfWeek - 1)
                Dim LeaksAlarmTheshold As Single = ScaledPressureValue(Scaling(0), C4_Memory(182))
                ' The midband computed in C4_PTabUpdate is passed on here, so its value depends on
                ' that method having run first (-1 means no band).
                EditCP_ParentObj.LiveOutletChanged(MinsInWeek, CPLiveFlowMidBand, LeaksAlarmTheshold, True)
            Else
                ' When control is not running, zeros are sent with a False flag.
                EditCP_ParentObj.LiveOutletChanged(0, 0, 0, False)
            End If
        End If

    End Sub

#End Region


#Region " UI Interaction "

    Private Sub C4_OutletModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles C4_OutletModeComboBox.SelectedIndexChanged
        ' The combo is disabled during control. Resetting SelectedItem to the current mode fires
        ' this handler again, but NewMode then equals C4_OutletMode, so nothing repeats.
        If C4_OutletModeComboBox.Enabled Then
            Dim NewMode As ControlMode = FindControlMode(C4_OutletModeComboBox)
            If NewMode <> C4_OutletMode Then
                ' Assume all flow-profiles can use an accumulated flow input
                Dim FlowInputType As ChType = Scaling(2).ChannelType

                ' Fixed and time flow modes are refused unless bit &H8 of byte 20571 is set.
                If (NewMode = ControlMode.FixedFlow Or NewMode = ControlMode.TimeFlowProfile) And (C4_Memory(20571) And &H8) = 0 Then
                    MsgBox("Flow regulation is a premium feature which is disabled on this logger.", MsgBoxStyle.Information)
                    C4_OutletModeComboBox.SelectedItem = ControlModeText(C4_OutletMode)

                ElseIf (NewMode = ControlMode.FlowPressureProfile Or NewMode = ControlMode.FixedFlow Or NewMode = ControlMode.TimeFlowProfile) AndAlso (FlowInputType <> ChType.Count) AndAlso FlowInputType <> ChType.Event_LoRes AndAlso FlowInputType <> ChType.Event_HiRes AndAlso _
                                       MsgBox(ControlModeText(NewMode) & " control requires a flow input," & vbCrLf & "but channel 3 is not configured for flow." & vbCrLf & _
                                                 "Do still wish to select this mode?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then

                    ' The warning box in the condition above appears only when the new mode uses
                    ' flow and Scaling(2) is neither Count nor an event type, because AndAlso
                    ' stops before MsgBox otherwise. Answering No restores the previous mode.
                    C4_OutletModeComboBox.SelectedItem = ControlModeText(C4_OutletMode)

                ElseIf CheckClosedLoopAndInletSustain() Then
                    ' A True result from CheckClosedLoopAndInletSustain keeps the previous mode.
                    C4_OutletModeComboBox.SelectedItem = ControlModeText(C4_OutletMode)

                Else
                    ' Check whether current alarm decay & smoothing settings need to be zeroed
                    ' so that the inlet sustain and any flow valve timeout can be changed to suit the new outlet control mode,
                    ' then trigger AlarmDecayRegulation to write the alarm decay & inlet sustain settings to the logger
                    If CheckAlarmDecayAndInletSustain() Then AlarmDecayNUD.Value = 0

                    ' The field is set before the UI and logger calls, so both of them see the new
                    ' mode.
                    C4_OutletMode = NewMode
                    C4_SetOutletModeUI()
                    C4_SetOutletModeInLogger()

                    ' Only the two fixed modes have a single target NUD that needs reloading for
                    ' the new mode.
                    Select Case C4_OutletMode
                        Case ControlMode.FixedPressure
                            C4_SetOutletTargetValueNUD()

                        Case ControlMode.FixedFlow
                            SetFlowTargetValueNUD()
                    End Select

                End If

                ' Profile allocations and schedule enables are rechecked whether the mode change
                ' was accepted or reverted.
                CheckProfileAllocations()
                UpdateScheduledProfileEnables()
            End If
        End If

    End Sub

    Private Sub C4_OutletProfileComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles C4_OutletProfileComboBox.SelectedIndexChanged
        ' The main profile is written to logger slot 0, and the alternate profile uses slot 1.
        Dim NewProfile As ProfileType = FindProfile(C4_OutletProfileComboBox)
        If NewProfile <> C4_OutletProfile Then
            C4_OutletProfile = NewProfile
            SetControlProfileInLogger(0, C4_OutletProfile)
            CheckProfileAllocations()
            UpdateScheduledProfileEnables()
        End If

        Dim ProfileText As String = ProfileTypeText(C4_OutletProfile)
        ' Which X label shows the main profile depends on the mode: label 1X for time-pressure and
        ' label 2X for flow and closed-loop modes. The alternate handler mirrors this arrangement.
        Select Case C4_OutletMode
            Case ControlMode.TimePressureProfile
                C4_OutletProfile1XLabel.Text = ProfileText

            Case ControlMode.FlowPressureProfile, ControlMode.TimeFlowProfile
                C4_OutletProfile2XLabel.Text = ProfileText

            Case ControlMode.ClosedLoop
                C4_OutletProfile2XLabel.Text = ProfileText
                ' In Closed Loop the picture shows flow for a Flow profile and time for any other
                ' profile.
                C4_OutletProfile2PictureBox.Image = IIf(C4_OutletProfile = ProfileType.Flow, My.Resources.X_Flow_Transparent, My.Resources.X_Time_Transparent)

            Case ControlMode.FixedFlow
                ' Profiling unavailable

        End Select
    End Sub

    Private Sub C4_OutletAltProfileComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles C4_OutletAltProfileComboBox.SelectedIndexChanged
        Dim NewProfile As ProfileType = FindProfile(C4_OutletAltProfileComboBox)
        If NewProfile <> C4_OutletAltProfile Then
            C4_OutletAltProfile = NewProfile
            SetControlProfileInLogger(1, C4_OutletAltProfile)
            CheckProfileAllocations()
            UpdateScheduledProfileEnables()
        End If

        Dim ProfileText As String = ProfileTypeText(C4_OutletAltProfile)
        Select Case C4_OutletMode
            Case ControlMode.TimePressureProfile
                C4_OutletProfile2XLabel.Text = ProfileText
                C4_OutletProfile2PictureBox.Visible = (C4_OutletAltProfile <> ProfileType.None)

            Case ControlMode.FlowPressureProfile
                C4_OutletProfile1XLabel.Text = ProfileText
                C4_OutletProfile1PictureBox.Visible = (C4_OutletAltProfile <> ProfileType.None)

            Case ControlMode.FixedFlow, ControlMode.TimeFlowProfile
                C4_OutletProfile1XLabel.Text = ProfileText
                ' A Fixed alternate profile in flow modes replaces the picture with the failsafe
                ' pressure panel, which is loaded from byte 295 scaled by Scaling(0).
                If C4_OutletAltProfile = ProfileType.Fixed Then
                    FlowRegFailsafePressureNUD.Value = ScaledPressureValue(Scaling(0), C4_Memory(295))
                    FlowRegFailsafePanel.Visible = True
                    C4_OutletProfile1PictureBox.Visible = False
                Else
                    FlowRegFailsafePanel.Visible = False
                    C4_OutletProfile1PictureBox.Visible = True
                End If

            Case ControlMode.ClosedLoop
                ' Profiling unavailable

        End Select
    End Sub


    Private Sub C4_ControlStatusUpdated()

        ' The IIf results are Objects that are converted to String on assignment.
        C4_ControlStatusLabel.Text = IIf(C4_Controlling, PC_CONTROLLING, "STANDBY")
        With C4_StartStopControlButton
            .Text = IIf(C4_Controlling, "Stop Control", "Start Control")
            .Enabled = True
            .Visible = True
        End With

        ' Parameter editing is disabled during control
        C4_OutletModeComboBox.Enabled = Not C4_Controlling
        C4_OutletProfileComboBox.Enabled = Not C4_Controlling
        C4_OutletAltProfileComboBox.Enabled = Not C4_Controlling
        InletModeComboBox.Enabled = Not C4_Controlling
        InletProfileComboBox.Enabled = Not C4_Controlling

        ' In standby, every target, offset, reservoir and warning display is cleared so nothing
        ' stale remains from the last control run.
        If Not C4_Controlling Then
            ' Clear measurand values
            C4_InletTargetValueLabel.Text = ""
            C4_OutletTargetValueLabel.Text = ""
            C4_FlowTargetValueLabel.Text = ""
            OutletOffsetValueLabel.Text = ""
            C4_OutletOffsetTimeLabel.Text = ""
            OutletOffsetPanel.BackColor = Color.Transparent

            ' Update reservoir usage parameters
            CurrentReservoirLabel.Text = ""
            ZeroReservoirButton.Visible = False

            SetIndicatorLabel(C4_LowPointTimeoutWarningLabel, False)
            SetIndicatorLabel(C4_PumpTimeoutWarningLabel, False)
            SetIndicatorLabel(C4_InletValveTimeoutWarningLabel, False)
            SetIndicatorLabel(C4_ExhaustValveTimeoutWarningLabel, False)
            SetIndicatorLabel(C4_FlowTimeoutWarningLabel, False)
            SetIndicatorLabel(C4_OutletProtectionWarningLabel, False)
        End If

        C4_PresCon_StatusTab.Invalidate()

    End Sub

    Private Sub C4_StartStopControlButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C4_StartStopControlButton.Click
        ' The button stays disabled until C4_ControlStatusUpdated enables it again; only the
        ' Cancel branch below re-enables it directly.
        C4_StartStopControlButton.Enabled = False
        If C4_Controlling Then
            ' Stopping clears every CNTFLG bit except &H2.
            C4_Memory(CNTFLG) = C4_Memory(CNTFLG) And &H2
        Else
            ' The &HFE mask clears only bit 0 and keeps the other bits, including &H8, which is
            ' tested below.
            C4_Memory(QCLFL) = C4_Memory(QCLFL) And &HFE               ' clear all low-point timeout flags
            ' Starting keeps &H2 and sets &H80. Because bit &H8 is clear after this mask, the +=
            ' &H8 below acts as setting that bit.
            C4_Memory(CNTFLG) = (C4_Memory(CNTFLG) And &H2) Or &H80
            If (C4_OutletMode = ControlMode.TimePressureProfile) Or (C4_OutletMode = ControlMode.FlowPressureProfile) Or (C4_OutletMode = ControlMode.TimeFlowProfile) Then
                C4_Memory(CNTFLG) += &H8
            End If
            If C4_OutletMode = ControlMode.FlowPressureProfile Then
                ' The profile index and byte 298 are zeroed and queued as one-byte writes before
                ' the start flag, so control begins from index 0.
                C4_Memory(FINDEX) = 0
                C4_CQAddWrite(FINDEX, 1, CommsEvent.None, 1)
            End If
            If (C4_OutletMode = ControlMode.FixedFlow) Or (C4_OutletMode = ControlMode.TimeFlowProfile) Then
                C4_Memory(298) = 0
                C4_CQAddWrite(298, 1, CommsEvent.None, 1)
            End If
            If C4_OutletMode = ControlMode.ClosedLoop AndAlso ((C4_Memory(QCLFL) And &H8) > 0) Then
                ' Yes leaves bit 0 of QCLFL clear, No sets it, and Cancel returns before QCLFL or
                ' CNTFLG is written, although the FINDEX or 298 writes may already be queued.
                Select Case MsgBox("When Closed Loop was last used the unit had not received any" & vbCrLf & "messages from Low Points within the specified timeout and had" & vbCrLf & "switched to profiling mode." & vbCrLf & "Do you wish to cancel the profiling mode before restarting Closed Loop ?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
                    Case MsgBoxResult.Cancel
                        C4_StartStopControlButton.Enabled = True
                        Exit Sub

                    Case MsgBoxResult.No
                        C4_Memory(QCLFL) = C4_Memory(QCLFL) Or &H1

                End Select
            End If
            C4_CQAddWrite(QCLFL, 1, CommsEvent.None, 1)
        End If

        ' CNTFLG is queued last, after the writes above, and its write carries the
        ' C4_StartStopControl event; ImmediateRefresh asks for a prompt refresh.
        C4_CQAddWrite(CNTFLG, 1, CommsEvent.C4_StartStopControl, 1)
        ImmediateRefresh = True

        ' C4_Controlling still holds its old value here, so this check runs only when control is
        ' being started.
        If Not C4_Controlling And CurrentFeatures_C4.IsRegulo And C4_OutletMode = ControlMode.ClosedLoop Then
            Dim ModemAlwaysOn As Boolean

            ' Units with ExtendedMAO count any bit in &H70 of byte 747 as always-on, while other
            ' units test only &H40.
            If CurrentFeatures_C4.ExtendedMAO Then
                ModemAlwaysOn = ((C4_Memory(747) And &H70) > 0)
            Else
                ModemAlwaysOn = ((C4_Memory(747) And &H40) > 0)
            End If
            If Not ModemAlwaysOn AndAlso MsgBox("The modem is not always-on. The modem must be always-on for Closed Loop control so that pressure alarms can be received from low points." & vbCrLf & vbCrLf & "Go to the Remote Comms tab, Modem sub-tab to enable it now ?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                MainTabControl.SelectTab(MainTabControl.TabPages.IndexOf(C4_RemoteCommsTab))
                C4_RCTabControl.SelectTab(C4_RCTabControl.TabPages.IndexOf(C4_RCModemTab))
            End If
        End If
    End Sub

    Private Sub AveragingNUD_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AveragingNUD.ValueChanged
        With AveragingNUD
            ' The Enabled check and the value compare stop writes when nothing has changed or
            ' while the control is disabled.
            If .Enabled AndAlso .Value <> C4_Memory(267) Then
                C4_Memory(267) = .Value
                C4_CQAddWrite(267, 1, CommsEvent.None, 1)
            End If
        End With
        ' The averaging time label and both valve timeout displays are refreshed on every change,
        ' even when no write was queued.
        UpdateAveragingTimelabel()
        C4_InletTimeoutNUDUpdated()
        C4_ExhaustTimeoutNUDUpdated()
    End Sub

#End Region

End Class
