' Takes edits from the logger settings controls, writes each new value into the C4_Memory byte
' image at a fixed address, and queues that address with C4_CQAddWrite so the change reaches the
' logger. Several handlers round the entered value to what one byte can hold and write it back to
' the control, using a Static flag so the ValueChanged event that this raises does nothing.
' GetOutletMode reads the outlet control mode from memory flags. C4_SetOutletModeUI then shows the
' panels and fills the profile lists for C4_OutletMode, and C4_SetOutletModeInLogger writes the
' chosen mode and profiles back into the same flags. C4_Memory, C4_OutletMode, C4_OutletProfile
' and C4_OutletAltProfile are the state these methods share.
Option Explicit On

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

    'Closed Loop Pump Timeout
    Private Sub PumpTimeoutNUD_ValueChanged(sender As NumericUpDown, e As System.EventArgs) Handles PumpTimeoutNUD.ValueChanged
        ' The Enabled check means a ValueChanged raised while the control is disabled changes
        ' neither C4_Memory nor the write queue; every handler below uses the same guard.
        If sender.Enabled Then
            ' The timeout is stored in tenths, so 2.5 becomes 25. One byte limits the stored value
            ' to 255, which is 25.5 on the control.
            C4_Memory(PMPTMX) = CByte(PumpTimeoutNUD.Value * 10)
            ' The memory byte is set before the address is queued, so the queued location already
            ' holds the new value.
            C4_CQAddWrite(PMPTMX, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    'Closed Loop Comms
    Private Sub C4_InletTimeoutNUD_ValueChanged(sender As System.Windows.Forms.NumericUpDown, e As System.EventArgs) Handles C4_InletTimeoutNUD.ValueChanged
        If sender.Enabled Then
            C4_Memory(286) = CByte(C4_InletTimeoutNUD.Value) ' set the value in the logger (addresses are always decimal).  Also add the address to the queue of locations that need to be checked for changes (CQAdd rather than simply CQ so there are no duplicate entries)
            C4_CQAddWrite(286, 1, EventHandlerTypes.CommsEvent.None, 1)
            ' The label refresh runs after the byte is stored, so it reflects the value just
            ' written.
            C4_InletTimeoutNUDUpdated()
        End If
    End Sub
    ''' <summary>
    ''' Shows the timeout as a count followed by an approximate duration, which is the count
    ''' multiplied by C4_Memory(267). For example, 10 with C4_Memory(267) = 30 passes 300 to
    ''' TimeAsHourMinSec. The CInt conversion makes the product an Integer, so results above 255 do
    ''' not overflow a Byte.
    ''' </summary>
    Private Sub C4_InletTimeoutNUDUpdated()
        Dim valByte As Byte = CByte(C4_InletTimeoutNUD.Value)
        ' A count of zero means the timeout is off, so no duration is computed.
        If valByte = 0 Then
            C4_InletTimeoutLabel.Text = "(disabled)" 'that way the lable fits within the space
        Else
            C4_InletTimeoutLabel.Text = "ops" & "  (" & TimeAsHourMinSec(CInt(valByte) * C4_Memory(267)) & ")" 'that way the lable fits within the space
        End If
    End Sub
    ''' <summary>
    ''' Works like the inlet timeout handler, but stores the count at address 285.
    ''' </summary>
    Private Sub C4_ExhaustTimeoutNUD_ValueChanged(sender As System.Windows.Forms.NumericUpDown, e As System.EventArgs) Handles C4_ExhaustTimeoutNUD.ValueChanged
        If sender.Enabled Then
            C4_Memory(285) = CByte(C4_ExhaustTimeoutNUD.Value)
            C4_CQAddWrite(285, 1, EventHandlerTypes.CommsEvent.None, 1)
            C4_ExhaustTimeoutNUDUpdated()
        End If
    End Sub
    ''' <summary>
    ''' Works like C4_InletTimeoutNUDUpdated, including the multiplier at C4_Memory(267) and zero
    ''' shown as disabled.
    ''' </summary>
    Private Sub C4_ExhaustTimeoutNUDUpdated()
        Dim valByte As Byte = CByte(C4_ExhaustTimeoutNUD.Value)
        If valByte = 0 Then
            C4_ExhaustTimeoutLabel.Text = "(disabled)" 'that way the lable fits within the space
        Else
            C4_ExhaustTimeoutLabel.Text = "ops" & "  (" & TimeAsHourMinSec(CInt(valByte) * C4_Memory(267)) & ")" 'that way the lable fits within the space
        End If
    End Sub

    'Reservoir Failsafe Thresholds
    Private Sub FailsafeThresholdNUD_ValueChanged(sender As System.Windows.Forms.NumericUpDown, e As System.EventArgs) Handles FailsafeThresholdNUD.ValueChanged
        ' Static keeps DoIt between calls. It is cleared only while this handler writes the
        ' rounded value back, which stops the nested ValueChanged from storing and queueing a
        ' second time.
        Static DoIt As Boolean = True
        If sender.Enabled And DoIt Then
            With FailsafeThresholdNUD
                ' The threshold is stored in steps of 1/50. For example, 1.234 × 50 = 61.7, CByte
                ' rounds that to 62, and the control then shows 62 / 50 = 1.24. A byte limits the
                ' threshold to 5.1.
                Dim PBy As Byte = CByte(.Value * 50)
                DoIt = False
                ' Writing back puts the control exactly on a value the logger can hold, so the
                ' display matches the stored byte.
                .Value = PBy / 50
                DoIt = True
                C4_Memory(287) = PBy
                C4_CQAddWrite(287, 1, EventHandlerTypes.CommsEvent.None, 1)
            End With
        End If
    End Sub
    ''' <summary>
    ''' Runs only after the user confirms with Yes.
    ''' </summary>
    Private Sub ZeroReservoirButton_Click(sender As Object, e As System.EventArgs) Handles ZeroReservoirButton.Click
        If MsgBox("WARNING! Zeroing must only be done when there is no reservoir pressure." & vbNewLine & vbNewLine & "Are you sure you want to zero ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Zero Reservoir Value") = MsgBoxResult.Yes Then
            ' The current reading at PCYL becomes the stored zero at address 79.
            ' ReservoirScalingChanged then runs so the displayed values take the new zero into
            ' account.
            C4_Memory(79) = C4_Memory(PCYL)
            C4_CQAddWrite(79, 1, EventHandlerTypes.CommsEvent.None, 1)
            ReservoirScalingChanged()
        End If
    End Sub

    'Reservoir Full Scale
    Private Sub SaveFSButton_MouseEnter(sender As Object, e As System.EventArgs) Handles SaveFSButton.MouseEnter
        ' The tooltip names the scope the save will use, which depends on CurrentOptions.AllUsers.
        ToolTip1.SetToolTip(SaveFSButton, "Save full scale for " & IIf(CurrentOptions.AllUsers, "all users", "current user (" & Environment.UserName & ")"))
    End Sub
    ''' <summary>
    ''' Saves only the full-scale option, selected by its mask, and then disables the button. The
    ''' TextChanged handler enables it again only when the text differs from the saved value.
    ''' </summary>
    Private Sub SaveFSButton_Click(sender As Object, e As System.EventArgs) Handles SaveFSButton.Click
        CurrentOptions.ReservoirFullScale = ReservoirFullScaleComboBox.Text
        SaveOptions(SaveOptionsMasks.ReservoirFullScale)
        SaveFSButton.Enabled = False
    End Sub
    Private Sub ReservoirFullScaleComboBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles ReservoirFullScaleComboBox.TextChanged
        If ReservoirFullScaleComboBox.Enabled Then
            ReservoirScalingChanged()
            ' The button is enabled only while the typed full scale differs from the saved one.
            SaveFSButton.Enabled = (CurrentOptions.ReservoirFullScale <> ReservoirFullScaleComboBox.Text)
        End If
    End Sub

    'Valve Control Coefficients
    Private Sub C4_InletValveCoefficientNUD_ValueChanged(sender As System.Windows.Forms.NumericUpDown, e As System.EventArgs) Handles C4_InletValveCoefficientNUD.ValueChanged
        ' The valve coefficients and deadbands are stored as raw bytes with no scaling, at
        ' addresses 265, 266, 268 and 269.
        If sender.Enabled Then
            C4_Memory(265) = CByte(C4_InletValveCoefficientNUD.Value)
            C4_CQAddWrite(265, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub
    Private Sub C4_ExhaustValveCoefficientNUD_ValueChanged(sender As System.Windows.Forms.NumericUpDown, e As System.EventArgs) Handles C4_ExhaustValveCoefficientNUD.ValueChanged
        If sender.Enabled Then
            C4_Memory(266) = CByte(C4_ExhaustValveCoefficientNUD.Value)
            C4_CQAddWrite(266, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub
    Private Sub C4_InletValveDeadbandNUD_ValueChanged(sender As System.Windows.Forms.NumericUpDown, e As System.EventArgs) Handles C4_InletValveDeadbandNUD.ValueChanged
        If sender.Enabled Then
            C4_Memory(268) = CByte(C4_InletValveDeadbandNUD.Value)
            C4_CQAddWrite(268, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub
    Private Sub C4_ExhaustValveDeadbandNUD_ValueChanged(sender As System.Windows.Forms.NumericUpDown, e As System.EventArgs) Handles C4_ExhaustValveDeadbandNUD.ValueChanged
        If sender.Enabled Then
            C4_Memory(269) = CByte(C4_ExhaustValveDeadbandNUD.Value)
            C4_CQAddWrite(269, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub
    ''' <summary>
    ''' The reservoir and valve parameter sections show only while advanced settings are ticked. The
    ''' failsafe threshold panel additionally requires IsRegulo.
    ''' </summary>
    Private Sub C4_AdvancedSettingsCheckBox_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles C4_AdvancedSettingsCheckBox.CheckedChanged
        With C4_AdvancedSettingsCheckBox
            ReservoirPanel.Visible = .Checked
            C4_ValveParametersGroupBox.Visible = .Checked
            FailsafeThresholdPanel.Visible = .Checked And CurrentFeatures_C4.IsRegulo
        End With
    End Sub

    'Set Outlet Mode
    Private Sub VmaxNUD_ValueChanged(sender As System.Windows.Forms.NumericUpDown, e As System.EventArgs) Handles VmaxNUD.ValueChanged
        ' Pressure limits are converted to a byte through the Scaling(0) channel and then back, so
        ' the control shows the nearest value the byte can represent. The Static DoIt flag stops
        ' that write-back from repeating the work.
        Static DoIt As Boolean = True
        If sender.Enabled And DoIt Then
            With VmaxNUD
                Dim vMaxByte As Byte = BytePressureValue(Scaling(0), .Value)
                DoIt = False
                .Value = ScaledPressureValue(Scaling(0), vMaxByte)
                DoIt = True
                C4_Memory(VMAX) = vMaxByte
                C4_CQAddWrite(VMAX, 1, EventHandlerTypes.CommsEvent.None, 1)
                ' Making Vmax the minimum's upper limit keeps Vmin ≤ Vmax. If VminNUD currently
                ' holds more than the new maximum, NumericUpDown clamps it down, which raises
                ' VminNUD's own handler and stores the clamped value as well.
                VminNUD.Maximum = VmaxNUD.Value
                ' After a limit changes, the outlet target control is refreshed, and the parent
                ' editor is told when one is attached.
                C4_SetOutletTargetValueNUD()
                If EditCP_ParentObj IsNot Nothing Then EditCP_ParentObj.VmaxVminChanged()
            End With
        End If
    End Sub
    Private Sub VminNUD_ValueChanged(sender As System.Windows.Forms.NumericUpDown, e As System.EventArgs) Handles VminNUD.ValueChanged
        Static DoIt As Boolean = True
        If sender.Enabled And DoIt Then
            With VminNUD
                Dim vMinByte As Byte = BytePressureValue(Scaling(0), .Value)
                DoIt = False
                .Value = ScaledPressureValue(Scaling(0), vMinByte)
                DoIt = True
                C4_Memory(VMIN) = vMinByte
                C4_CQAddWrite(VMIN, 1, EventHandlerTypes.CommsEvent.None, 1)
                ' This is the mirror of the Vmax step: Vmin becomes the lower limit of VmaxNUD, so
                ' the two controls bound each other.
                VmaxNUD.Minimum = VminNUD.Value
                C4_SetOutletTargetValueNUD()
                If EditCP_ParentObj IsNot Nothing Then EditCP_ParentObj.VmaxVminChanged()
            End With
        End If
    End Sub
    ''' <summary>
    ''' The search starts at index 1, so entry 0 of ControlModeText never matches. The matching
    ''' index is cast directly to ControlMode, so the text array order must follow the enum values.
    ''' Unmatched text gives Unknown.
    ''' </summary>
    Private Function FindControlMode(cb As ComboBox) As ControlMode
        For Index As Integer = 1 To ControlModeText.Length - 1
            If cb.Text = ControlModeText(Index) Then Return CType(Index, ControlMode)
        Next
        Return ControlMode.Unknown
    End Function
    ''' <summary>
    ''' Works the same way against ProfileTypeText. Unmatched text gives ProfileType.None.
    ''' </summary>
    Private Function FindProfile(cb As ComboBox) As ProfileType
        For Index As Integer = 1 To ProfileTypeText.Length - 1
            If cb.Text = ProfileTypeText(Index) Then Return CType(Index, ProfileType)
        Next
        Return ProfileType.None
    End Function
    ''' <summary>
    ''' The checks run in priority order. A nonzero REMN means closed loop. Otherwise, with advanced
    ''' control and bit 0 of address 284 set, it is a flow mode. Otherwise it is a pressure mode. In
    ''' both flow and pressure modes, bytes 261 and 262 both zero mean the fixed variant. Among the
    ''' pressure profiles, bit 1 of CNTFLG picks flow-based rather than time-based.
    ''' </summary>
    Private Function GetOutletMode() As ControlMode
        If C4_Memory(REMN) > 0 Then
            ' This has a side effect: a REMN above 8 is clamped in memory and queued. For example,
            ' 12 becomes 8 and the mode is still ClosedLoop.
            If C4_Memory(REMN) > 8 Then C4_Memory(REMN) = 8 : C4_CQAddWrite(REMN, 1, EventHandlerTypes.CommsEvent.None, 1)
            Return ControlMode.ClosedLoop
        ElseIf CurrentFeatures_C4.AdvancedControl AndAlso (C4_Memory(284) And 1) > 0 Then
            If (C4_Memory(261) = 0) And (C4_Memory(262) = 0) Then
                Return ControlMode.FixedFlow
            Else
                'time flow profile
                Return ControlMode.TimeFlowProfile
            End If
        ElseIf (C4_Memory(261) = 0) And (C4_Memory(262) = 0) Then
            Return ControlMode.FixedPressure
        ElseIf (C4_Memory(CNTFLG) And 2) = 0 Then
            Return ControlMode.TimePressureProfile
        Else
            Return ControlMode.FlowPressureProfile
        End If
    End Function
    ''' <summary>
    ''' Everything optional is hidden first, so panels from the previously shown mode never stay
    ''' visible. Each mode then turns on only its own parts.
    ''' </summary>
    Private Sub C4_SetOutletModeUI()
        Dim AdvancedControl As Boolean
        OutletProfilePanel.Visible = False
        OutletAltProfilePanel.Visible = False
        C4_OutletAltProfileComboBox.Visible = False
        OutletAltProfileDisabledLabel.Visible = False
        AlarmDecayPanel.Visible = False
        AlarmDecaySettingsPanel.Visible = False
        AlarmDecayDisabledLabel.Visible = False
        TankLevelGroupBox.Visible = False
        TankLevelSettingsPanel.Visible = False
        TankLevelDisabledLabel.Visible = False
        ClosedLoopCommsGroupBox.Visible = False
        ControlResponseGroupBox.Visible = False
        FlowRegulationGroupBox.Visible = False
        C4_OutletProfile1PictureBox.Visible = False
        C4_OutletProfile2PictureBox.Visible = False
        ' This local flag, IsRegulo plus bit 7 of address 259, decides whether profile lists offer
        ' the single Daily2 entry or the Daily3 and M2 pair. It is separate from
        ' CurrentFeatures_C4.AdvancedControl, which gates the inset and alarm sections.
        AdvancedControl = CurrentFeatures_C4.IsRegulo And (C4_Memory(259) And &H80) > 0
        Select Case C4_OutletMode
            Case ControlMode.FixedPressure
                'this mode uses the built in program targets
                C4_OutletProfile = ProfileType.None
            Case ControlMode.TimePressureProfile, ControlMode.FlowPressureProfile
                OutletProfilePanel.Visible = True
                OutletProfileLabel.Text = "Base profile:"
                With C4_OutletProfileComboBox.Items
                    .Clear()
                    If C4_OutletMode = ControlMode.TimePressureProfile Then
                        If AdvancedControl Then
                            .Add(ProfileTypeText(ProfileType.Daily2))
                        Else
                            .Add(ProfileTypeText(ProfileType.Daily3))
                            .Add(ProfileTypeText(ProfileType.M2))
                        End If
                    Else
                        .Add(ProfileTypeText(ProfileType.Flow))
                    End If
                    C4_OutletProfileComboBox.SelectedIndex = IIf((.Count > 1) And (C4_OutletProfile = ProfileType.Daily2), 1, 0)
                End With
                If CurrentFeatures_C4.AdvancedControl Then
                    OutletAltProfilePanel.Visible = True
                    OutletAltProfileLabel.Text = "Inset profile:"
                    ' Three bits of address 20571 enable optional features: bit 1 the inset
                    ' profile, bit 0 alarm decay, and bit 4 tank level. Each disabled feature
                    ' shows its "disabled" label instead of its settings.
                    If (C4_Memory(20571) And 2) > 0 Then
                        C4_OutletAltProfileComboBox.Visible = True
                        With C4_OutletAltProfileComboBox.Items
                            .Clear()
                            .Add(ProfileTypeText(ProfileType.None))
                            If C4_OutletMode = ControlMode.TimePressureProfile Then
                                .Add(ProfileTypeText(ProfileType.Flow))
                            ElseIf AdvancedControl Then
                                .Add(ProfileTypeText(ProfileType.Daily2))
                            Else
                                .Add(ProfileTypeText(ProfileType.Daily3))
                                .Add(ProfileTypeText(ProfileType.M2))
                            End If
                            If C4_OutletAltProfile = ProfileType.None Then
                                C4_OutletAltProfileComboBox.SelectedIndex = 0
                            Else
                                ' Because None occupies index 0 here, the stored alternate profile
                                ' is selected at index 1, or at index 2 for Daily2 when the list
                                ' has more than two entries.
                                C4_OutletAltProfileComboBox.SelectedIndex = IIf((.Count > 2) And (C4_OutletAltProfile = ProfileType.Daily2), 2, 1)
                            End If
                        End With
                    Else
                        OutletAltProfileDisabledLabel.Visible = True
                    End If
                    If C4_ModemAlwaysOnCapable Then
                        AlarmDecayPanel.Visible = True
                        If (C4_Memory(20571) And 1) > 0 Then
                            AlarmDecayNUD.Value = C4_Memory(302)
                            AlarmDecaySettingsPanel.Visible = True
                            ControlResponseGroupBox.Visible = True
                            CRDecrementPanel.Visible = False
                        Else
                            AlarmDecayDisabledLabel.Visible = True
                            ' When alarm decay is not enabled, a nonzero value at 302 is cleared
                            ' and queued so the logger does not keep it.
                            If C4_Memory(302) > 0 Then C4_Memory(302) = 0 : C4_CQAddWrite(302, 1, EventHandlerTypes.CommsEvent.None, 1)
                        End If
                        TankLevelGroupBox.Visible = True
                        If (C4_Memory(20571) And 16) > 0 Then
                            TankLevelTimeoutNUD.Value = C4_Memory(311)
                            TankLevelSettingsPanel.Visible = True
                        Else
                            TankLevelDisabledLabel.Visible = True
                            If C4_Memory(310) > 0 Then C4_Memory(310) = 0 : C4_CQAddWrite(310, 1, EventHandlerTypes.CommsEvent.None, 1)
                        End If
                    End If
                End If
            Case ControlMode.ClosedLoop
                OutletProfilePanel.Visible = True
                OutletProfileLabel.Text = "Fallback profile:"
                With C4_OutletProfileComboBox.Items
                    .Clear()
                    If AdvancedControl Then
                        .Add(ProfileTypeText(ProfileType.Daily2))
                    Else
                        .Add(ProfileTypeText(ProfileType.Daily3))
                        .Add(ProfileTypeText(ProfileType.M2))
                    End If
                    ' Flow is appended last for IsRegulo. It therefore sits at index 1 after the
                    ' single Daily2 entry, or at index 2 after Daily3 and M2, which is what the
                    ' selection below picks.
                    If CurrentFeatures_C4.IsRegulo Then .Add(ProfileTypeText(ProfileType.Flow))
                    If CurrentFeatures_C4.IsRegulo And (C4_OutletProfile = ProfileType.Flow) Then
                        C4_OutletProfileComboBox.SelectedIndex = IIf(AdvancedControl, 1, 2)
                    Else
                        C4_OutletProfileComboBox.SelectedIndex = IIf((.Count > 1) And (C4_OutletProfile = ProfileType.Daily2), 1, 0)
                    End If
                End With
                ClosedLoopCommsGroupBox.Visible = True
                ModuloNumberPanel.Visible = CurrentFeatures_C4.IsModulo
                ' LowPointsNUD shows REMN, with 1 in place of 0. Entering closed loop from another
                ' mode therefore starts at one point.
                LowPointsNUD.Value = IIf(C4_Memory(REMN) = 0, 1, C4_Memory(REMN))
                LowPointsNUD.Enabled = True
                ControlResponseGroupBox.Visible = True
                CRDecrementPanel.Visible = True
            Case ControlMode.FixedFlow, ControlMode.TimeFlowProfile
                'fixed flow or TFP
                If C4_OutletMode = ControlMode.TimeFlowProfile Then 'TFP
                    OutletProfilePanel.Visible = True
                    OutletProfileLabel.Text = "Base profile:"
                    With C4_OutletProfileComboBox.Items
                        .Clear()
                        If AdvancedControl Then
                            .Add(ProfileTypeText(ProfileType.Daily2))
                        Else
                            .Add(ProfileTypeText(ProfileType.Daily3))
                            .Add(ProfileTypeText(ProfileType.M2))
                        End If
                        C4_OutletProfileComboBox.SelectedIndex = IIf((.Count > 1) And (C4_OutletProfile = ProfileType.Daily2), 1, 0)
                    End With
                Else
                    'fixed flow
                    C4_OutletProfile = ProfileType.None
                End If
                OutletAltProfilePanel.Visible = True
                OutletAltProfileLabel.Text = "Failsafe profile:"
                C4_OutletAltProfileComboBox.Visible = True
                With C4_OutletAltProfileComboBox.Items
                    .Clear()
                    ' M3 is always the first failsafe choice, so index 0 always exists.
                    .Add(ProfileTypeText(ProfileType.M3))   'This represents an open valve
                    If AdvancedControl Then
                        If C4_OutletMode = ControlMode.FixedFlow Then .Add(ProfileTypeText(ProfileType.Daily2))
                    Else
                        .Add(ProfileTypeText(ProfileType.Daily3))  'Daily flow for TFP, usually smaller than base flow. for fixed flow, usually lower pressure than base pressure
                        .Add(ProfileTypeText(ProfileType.M2)) 'min pressure for TFP,   for fixed flow, this prevents the flow from being open (a vacuum)
                    End If
                    ' Index 0 is chosen when the byte at 295 is below 254 or the list holds only
                    ' M3. For example, with 295 = 254 and the Daily3/M2 list, the stored alternate
                    ' profile picks index 1, or index 2 for Daily2.
                    If (C4_Memory(295) < 254) Or (.Count = 1) Then
                        C4_OutletAltProfileComboBox.SelectedIndex = 0
                    Else
                        C4_OutletAltProfileComboBox.SelectedIndex = IIf(.Count > 2 And C4_OutletAltProfile = ProfileType.Daily2, 2, 1)
                    End If
                End With
                FlowRegulationGroupBox.Visible = True
                ' A sampling interval of zero is replaced by 1 in memory and queued before the
                ' control is loaded, so the control never receives 0 from here.
                If C4_Memory(293) = 0 Then C4_Memory(293) = 1 : C4_CQAddWrite(293, 1, EventHandlerTypes.CommsEvent.None, 1)
                FlowRegSamplingIntervalNUD.Value = C4_Memory(293)
                FlowRegScalerNUD.Value = C4_Memory(294)
                UpdateFlowRegMaxFlow()
        End Select
        'set outlet profiles (common)
        Select Case C4_OutletMode
            Case ControlMode.TimePressureProfile
                C4_OutletProfile1PictureBox.Visible = True
            Case ControlMode.FlowPressureProfile
            Case ControlMode.ClosedLoop 'XT4_ClosedLoopMode
            Case ControlMode.FixedFlow 'XT4_FixedFlowMode
            Case ControlMode.TimeFlowProfile 'XT4_TimeFlowProfileMode
        End Select
        ' Only FlowPressureProfile, ClosedLoop and TimeFlowProfile make the second profile picture
        ' visible here. TimeFlowProfile plots flow against time, and the others label the Y axis
        ' with pressure.
        Select Case C4_OutletMode
            Case ControlMode.TimePressureProfile 'K4_TimeProfileMode
                Me.C4_OutletProfile2PictureBox.Image = My.Resources.X_Flow_Transparent
                Me.C4_OutletProfile2YLabel.Text = "P"
            Case ControlMode.FlowPressureProfile 'K4_FlowProfileMode
                Me.C4_OutletProfile2YLabel.Text = "P"
                Me.C4_OutletProfile2PictureBox.Image = My.Resources.X_Flow_Transparent
                Me.C4_OutletProfile2PictureBox.Visible = True
            Case ControlMode.ClosedLoop 'XT4_ClosedLoopMode
                Me.C4_OutletProfile2YLabel.Text = "P"
                Me.C4_OutletProfile2PictureBox.Visible = True
            Case ControlMode.FixedFlow 'XT4_FixedFlowMode
            Case ControlMode.TimeFlowProfile 'XT4_TimeFlowProfileMode  'PictureProfile always on.  TFP mode doesn't exist in K4
                Me.C4_OutletProfile2PictureBox.Image = My.Resources.X_Time_Transparent
                Me.C4_OutletProfile2YLabel.Text = "F"
                Me.C4_OutletProfile2PictureBox.Visible = True
        End Select
        DisplayLowPoint1Label()
        DisplayLowPoint2Label()
        C4_OutletTargetPanel.Visible = False
        ' In a Disabled mode the target panel stays hidden. Otherwise the editable target appears
        ' only for FixedPressure, and every other mode shows a read-only label.
        If C4_OutletMode <> ControlMode.Disabled Then  'K4
            C4_OutletTargetPanel.Visible = True
            C4_OutletTargetValueNUD.Visible = (C4_OutletMode = ControlMode.FixedPressure)
            C4_OutletTargetUnitsLabel.Visible = (C4_OutletMode = ControlMode.FixedPressure)
            C4_OutletTargetValueLabel.Visible = (C4_OutletMode <> ControlMode.FixedPressure)
        End If
        DisplayOutletOffsetPanel()
        C4_FlowTargetPanel.Visible = False
        Select Case C4_OutletMode
            ' The flow target is editable only in FixedFlow. TimeFlowProfile shows a label, which
            ' is cleared here.
            Case ControlMode.FixedFlow, ControlMode.TimeFlowProfile
                C4_FlowTargetPanel.Visible = True
                C4_FlowTargetValueNUD.Visible = (C4_OutletMode = ControlMode.FixedFlow)
                C4_FlowTargetUnitsLabel.Visible = (C4_OutletMode = ControlMode.FixedFlow)
                C4_FlowTargetValueLabel.Visible = (C4_OutletMode = ControlMode.TimeFlowProfile)
                C4_FlowTargetValueLabel.Text = ""
        End Select
        With Scaling(2)
            ' The first flow panel depends on the channel type of Scaling(2), not on the mode. The
            ' second flow panel shows only in the two flow modes.
            C4_Flow1Panel.Visible = (.ChannelType = ChType.Count) Or
                (.ChannelType = ChType.Event_LoRes) Or (.ChannelType = ChType.Event_HiRes)
        End With
        C4_Flow2Panel.Visible = (C4_OutletMode = ControlMode.FixedFlow) Or
            (C4_OutletMode = ControlMode.TimeFlowProfile)
    End Sub
    ''' <summary>
    ''' This is the reverse of GetOutletMode. REMN is nonzero only for ClosedLoop, and it takes the
    ''' low-point count. Bit 0 of 284 is set only for the flow modes. Writing REMN = 0 in every
    ''' other mode is what stops GetOutletMode from returning ClosedLoop.
    ''' </summary>
    Private Sub C4_SetOutletModeInLogger()
        Dim P As Byte = 0
        ' Only bit 0 is cleared, so other bits of 284 survive. These include bit 1, which
        ' C4_GetInletMode reads.
        Dim V As Byte = CByte(C4_Memory(284) And &HFE)
        Select Case C4_OutletMode
            Case ControlMode.ClosedLoop 'PV
                P = CByte(LowPointsNUD.Value)
            Case ControlMode.FixedFlow, ControlMode.TimeFlowProfile 'Advanced constant flow flag
                V = V Or &H1
            Case ControlMode.FixedPressure
            Case ControlMode.TimePressureProfile 'K4_TimeProfileMode
            Case ControlMode.FlowPressureProfile 'K4_FlowProfileMode
        End Select
        ' Values are written and queued only when they differ from memory, so an unchanged mode
        ' adds nothing to the write queue.
        If P <> C4_Memory(REMN) Then
            C4_Memory(REMN) = P : C4_CQAddWrite(REMN, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
        ' Address 284 is written only with the AdvancedControl feature, the same condition under
        ' which GetOutletMode reads its bit 0.
        If CurrentFeatures_C4.AdvancedControl Then
            If V <> C4_Memory(284) Then
                C4_Memory(284) = V : C4_CQAddWrite(284, 1, EventHandlerTypes.CommsEvent.None, 1)
            End If
        End If
        'set the profile numbers for the current analogue control mode
        If GetControlProfile(0) <> C4_OutletProfile Then
            SetControlProfileInLogger(0, C4_OutletProfile)
        End If
        If GetControlProfile(1) <> C4_OutletAltProfile Then
            SetControlProfileInLogger(1, C4_OutletAltProfile)
        End If
    End Sub
    ''' <summary>
    ''' Bit 1 of address 284 turns inlet control on. With the bit set, the inlet profile then
    ''' chooses between fixed pressure (None) and a time profile.
    ''' </summary>
    Private Function C4_GetInletMode() As ControlMode
        If (C4_Memory(284) And 2) > 0 Then
            If C4_InletProfile = ProfileType.None Then Return ControlMode.FixedPressure Else Return ControlMode.TimePressureProfile
        Else
            Return ControlMode.Disabled
        End If
    End Function
End Class
