Imports System.IO.Ports
Imports VB = Microsoft.VisualBasic


Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter


    'C4 Control Panel
    Private Sub UpdateAveragingTimelabel()
        Dim AveragingValue As Int16

        AveragingValue = Convert.ToInt16(AveragingNUD.Value)

        If AveragingValue = 0 Then
            AveragingValue = 1
        End If

        AveragingTimeLabel.Text = "samples   (" + IIf(CurrentFeatures_C4.IsRegulo, CStr(AveragingValue), (AveragingValue / 10).ToString("0.0")) + " secs)"


    End Sub

    Private Sub AlarmDecayNUD_ValueChanged(sender As Object, e As System.EventArgs) Handles AlarmDecayNUD.ValueChanged
        With AlarmDecayNUD
            If Not .Enabled Then Return
            If C4_Memory(302) = .Value Then Return

            'Manually check pending Outlet Sustain or Tank Level to prevent when enabling from the OFF state...
            If CheckAlarmDecayAndTankLevel() OrElse CheckAlarmDecayAndInletSustain() Then
                .Value = 0
            Else
                C4_Memory(302) = Convert.ToByte(.Value)
                C4_CQAddWrite(302, 1, EventHandlerTypes.CommsEvent.None, 1)
                DisplayLowPoint2Label()
                DisplayOutletOffsetPanel()
            End If
        End With
    End Sub

    Private Sub CheckProfileAllocations()
        'If a profile has been selected for more than one function, display a warning message and disable 'controlling' until resolved.

        Dim s1(2) As Integer
        Dim s2(2) As Integer
        Dim w1(2) As Integer
        Dim WarningPictureBoxes() As PictureBox = {OutletProfileWarningPictureBox, OutletAltProfileWarningPictureBox, InletProfileWarningPictureBox}
        Dim d() As Integer
        Dim OK As Boolean

        'Outlet Profiles...
        If ((C4_OutletMode = ControlMode.CircularProfile) _
            OrElse (C4_OutletMode = ControlMode.NormalProfile) _
            OrElse (C4_OutletMode = ControlMode.DoublePressure) _
            OrElse (C4_OutletMode = ControlMode.TimeFlowProfile)) Then
            Select Case C4_OutletProfile
                Case ProfileType.Daily1
                    s1(0) = 1
                Case ProfileType.Daily2
                    s2(0) = 1
                Case ProfileType.Weekly
                    w1(0) = 1
            End Select
        End If

        If ((C4_OutletMode = ControlMode.DoublePressure) _
            OrElse (C4_OutletMode = ControlMode.NormalProfile) _
            OrElse (C4_OutletMode = ControlMode.FlowPressureProfile) _
            OrElse (C4_OutletMode = ControlMode.DualZones)) Then
            Select Case C4_OutletAltProfile
                Case ProfileType.Daily1
                    s1(1) = 1
                Case ProfileType.Daily2
                    s2(1) = 1
                Case ProfileType.Weekly
                    w1(1) = 1
            End Select
        End If

        'Inlet Profiles...
        If C4_InletMode = ControlMode.TimePressureProfile Then
            Select Case C4_InletProfile
                Case ProfileType.Daily1
                    s1(2) = 1
                Case ProfileType.Daily2
                    s2(2) = 1
                Case ProfileType.Weekly
                    w1(2) = 1
            End Select
        End If

        ReDim d(2)
        OK = False

        If s1.Sum > 1 Then
            WarningProfile = ProfileType.Daily1
            d = s1
        ElseIf s2.Sum > 1 Then
            WarningProfile = ProfileType.Daily2
            d = s2
        ElseIf w1.Sum > 1 Then
            WarningProfile = ProfileType.Weekly
            d = w1
        Else
            OK = True
        End If

        For i = 0 To 2
            WarningPictureBoxes(i).Visible = d(i) > 0
        Next

        If C4_Controlling Then Return

        C4_StartStopControlButton.Enabled = OK


    End Sub

    Private Sub ProfilesWarningPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InletProfileWarningPictureBox.Click, OutletProfileWarningPictureBox.Click, OutletAltProfileWarningPictureBox.Click
        'Message box to show which profile is under consideration... See Subs 'CheckForAlarms' and 'CheckProfileAllocations'

        MsgBox(ProfileTypeText(WarningProfile) + " profile is allocated to more than one function." & vbNewLine & "Control cannot be started.", MsgBoxStyle.Exclamation)

    End Sub

    Private Function CheckAlarmDecayAndInletSustain() As Boolean
        'Advantic 1.31

        Dim OutletPT As Boolean
        Dim PendingOutletMode As Subroutines.ControlMode
        Dim OutletPTOneTime As Boolean
        Dim InletMode As Subroutines.ControlMode

        'Choose between pending Outlet mode (if being changed) or current (if Inlet only)...
        OutletPT = (C4_OutletMode = ControlMode.TimePressureProfile) Or (C4_OutletMode = ControlMode.FlowPressureProfile)
        PendingOutletMode = FindControlMode(C4_OutletModeComboBox)
        OutletPTOneTime = (PendingOutletMode = ControlMode.TimePressureProfile) Or (PendingOutletMode = ControlMode.FlowPressureProfile)
        InletMode = FindControlMode(InletModeComboBox)

        'Warn user if both are selected and ask to confirm...
        If (CurrentFeatures_C4.AdvancedControl) AndAlso ((C4_Memory(20571) And &H5) = &H5) AndAlso (((AlarmDecayNUD.Value > 0) And (Not (InletMode = ControlMode.Disabled)) And (Not OutletPT) And (OutletPTOneTime)) _
            Or ((OutletPT) And (AlarmDecayNUD.Value > 0) And (C4_InletMode = ControlMode.Disabled) And (Not (InletMode = ControlMode.Disabled))) _
            Or ((OutletPT) And (Not (InletMode = ControlMode.Disabled)) And (C4_Memory(302) = 0) And (AlarmDecayNUD.Value > 0))) Then
            If MsgBox("Alarm Decay and Inlet Sustain are being enabled simultaneously. Sustaining the Inlet takes priority over regulating the Outlet, which can result in persistent alarms from the low point. Any incoming alarms will be ignored by the Regulo while actively sustaining the Inlet." & vbNewLine & "Proceed?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question) = MsgBoxResult.No Then Return True
            Return False
        Else
            Return False
        End If
    End Function

    Private Function CheckAlarmDecayAndTankLevel() As Boolean
        'Advantic 1.30

        'Warn user if both are enabled...
        If (CurrentFeatures_C4.AdvancedControl) AndAlso ((C4_Memory(20571) And &H11) = &H11) AndAlso ((AlarmDecayNUD.Value > 0) And (TankLevelFillOffsetNUD.Value > 0)) Then
            MsgBox("Alarm Decay and Tank Level Control cannot be enabled simultaneously.", MsgBoxStyle.Exclamation)
            Return True
        Else
            Return False
        End If
    End Function

    Private Function CheckClosedLoopAndInletSustain() As Boolean
        If ((CurrentFeatures_C4.AdvancedControl) AndAlso ((C4_Memory(20571) And &H4) > 0)) AndAlso (FindControlMode(C4_OutletModeComboBox) = ControlMode.ClosedLoop And (Not (FindControlMode(InletModeComboBox) = ControlMode.Disabled))) Then
            MsgBox("Closed Loop and Inlet Sustain cannot be enabled simultaneously.", MsgBoxStyle.Exclamation)
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub C4_SetControlNUDsAndUnits()

        Dim Res As Double 'Minimum change in displayed value that also results in a change in Regulo Register (resolution).
        Dim t As Boolean = False

        Res = Resolution(1, Scaling(0))  'Use Ch.0 - Outlet pressure/temperature...

        'VMIN and VMAX - Absolute minimum and maximum pressure and minimum distance between them...
        While ScaledPressureValue(Scaling(0), C4_Memory(VMIN)) < 0
            C4_Memory(VMIN) += 1
            t = True 'Only write the minimum that we have to!
        End While
        If t Then
            C4_CQAddWrite(VMIN, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If

        'Just in case VMIN and VMAX are now too close (only possible with recording offset feature enabled)...
        If C4_Memory(VMIN) > C4_Memory(VMAX) Then
            C4_Memory(VMAX) = C4_Memory(VMIN)
            C4_CQAddWrite(VMAX, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If

        With VminNUD
            .Enabled = False 'Stop the control event handlers firing on more than one function until all are set...
            .DecimalPlaces = Scaling(0).Decimals
            .Increment = Res
            .Minimum = 0
            .Maximum = ScaledPressureValue(Scaling(0), C4_Memory(VMAX))
            .Value = ScaledPressureValue(Scaling(0), C4_Memory(VMIN))

            .Enabled = True
        End With
        VminUnitsLabel.Text = Scaling(0).Unit


        With VmaxNUD
            .Enabled = False 'Stop the control event handlers firing on more than one function until all are set...
            .DecimalPlaces = Scaling(0).Decimals
            .Increment = Res
            .Minimum = ScaledPressureValue(Scaling(0), C4_Memory(VMIN))
            .Maximum = ScaledPressureValue(Scaling(0), 254)
            .Value = ScaledPressureValue(Scaling(0), C4_Memory(VMAX))
            .Enabled = True
        End With
        VmaxUnitsLabel.Text = Scaling(0).Unit

        C4_SetOutletTargetValueNUD()
        C4_SetOutletThresholdNUD()

        'Advantic 1.31
        If CurrentFeatures_C4.AdvancedControl Then

            'Mainly for Advantic, but General too...
            SetInletTargetValueNUD()
            SetInletThresholdNUD()

            'Advantic 1.10 Flow Control
            SetFlowTargetValueNUD()
            SetFlowThresholdNUD()
            UpdateFlowRegMaxFlow()

            'Flow Regulation Failsafe Pressure...
            With FlowRegFailsafePressureNUD
                .Enabled = False 'Stop the control event handlers firing on more than one function until all are set...
                .DecimalPlaces = Scaling(0).Decimals
                .Increment = Res
                .Minimum = ScaledPressureValue(Scaling(0), 0)
                .Maximum = ScaledPressureValue(Scaling(0), 253)
                If C4_Memory(295) < 254 Then .Value = ScaledPressureValue(Scaling(0), C4_Memory(295))
                .Enabled = True
            End With
            FlowRegFailsafePressureUnitsLabel.Text = Scaling(0).Unit

            'Bypass Valve Headloss...
            If (Scaling(0).OutputRange = Scaling(1).OutputRange) And (Scaling(0).InputRange = Scaling(1).InputRange) And (Scaling(0).Unit = Scaling(1).Unit) Then
                With BypassValveHeadlossNUD
                    .Enabled = False 'Stop the control event handlers firing on more than one function until all are set...
                    .DecimalPlaces = Scaling(0).Decimals
                    .Increment = Res
                    .Minimum = 0
                    .Maximum = (255 * Res)
                    .Value = (C4_Memory(303) * Res)
                    .Enabled = True
                End With
                BypassValveHeadlossUnitsLabel.Text = Scaling(0).Unit
                BypassValvePanel.Visible = True
                BypassValveDisableLabel.Visible = False
            Else
                If C4_Memory(303) > 0 Then
                    C4_Memory(303) = 0
                    C4_CQAddWrite(303, 1, EventHandlerTypes.CommsEvent.None, 1)
                End If
                BypassValvePanel.Visible = False
                BypassValveDisableLabel.Visible = True
            End If

            With OutletProtectionThresholdNUD
                .Enabled = False 'Stop the control event handlers firing on more than one function until all are set...
                .DecimalPlaces = Scaling(0).Decimals
                .Increment = Res
                .Minimum = 0
                .Maximum = (255 * Res)
                .Value = (C4_Memory(309) * Res)
                .Enabled = True
            End With
            OutletProtectionUnitsLabel.Text = Scaling(0).Unit

            'Advantic 1.30 - Tank Level Control
            'Offset NUD
            With TankLevelFillOffsetNUD
                .Enabled = False 'Stop the control event handlers firing on more than one function until all are set...
                .DecimalPlaces = Scaling(0).Decimals
                .Increment = Res
                .Minimum = 0
                .Maximum = (255 * Res)
                .Value = (C4_Memory(310) * Res)
                .Enabled = True
            End With
            TankLevelUnitsLabel.Text = Scaling(0).Unit

            If C4_Memory(20569) = 5 Then
                'Highest pressure helps set Inlet Protection when Outlet is Flow Regulated
                Dim y As Short
                For y = 0 To 7
                    If C4_Memory(184 + y) = 5 Then Exit For
                Next y
                If y < 8 Then
                    With Scaling(y)
                        Dim z As Short
                        z = Math.Round((.InputOffset - ((.OutputOffset * .InputRange) / .OutputRange)))
                        z = IIf(z > 254, 254, IIf(z < 0, 0, z))
                        If C4_Memory(312) <> z Then   'Advantic 1.0 Maximum profile pressure.
                            C4_Memory(312) = z
                            C4_CQAddWrite(312, 1, EventHandlerTypes.CommsEvent.None, 1)
                        End If
                    End With
                End If
            End If
        End If
    End Sub

    Private Sub SetInletTargetValueNUD()
        Dim Res As Double

        Res = Resolution(1, Scaling(1))

        With C4_InletTargetValueNUD
            .Enabled = False 'Stop the control event handlers firing on more than one function until all are set...
            .DecimalPlaces = Scaling(1).Decimals
            .Increment = Res
            .Minimum = ScaledPressureValue(Scaling(1), 0)
            .Maximum = ScaledPressureValue(Scaling(1), 254)
            .Value = ScaledPressureValue(Scaling(1), C4_Memory(305))
            .Enabled = True
        End With
        C4_InletTargetUnitsLabel.Text = Scaling(1).Unit
    End Sub

    Private Sub SetInletThresholdNUD()
        Dim Res As Double
        Res = Resolution(1, Scaling(1))

        With C4_InletThresholdNUD
            .Enabled = False 'Stop the control event handlers firing on more than one function until all are set...
            .DecimalPlaces = Scaling(1).Decimals
            .Increment = Res
            .Minimum = 0
            .Maximum = (255 * Res)
            .Value = (C4_Memory(306) * Res)
            .Enabled = True
        End With
        C4_InletThresholdUnitsLabel.Text = Scaling(1).Unit
    End Sub

    Private Sub C4_InletTargetValueNUD_ValueChanged(sender As System.Object, e As System.EventArgs) Handles C4_InletTargetValueNUD.ValueChanged
        Static ready As Boolean = True 'Cleared while the value is written back. Stops potential loops!

        With C4_InletTargetValueNUD
            If (.Enabled) And (ready) Then
                Dim setValue As Byte = BytePressureValue(Scaling(1), .Value)
                ready = False
                .Value = ScaledPressureValue(Scaling(1), setValue)
                ready = True

                If C4_Memory(305) <> setValue Then
                    C4_Memory(305) = setValue
                    C4_CQAddWrite(305, 1, EventHandlerTypes.CommsEvent.None, 1)
                End If
            End If
        End With
    End Sub

    Private Sub C4_InletThresholdNUD_ValueChanged(sender As System.Object, e As System.EventArgs) Handles C4_InletThresholdNUD.ValueChanged
        Static ready As Boolean = True 'Cleared while the value is written back. Stops potential loops!

        With C4_InletThresholdNUD
            If (.Enabled) And (ready) Then
                Dim Res As Double = Resolution(1, Scaling(1)) 'Minimum change in displayed value that also results in a change in Regulo Register (resolution).
                Dim setValue As Byte = .Value / Res
                ready = False
                .Value = setValue * Res
                ready = True

                If C4_Memory(306) <> setValue Then
                    C4_Memory(306) = setValue
                    C4_CQAddWrite(306, 1, EventHandlerTypes.CommsEvent.None, 1)
                End If
            End If
        End With
    End Sub

    Private Sub C4_SetOutletTargetValueNUD()
        'Update the target value NUD to the correct resolution and values...

        Dim ch As Short
        Dim setValue As Byte

        ch = GetControlFeedbackChannel() 'Control feedback channel - Pressure or Temperature...

        With C4_OutletTargetValueNUD
            .Enabled = False 'Stop the ValueChanged event handler firing on more than one function until both/all are set...
            .DecimalPlaces = Scaling(ch).Decimals
            Dim Res As Double = Resolution(1, Scaling(ch)) 'Minimum change in displayed value that also results in a change in Regulo Register (resolution).
            .Increment = Res

            setValue = C4_Memory(263)

            If ch = 0 Then
                .Minimum = ScaledPressureValue(Scaling(0), C4_Memory(VMIN))
                .Maximum = ScaledPressureValue(Scaling(0), C4_Memory(VMAX))
                'Advantic 1.11 - Check if Pressure setpoint is within new limits.
                If setValue < C4_Memory(VMIN) Then
                    setValue = C4_Memory(VMIN)
                ElseIf C4_Memory(263) > C4_Memory(VMAX) Then
                    setValue = C4_Memory(VMAX)
                End If
            Else
                .Minimum = ScaledPressureValue(Scaling(ch), 0)
                .Maximum = ScaledPressureValue(Scaling(ch), 255)
            End If

            .Value = ScaledPressureValue(Scaling(ch), setValue)
            If C4_Memory(263) <> setValue Then
                C4_Memory(263) = setValue
                C4_CQAddWrite(263, 1, EventHandlerTypes.CommsEvent.None, 1)
            End If

            .Enabled = True
        End With
        'Set the units label...
        C4_OutletTargetUnitsLabel.Text = Scaling(ch).Unit

    End Sub

    Private Sub C4_SetOutletThresholdNUD()
        Dim ch As Short

        ch = GetControlFeedbackChannel() 'Control feedback channel - Pressure or Temperature...

        With C4_OutletThresholdNUD
            .Enabled = False 'Stop the ValueChanged event handler firing on more than one function until both/all are set...
            .DecimalPlaces = Scaling(ch).Decimals
            Dim Res As Double = Resolution(1, Scaling(ch)) 'Minimum change in displayed value that also results in a change in Regulo Register (resolution).
            .Increment = Res
            .Minimum = 0
            .Maximum = (255 * Res)
            .Value = (C4_Memory(264) * Res)
            .Enabled = True
        End With
        'Set the units label...
        C4_OutletThresholdUnitsLabel.Text = Scaling(ch).Unit

    End Sub

    Private Function GetControlFeedbackChannel() As Short
        If CurrentFeatures_C4.AdvancedControl Then
            If (C4_Memory(20569) = 5) AndAlso ((C4_Memory(284) And &H4) > 0) Then
                For ch = 0 To 7
                    If C4_Memory(184 + ch) = 5 Then Return ch
                Next ch
            End If
        End If
        Return 0
    End Function

    Private Sub C4_OutletTargetValueNUD_ValueChanged(sender As System.Object, e As System.EventArgs) Handles C4_OutletTargetValueNUD.ValueChanged
        Static ready As Boolean = True 'Cleared while the value is written back. Stops potential loops!

        With C4_OutletTargetValueNUD
            If (.Enabled) And (ready) Then
                Dim ch As Short = GetControlFeedbackChannel() 'Control feedback channel - Pressure or Temperature...

                Dim setValue As Byte = BytePressureValue(Scaling(ch), .Value)
                ready = False
                .Value = ScaledPressureValue(Scaling(ch), setValue)
                ready = True

                If C4_Memory(263) <> setValue Then
                    C4_Memory(263) = setValue
                    C4_CQAddWrite(263, 1, EventHandlerTypes.CommsEvent.None, 1)
                End If


            End If
        End With
    End Sub

    Private Sub C4_OutletThresholdNUD_ValueChanged(sender As System.Object, e As System.EventArgs) Handles C4_OutletThresholdNUD.ValueChanged
        Static ready As Boolean = True 'Cleared while the value is written back. Stops potential loops!

        With C4_OutletThresholdNUD
            If (.Enabled) And (ready) Then

                Dim ch As Short = GetControlFeedbackChannel() 'Control feedback channel - Pressure or Temperature...

                Dim Res As Double = Resolution(1, Scaling(ch)) 'Minimum change in displayed value that also results in a change in Regulo Register (resolution).
                Dim setValue As Byte = .Value / Res
                ready = False
                .Value = setValue * Res
                ready = True

                If C4_Memory(264) <> setValue Then
                    C4_Memory(264) = setValue
                    C4_CQAddWrite(264, 1, EventHandlerTypes.CommsEvent.None, 1)
                End If
            End If
        End With
    End Sub

    Private Sub SetFlowTargetValueNUD()
        With C4_FlowTargetValueNUD
            .Enabled = False 'Stop the control event handlers firing on more than one function until all are set...
            .DecimalPlaces = Scaling(2).RateDecimals
            Dim Res As Double = RegulatedFlowResolution()
            .Increment = Res
            .Minimum = 0
            .Maximum = (253 * Res)
            .Value = (C4_Memory(296) * Res)
            .Enabled = True
        End With
        C4_FlowTargetUnitsLabel.Text = Scaling(2).RateUnit
    End Sub

    Private Sub SetFlowThresholdNUD()
        With C4_FlowThresholdNUD
            .Enabled = False 'Stop the control event handlers firing on more than one function until all are set...
            .DecimalPlaces = Scaling(2).RateDecimals
            Dim Res As Double = RegulatedFlowResolution()
            .Increment = Res
            .Minimum = 0
            .Maximum = (253 * Res)
            .Value = (C4_Memory(297) * Res)
            .Enabled = True
        End With
        C4_FlowThresholdUnitsLabel.Text = Scaling(2).RateUnit
    End Sub

    Private Sub C4_FlowTargetValueNUD_ValueChanged(sender As System.Object, e As System.EventArgs) Handles C4_FlowTargetValueNUD.ValueChanged
        Static ready As Boolean = True 'Cleared while the value is written back. Stops potential loops!

        With C4_FlowTargetValueNUD
            If (.Enabled) And (ready) Then
                Dim Res As Double = RegulatedFlowResolution()
                Dim setValue As Byte = .Value / Res
                ready = False
                .Value = setValue * Res
                ready = True
                If C4_Memory(296) <> setValue Then
                    C4_Memory(296) = setValue
                    C4_CQAddWrite(296, 1, EventHandlerTypes.CommsEvent.None, 1)
                End If
            End If
        End With

    End Sub


End Class
