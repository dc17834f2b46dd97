' Builds and maintains the C4 pressure-control tab of the main form: the process-diagram geometry,
' the control states, and the values shown from the logger memory copy held in C4_Memory.
' Load_C4_PressureControlTab computes fixed diagram points and date formats once the controls are
' laid out. Clear_C4_PressureControlTab blanks and disables everything when contact changes.
' ReadParametersFor_C4_PressureControlTab queues the reads whose completion event leads to the
' handlers that fill the tab. C4_PressureControlTab_C4_PTabAll populates every mode, profile and
' setting from C4_Memory. The keep-awake poll and the small event handlers keep the live columns
' and C4_Controlling current while connected.
Imports System.Globalization

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

    ''' <summary>
    ''' Every point is taken from the current Location and size of controls, so this must run after
    ''' the form layout is final and again if any of those controls move. "/" yields a Double that
    ''' VB rounds to the nearest integer, ties to even, when building a Point, while "\" truncates;
    ''' for example, a width of 75 gives 37.5, which rounds to 38 under "/" but gives 37 under "\".
    ''' </summary>
    Private Sub Load_C4_PressureControlTab()

        ' *** Define the locations of the various "crosses" in the process diagram ***
        C4_InletCrossLocation = New Point(C4_PRVPictureBox.Location.X + 37, C4_PRVPictureBox.Location.Y + 6)
        C4_OutletCrossLocation = New Point(C4_PRVPictureBox.Location.X + C4_PRVPictureBox.Width - 37 - CrossSize, C4_PRVPictureBox.Location.Y + 6)

        ' *** Define the locations of the arrows in the process diagram ***
        PCSLine01 = New Point() {New Point(C4_InletProfilePictureBox.Location.X + C4_InletProfilePictureBox.Width / 2, C4_InletProfilePictureBox.Location.Y + C4_InletProfilePictureBox.Height), _
                                 New Point(C4_InletProfilePictureBox.Location.X + C4_InletProfilePictureBox.Width / 2, C4_InletTargetPanel.Location.Y + 2 - ArrowSize)}
        ' A three-point line from the bottom centre of the inlet target panel down to the cross's
        ' mid-height, then right to just short of the inlet cross.
        PCSLine02 = New Point() {New Point(C4_InletTargetPanel.Location.X + C4_InletTargetPanel.Width / 2, C4_InletTargetPanel.Location.Y + C4_InletTargetPanel.Height), _
                                 New Point(C4_InletTargetPanel.Location.X + C4_InletTargetPanel.Width / 2, C4_InletCrossLocation.Y + CrossSize \ 2), _
                                 New Point(C4_InletCrossLocation.X + 2 - ArrowSize, C4_InletCrossLocation.Y + CrossSize \ 2)}
        PCSLine03 = New Point() {New Point(C4_InletCrossLocation.X + CrossSize \ 2, C4_PRVPictureBox.Location.Y + 66 - 2), _
                                 New Point(C4_InletCrossLocation.X + CrossSize \ 2, C4_InletCrossLocation.Y + CrossSize - 2 + ArrowSize)}
        PCSLine04 = New Point() {New Point(C4_InletCrossLocation.X + CrossSize, C4_InletCrossLocation.Y + CrossSize \ 2), _
                                 New Point(C4_PRVPictureBox.Location.X + 99 + 2 - ArrowSize, C4_InletCrossLocation.Y + CrossSize \ 2)}
        PCSLine05 = New Point() {New Point(C4_OutletProfile1PictureBox.Location.X + C4_OutletProfile1PictureBox.Width, C4_OutletProfile1PictureBox.Location.Y + C4_OutletProfile1PictureBox.Height \ 2), _
                                 New Point(C4_OutletProfile2PictureBox.Location.X + 2 - ArrowSize, C4_OutletProfile1PictureBox.Location.Y + C4_OutletProfile1PictureBox.Height \ 2)}
        ' The two outlet-profile links run in opposite directions, one from each box toward the
        ' other, and they share the same vertical centre as their source box.
        PCSLine06 = New Point() {New Point(C4_OutletProfile2PictureBox.Location.X, C4_OutletProfile2PictureBox.Location.Y + C4_OutletProfile2PictureBox.Height \ 2), _
                                 New Point(C4_OutletProfile1PictureBox.Location.X + C4_OutletProfile1PictureBox.Width - 2 + ArrowSize, C4_OutletProfile2PictureBox.Location.Y + C4_OutletProfile2PictureBox.Height \ 2)}
        PCSLine07 = New Point() {New Point(C4_Flow1Panel.Location.X, C4_Flow1Panel.Location.Y + C4_Flow1Panel.Height \ 2), _
                                 New Point(C4_OutletProfile2PictureBox.Location.X + C4_OutletProfile2PictureBox.Width - 2 + ArrowSize, C4_Flow1Panel.Location.Y + C4_Flow1Panel.Height \ 2)}
        PCSLine08 = New Point() {New Point(C4_OutletProfile1PictureBox.Location.X + C4_OutletProfile1PictureBox.Width / 2, C4_OutletProfile1PictureBox.Location.Y + C4_OutletProfile1PictureBox.Height), _
                                 New Point(C4_OutletProfile1PictureBox.Location.X + C4_OutletProfile1PictureBox.Width / 2, C4_OutletTargetPanel.Location.Y + 2 - ArrowSize)}
        PCSLine09 = New Point() {New Point(C4_OutletProfile2PictureBox.Location.X + C4_OutletProfile2PictureBox.Width / 2, C4_OutletProfile2PictureBox.Location.Y + C4_OutletProfile2PictureBox.Height), _
                                 New Point(C4_OutletProfile2PictureBox.Location.X + C4_OutletProfile2PictureBox.Width / 2, C4_OutletTargetPanel.Location.Y + 2 - ArrowSize)}
        ' The midpoint is halfway between the bottom of the second outlet profile and the top of
        ' the flow target; for example, bottom 201 and top 240 give 220.5, which converts to 220
        ' because ties round to even.
        Dim Midpoint As Int32 = (C4_OutletProfile2PictureBox.Location.Y + C4_OutletProfile2PictureBox.Height + C4_FlowTargetPanel.Location.Y) / 2
        ' A four-point elbow: down from the profile to Midpoint, across to the flow target's
        ' centre, then down to just short of its top.
        PCSLine10 = New Point() {New Point(C4_OutletProfile2PictureBox.Location.X + C4_OutletProfile2PictureBox.Width / 2, C4_OutletProfile2PictureBox.Location.Y + C4_OutletProfile2PictureBox.Height), _
                                 New Point(C4_OutletProfile2PictureBox.Location.X + C4_OutletProfile2PictureBox.Width / 2, Midpoint), _
                                 New Point(C4_FlowTargetPanel.Location.X + C4_FlowTargetPanel.Width / 2, Midpoint), _
                                 New Point(C4_FlowTargetPanel.Location.X + C4_FlowTargetPanel.Width / 2, C4_FlowTargetPanel.Location.Y + 2 - ArrowSize)}
        ' Midpoint is reused and now lies between the outlet target's bottom and the valve
        ' picture's top; PCSLine11, 12 and 13 all depend on this second value, so they meet on one
        ' horizontal line.
        Midpoint = (C4_OutletTargetPanel.Location.Y + C4_OutletTargetPanel.Height + C4_PRVPictureBox.Location.Y) / 2
        ' This line ends 2 pixels left of the outlet cross centre, and PCSLine12 ends 3 pixels
        ' right of it, so the two horizontal runs stop just short of the vertical run in
        ' PCSLine13.
        PCSLine11 = New Point() {New Point(C4_OutletTargetPanel.Location.X + C4_OutletTargetPanel.Width / 2, C4_OutletTargetPanel.Location.Y + C4_OutletTargetPanel.Height), _
                                 New Point(C4_OutletTargetPanel.Location.X + C4_OutletTargetPanel.Width / 2, Midpoint), _
                                 New Point(C4_OutletCrossLocation.X + CrossSize \ 2 - 2, Midpoint)}
        PCSLine12 = New Point() {New Point(C4_FlowTargetPanel.Location.X + C4_FlowTargetPanel.Width / 2, C4_FlowTargetPanel.Location.Y + C4_FlowTargetPanel.Height), _
                                 New Point(C4_FlowTargetPanel.Location.X + C4_FlowTargetPanel.Width / 2, Midpoint), _
                                 New Point(C4_OutletCrossLocation.X + CrossSize \ 2 + 1 + 2, Midpoint)}
        ' This vertical run starts 2 pixels above Midpoint and climbs to just short of the outlet
        ' cross's top.
        PCSLine13 = New Point() {New Point(C4_OutletCrossLocation.X + CrossSize \ 2, Midpoint - 2), _
                                 New Point(C4_OutletCrossLocation.X + CrossSize \ 2, C4_OutletCrossLocation.Y + 2 - ArrowSize)}
        PCSLine14 = New Point() {New Point(C4_OutletCrossLocation.X + CrossSize \ 2, C4_PRVPictureBox.Location.Y + 66 - 2), _
                                 New Point(C4_OutletCrossLocation.X + CrossSize \ 2, C4_OutletCrossLocation.Y + CrossSize - 2 + ArrowSize)}
        PCSLine15 = New Point() {New Point(C4_OutletCrossLocation.X, C4_OutletCrossLocation.Y + CrossSize \ 2), _
                                 New Point(C4_PRVPictureBox.Location.X + 145 - 2 + ArrowSize, C4_OutletCrossLocation.Y + CrossSize \ 2)}
        PCSLine16 = New Point() {New Point(C4_Flow2Panel.Location.X, C4_OutletCrossLocation.Y + CrossSize \ 2), _
                                 New Point(C4_OutletCrossLocation.X + CrossSize - 2 + ArrowSize, C4_OutletCrossLocation.Y + CrossSize \ 2)}
        ' The bypass route drops from 63 pixels in on the valve picture to 13 pixels below the
        ' bypass valve's top, then runs to the bypass valve's left edge; PCSLine18 mirrors it from
        ' the right edge back up at 181 pixels in.
        PCSLine17 = New Point() {New Point(C4_PRVPictureBox.Location.X + 63, C4_PRVPictureBox.Location.Y + 67 + 2), _
                                 New Point(C4_PRVPictureBox.Location.X + 63, C4_BypassValvePictureBox.Location.Y + 13), _
                                 New Point(C4_BypassValvePictureBox.Location.X, C4_BypassValvePictureBox.Location.Y + 13)}
        PCSLine18 = New Point() {New Point(C4_BypassValvePictureBox.Location.X + C4_BypassValvePictureBox.Width, C4_BypassValvePictureBox.Location.Y + 13), _
                                 New Point(C4_PRVPictureBox.Location.X + 181, C4_BypassValvePictureBox.Location.Y + 13), _
                                 New Point(C4_PRVPictureBox.Location.X + 181, C4_PRVPictureBox.Location.Y + 67 + 2)}
        PCSLine19 = New Point() {New Point(LowPoint1Label.Location.X + LowPoint1Label.Width \ 2, LowPoint1Label.Location.Y + LowPoint1Label.Height), _
                                 New Point(LowPoint1Label.Location.X + LowPoint1Label.Width \ 2, C4_OutletTargetPanel.Location.Y + 2 - ArrowSize)}
        PCSLine20 = New Point() {New Point(C4_LowPoint2Label.Location.X + C4_LowPoint2Label.Width \ 2, C4_LowPoint2Label.Location.Y + C4_LowPoint2Label.Height), _
                                 New Point(C4_LowPoint2Label.Location.X + C4_LowPoint2Label.Width \ 2, C4_FlowTargetPanel.Location.Y + 2 - ArrowSize)}
        PCSLine21 = New Point() {New Point(C4_OutletTargetPanel.Location.X + C4_OutletTargetPanel.Width / 2, C4_OutletTargetPanel.Location.Y + C4_OutletTargetPanel.Height), _
                                 New Point(C4_OutletTargetPanel.Location.X + C4_OutletTargetPanel.Width / 2, C4_PRVPictureBox.Location.Y + 3 + 2 - ArrowSize)}
        ' PCSLine22 and PCSLine23 repeat the cross-to-valve runs of PCSLine04 and PCSLine15 but
        ' stop 10 pixels further out, at 89 and 155 pixels instead of 99 and 145.
        PCSLine22 = New Point() {New Point(C4_InletCrossLocation.X + CrossSize, C4_InletCrossLocation.Y + CrossSize \ 2), _
                                 New Point(C4_PRVPictureBox.Location.X + 89 + 2 - ArrowSize, C4_InletCrossLocation.Y + CrossSize \ 2)}
        PCSLine23 = New Point() {New Point(C4_OutletCrossLocation.X, C4_OutletCrossLocation.Y + CrossSize \ 2), _
                                 New Point(C4_PRVPictureBox.Location.X + 155 - 2 + ArrowSize, C4_OutletCrossLocation.Y + CrossSize \ 2)}

        ' The culture's short date pattern followed by a 24-hour time, so both pickers show a date
        ' such as "dd/MM/yyyy HH:mm" in the user's own date order; CustomFormat only applies when
        ' a picker's Format is Custom.
        Dim FormatString As String = CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern & " HH:mm"
        Daily1to2DateTimePicker.CustomFormat = FormatString
        Daily2to1DateTimePicker.CustomFormat = FormatString

    End Sub

    ''' <summary>
    ''' Puts every control on the tab back to a blank, disabled state so nothing from a previous
    ''' logger session remains visible until the read cycle fills it again.
    ''' </summary>
    Private Sub Clear_C4_PressureControlTab()
        ' *** On Connect / Disconnect / etc - Lost Contact With Logger, Start / Stop Comms, Reset ***

        Form1a.CPFlowRead = False
        Form1a.CPDaily1Read = False
        Form1a.CPDaily2Read = False
        Form1a.CPWeeklyRead = False

        C4_PresConTabControl.SelectedTab = C4_PresCon_StatusTab

        C4_ControlStatusLabel.Text = ""
        C4_StartStopControlButton.Visible = False

        ' Each warning label is shown or hidden by the current feature set first and then set to
        ' its inactive state, so hidden labels are still reset.
        SetIndicatorLabel(C4_PumpTimeoutWarningLabel, False)
        SetIndicatorLabel(C4_LowPointTimeoutWarningLabel, False)
        C4_InletValveTimeoutWarningLabel.Visible = CurrentFeatures_C4.IsRegulo
        SetIndicatorLabel(C4_InletValveTimeoutWarningLabel, False)
        C4_ExhaustValveTimeoutWarningLabel.Visible = CurrentFeatures_C4.IsRegulo
        SetIndicatorLabel(C4_ExhaustValveTimeoutWarningLabel, False)
        C4_FlowTimeoutWarningLabel.Visible = CurrentFeatures_C4.AdvancedControl
        SetIndicatorLabel(C4_FlowTimeoutWarningLabel, False)
        C4_OutletProtectionWarningLabel.Visible = CurrentFeatures_C4.AdvancedControl
        SetIndicatorLabel(C4_OutletProtectionWarningLabel, False)

        C4_PRVPictureBox.Visible = False

        C4_PumpValueLabel.Text = ""

        C4_BypassValvePictureBox.Visible = False
        C4_BypassValveLabel.Visible = False

        C4_Flow1LogLabel.Text = ""
        C4_Flow1NameLabel.Text = ""
        C4_Flow1ValueLabel.Text = ""
        C4_Flow2NameLabel.Text = ""
        C4_Flow2ValueLabel.Text = ""

        C4_InletLogLabel.Text = ""
        C4_InletNameLabel.Text = ""
        C4_InletValueLabel.Text = ""

        C4_OutletLogLabel.Text = ""
        C4_OutletNameLabel.Text = ""
        C4_OutletValueLabel.Text = ""

        C4_PresCon_ModesTab.Enabled = False

        C4_OutletGroupBox.Enabled = False
        C4_OutletModeComboBox.Enabled = False
        ' SelectedIndex -1 leaves the combo box with no selection; the mode is then set to Unknown
        ' before the UI refresh, so C4_SetOutletModeUI sees no active mode.
        C4_OutletModeComboBox.SelectedIndex = -1
        C4_OutletProfileComboBox.Enabled = False
        OutletProfileWarningPictureBox.Visible = False
        C4_OutletAltProfileComboBox.Enabled = False
        OutletAltProfileWarningPictureBox.Visible = False
        AveragingTimeLabel.Text = ""
        C4_OutletMode = ControlMode.Unknown
        C4_SetOutletModeUI()

        InletGroupBox.Visible = CurrentFeatures_C4.AdvancedControl
        InletSettingsPanel.Visible = False
        InletDisabledLabel.Visible = False
        InletModeComboBox.Enabled = False
        InletProfileComboBox.Enabled = False
        InletProfileWarningPictureBox.Visible = False
        C4_InletMode = ControlMode.Unknown
        C4_SetInletModeUI()

        MiscellaneousGroupBox.Visible = CurrentFeatures_C4.AdvancedControl
        BypassValvePanel.Visible = False
        BypassValveDisableLabel.Visible = False
        OutletProtectionUnitsLabel.Text = ""

        _420FeedbackPanel.Visible = False
        _420FeedbackCheckBox.Visible = False
        _420FeedbackDisabledLabel.Visible = False

        ScheduledSwitchDailyProfilePanel.Visible = False
        C4_PresCon_SettingsTab.Enabled = False

        VmaxUnitsLabel.Text = ""
        VminUnitsLabel.Text = ""
        VmaxNUD.Enabled = False
        VminNUD.Enabled = False
        ValveOpTimeoutsGroupBox.Visible = CurrentFeatures_C4.IsRegulo
        C4_InletTimeoutLabel.Text = ""
        C4_ExhaustTimeoutLabel.Text = ""
        ZeroReservoirButton.Visible = False

        C4_AdvancedSettingsCheckBox.Checked = False

    End Sub

    ''' <summary>
    ''' The ramping read is queued only for Modulo units and carries no completion event; the
    ''' configuration read is queued after it and raises C4_PressureTabAll.
    ''' </summary>
    Private Sub ReadParametersFor_C4_PressureControlTab()
        ' *** Send Read Requests ***

        'Needed for ramping...
        If CurrentFeatures_C4.IsModulo Then C4_CQAddRead(&HFBF1, 14, EventHandlerTypes.CommsEvent.None, 1)

        'Needed for the initial config setup...
        C4_CQAddRead(&HFDC0, 15, EventHandlerTypes.CommsEvent.C4_PressureTabAll, 1)

    End Sub

    ''' <summary>
    ''' Fills the whole tab from C4_Memory and returns True only when it had to warn that Vmin or
    ''' Vmax had been changed. The VMIN and VMAX bytes are copied first so the check at the end can
    ''' tell whether the calls in between raised them.
    ''' </summary>
    Private Function C4_PressureControlTab_C4_PTabAll() As Boolean
        Dim StartVmin As Byte = C4_Memory(VMIN)
        Dim StartVmax As Byte = C4_Memory(VMAX)

        C4_SetControlNUDsAndUnits()

        DisplayBypassValve()

        ' VB Or does not short-circuit, so all three tests are evaluated; the pump picture is
        ' chosen when advanced control is present with byte &H5059 equal to 5, or when channel 4
        ' is a low-resolution voltage or summary channel.
        If (CurrentFeatures_C4.AdvancedControl AndAlso C4_Memory(&H5059) = 5) Or _
           Scaling(4).ChannelType = ChType.Voltage_LoRes Or Scaling(4).ChannelType = ChType.Summary_LoRes Then
            C4_PRVPictureBox.Image = My.Resources.Pump_Transparent
        Else
            C4_PRVPictureBox.Image = My.Resources.PRV_Transparent
        End If
        C4_PRVPictureBox.Visible = True

        Dim Msg As String

        ' The list is rebuilt on each call, so repeated reads do not duplicate entries; modes 2 to
        ' 4 are always offered, mode 5 needs Modulo or modem-always-on capability, and modes 6 and
        ' 7 need advanced control.
        With C4_OutletModeComboBox.Items
            .Clear()
            .Add(ControlModeText(2)) 'Fixed Pressure
            .Add(ControlModeText(3)) 'Pressure From Profile
            .Add(ControlModeText(4)) 'Flow Pressure Profile
            If CurrentFeatures_C4.IsModulo Or C4_ModemAlwaysOnCapable Then .Add(ControlModeText(5)) 'Constant Flow >> Outlet Pressure
            If CurrentFeatures_C4.AdvancedControl Then
                .Add(ControlModeText(6)) 'Constant Flow >> Valves
                .Add(ControlModeText(7)) 'Constant Valves
            End If
        End With

        C4_OutletProfile = GetControlProfile(0)
        C4_OutletAltProfile = GetControlProfile(1)
        C4_OutletMode = GetOutletMode()


        ' An unreadable outlet mode falls back to fixed pressure, so the combo box is given the
        ' text of a mode that was added above.
        If C4_OutletMode = ControlMode.Unknown Then C4_OutletMode = ControlMode.FixedPressure

        C4_OutletGroupBox.Enabled = True
        C4_OutletModeComboBox.SelectedItem = ControlModeText(C4_OutletMode)

        C4_SetOutletModeUI()

        '***
        AveragingNUD.Value = C4_Memory(&H10B)
        UpdateAveragingTimelabel()

        '***
        LowPointsTimeoutNUD.Value = C4_Memory(OBSTMX)

        '***
        ModuloNumberNUD.Value = C4_Memory(&H1C4)

        '***
        CRIncrementNUD.Value = C4_Memory(INCFCT)
        UpdateCRIncrementLabel()
        CRDecrementNUD.Value = C4_Memory(DECFCT)
        UpdateCRDecrementLabel()

        If CurrentFeatures_C4.AdvancedControl Then

            C4_InletProfile = GetControlProfile(&H2)
            C4_InletMode = C4_GetInletMode()
            ' Bit &H4 of byte &H505B decides whether inlet control is offered; when it is set, the
            ' inlet combo box is rebuilt with modes 1 to 3 before the stored mode is selected.
            If (C4_Memory(&H505B) And &H4) > 0 Then
                With InletModeComboBox.Items
                    .Clear()
                    .Add(ControlModeText(1))
                    .Add(ControlModeText(2)) 'Fixed Pressure
                    .Add(ControlModeText(3))
                End With
                InletModeComboBox.SelectedItem = ControlModeText(C4_InletMode)
                C4_SetInletModeUI()
                InletSettingsPanel.Visible = True
            Else
                InletDisabledLabel.Visible = True
                ' With inlet control not offered, bit &H2 of &H11C is cleared locally and one byte
                ' is written back; for example, &H06 becomes &H04. The write is queued only when
                ' the bit was actually set.
                If (C4_Memory(&H11C) And &H2) > 0 Then
                    C4_Memory(&H11C) = C4_Memory(&H11C) And &HFD
                    C4_CQAddWrite(&H11C, &H1, EventHandlerTypes.CommsEvent.None, 1)
                End If
            End If

            ' The 4-20 feedback panel appears only when byte &H5059 equals 5; bit &H20 of &H505B
            ' then decides between a live checkbox, which reflects bit &H4 of &H11C, and the
            ' disabled label.
            If C4_Memory(&H5059) = 5 Then
                '***
                _420FeedbackPanel.Visible = True
                If (C4_Memory(&H505B) And &H20) > 0 Then
                    _420FeedbackCheckBox.Checked = (C4_Memory(&H11C) And &H4) > 0
                    _420FeedbackCheckBox.Visible = True
                Else
                    _420FeedbackDisabledLabel.Visible = True
                    If (C4_Memory(&H11C) And &H4) > 0 Then
                        ' Mask &HFB clears only bit &H4, so the other bits of &H11C are written
                        ' back unchanged.
                        C4_Memory(&H11C) = C4_Memory(&H11C) And &HFB
                        C4_CQAddWrite(&H11C, &H1, EventHandlerTypes.CommsEvent.None, 1)
                    End If
                End If
            End If

            '***
            ScheduledSwitchDailyProfilePanel.Visible = CurrentFeatures_C4.ScheduledSwitchDailyProfile
            ' Each switch time is read from five bytes of memory; if decoding throws, bit &H80 of
            ' its flag byte is set and the picker falls back to a fixed default date. Because each
            ' checkbox is ticked only when that bit is clear, a failed decode leaves its switch
            ' unchecked.
            If CurrentFeatures_C4.ScheduledSwitchDailyProfile Then
                Try
                    Daily1to2DateTimePicker.Value = GetDateTimeFromMemory(&H13C)
                Catch ex As Exception
                    C4_Memory(&H13D) = C4_Memory(&H13D) Or &H80
                    Daily1to2DateTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0)
                End Try
                Daily1to2CheckBox.Checked = (C4_Memory(&H13D) And &H80) = 0
                Try
                    Daily2to1DateTimePicker.Value = GetDateTimeFromMemory(&H141)
                Catch ex As Exception
                    C4_Memory(&H142) = C4_Memory(&H142) Or &H80
                    Daily2to1DateTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0)
                End Try
                Daily2to1CheckBox.Checked = (C4_Memory(&H142) And &H80) = 0
                ' Called only after both checkboxes are set, so the enables reflect both switches
                ' together.
                UpdateScheduledProfileEnables()
            End If

        End If

        C4_PresCon_ModesTab.Enabled = True

        '***
        VmaxNUD.Enabled = True
        VminNUD.Enabled = True

        '***
        C4_InletTimeoutNUD.Value = C4_Memory(&H11E)
        C4_InletTimeoutNUDUpdated()

        '***
        C4_ExhaustTimeoutNUD.Value = C4_Memory(&H11D)
        C4_ExhaustTimeoutNUDUpdated()
        ' SaveFSButton is disabled after the scaling refresh, so it starts disabled whatever
        ' ReservoirScalingChanged did.
        ReservoirFullScaleComboBox.Text = CurrentOptions.ReservoirFullScale
        ReservoirScalingChanged()
        SaveFSButton.Enabled = False
        ' The stored byte is in tenths, so 25 shows as 2.5; a byte outside the NumericUpDown range
        ' makes the assignment throw ArgumentOutOfRangeException, as with the other NUD loads
        ' here.
        PumpTimeoutNUD.Value = C4_Memory(PMPTMX) / 10

        '***
        ZeroReservoirButton.Visible = (C4_Controlling And (Not CurrentOptions.RawDisplayMode) And C4_Memory(PCYL) < 32)

        '***
        C4_InletValveCoefficientNUD.Value = C4_Memory(&H109)
        C4_ExhaustValveCoefficientNUD.Value = C4_Memory(&H10A)
        C4_InletValveDeadbandNUD.Value = C4_Memory(&H10C)
        C4_ExhaustValveDeadbandNUD.Value = C4_Memory(&H10D)
        ' The stored byte is in fiftieths, so 100 shows as 2.
        FailsafeThresholdNUD.Value = C4_Memory(&H11F) / 50
        C4_PresCon_SettingsTab.Enabled = True

        C4_ControlStatusUpdated()

        CheckProfileAllocations()

        'Check to see if Vmin or Vmax have been adjusted to permitted
        'figures for the particular modem option present in the logger
        Msg = ""

        ' The comparisons use the values captured on entry; for example, starting Vmin 10 and Vmax
        ' 12 with VMIN now 14 produce both messages, joined by a newline.
        If C4_Memory(VMIN) > StartVmin Then Msg = "Vmin too low, so increased to minimum viable level."

        If C4_Memory(VMIN) > StartVmax Then
            Msg += IIf(Msg = "", "", ControlChars.NewLine) + "Vmin > Vmax, so Vmax set to Vmin for correct functioning."
        End If

        If Msg <> "" Then
            ' InCommsTimer is cleared before the modal message box, and the True result tells the
            ' caller that the user was warned.
            InCommsTimer = False
            MsgBox(Msg & ControlChars.NewLine & "Vmax & Vmin should be manually adjusted to the desired values.", MsgBoxStyle.Information, Nothing)
            C4_PressureControlTab_C4_PTabAll = True
        Else
            C4_PressureControlTab_C4_PTabAll = False
        End If

    End Function

    ''' <summary>
    ''' While controlling, queues the live reads that suit the unit type and then an empty command
    ''' raising C4_MPREQ after them; the block at &amp;HA2 is read in every case and raises
    ''' C4_M00A2.
    ''' </summary>
    Friend Sub C4_PressureControlTab_KeepAwake()
        ' *** Keep-Alive Poll ***

        If C4_Controlling Then
            If CurrentFeatures_C4.IsRegulo Then
                C4_CQAddRead(&H81, &H1, EventHandlerTypes.CommsEvent.None, 1)
                ' Regulo units read 53 (&H35) bytes from &H107 with advanced control and 39 (&H27)
                ' without, in one read that raises C4_MPCIND.
                C4_CQAddRead(&H107, IIf(CurrentFeatures_C4.AdvancedControl, &H35, &H27), EventHandlerTypes.CommsEvent.C4_MPCIND, 1)
            Else
                ' The FINDEX byte is read only in flow-pressure-profile mode; other modes read one
                ' byte at &H107 and then 21 (&H15) bytes from PCYL, and that last read raises
                ' C4_MPCIND.
                If C4_OutletMode = ControlMode.FlowPressureProfile Then C4_CQAddRead(FINDEX, &H1, EventHandlerTypes.CommsEvent.None, 1)
                C4_CQAddRead(&H107, &H1, EventHandlerTypes.CommsEvent.None, 1)
                C4_CQAddRead(PCYL, &H15, EventHandlerTypes.CommsEvent.C4_MPCIND, 1)
            End If
            ' The empty command carries no data; it only places the C4_MPREQ event in the queue
            ' behind the reads above it.
            Dim Dummy() As Byte = Nothing
            CommsQueue_AddCommand(Dummy, EventHandlerTypes.CommsEvent.C4_MPREQ, 1)
        End If

        C4_CQAddRead(&HA2, &H16, EventHandlerTypes.CommsEvent.C4_M00A2, 1)

    End Sub

    Private Sub C4_PressureControlTab_C4_M00A2()

        ' The inputs column and live display are refreshed only when the pressure-control feature
        ' is present, even though the &HA2 read is queued in every case.
        If CurrentFeatures_C4.PressureControl Then
            C4_PTabUpdate(LVColumnType.Inputs, -1, True)
            CPLiveUpdate()
        End If

    End Sub

    Private Sub C4_PressureControlTab_C4_LastNotepadLineRead()

        C4_PTabUpdate(LVColumnType.Measurand, -1, True)
        CPLiveUpdate()

    End Sub

    ''' <summary>
    ''' Bit &amp;H80 of CNTFLG decides C4_Controlling; this handler also refreshes the control
    ''' status display, while the C4_MCNTFLG handler below only updates the flag.
    ''' </summary>
    Private Sub C4_PressureControlTab_C4_StartStopControl()
        ' *** After Command To Start / Stop Control ***

        C4_Controlling = ((C4_Memory(CNTFLG) And &H80) > 0)

        C4_ControlStatusUpdated()

    End Sub

    Private Sub C4_PressureControlTab_C4_MCNTFLG()
        ' *** Logger Starting Or Stopping ***

        C4_Controlling = ((C4_Memory(CNTFLG) And &H80) <> 0)

    End Sub

    Private Sub C4_PressureControlTab_C4_MPREQ()

        ' Refreshes only the target-value column; the inputs and measurand columns are refreshed
        ' by the C4_M00A2 and last-notepad-line handlers.
        C4_PTabUpdate(LVColumnType.TargetValue, -1, True)

    End Sub

End Class
