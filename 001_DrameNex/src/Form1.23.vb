' Pressure-control-tab logic that keeps a cached byte image of the logger (C4_Memory) and the form
' in step. The profile routines encode which control profile each of three slots uses as a
' two-byte word, decode it back, and queue changed bytes with C4_CQAddWrite. The display routines
' show or hide labels, panels and valve images from the current modes, feature flags and memory
' bytes. The profile editor is kept as a single shared window in EditCP_ParentObj. The
' warning-label handlers flip status bits in memory while the simulation runs and queue each
' change with the C4_MPCIND event.
Imports DrameNex.Subroutines

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    ''' <summary>
    ''' Shared tooltip text for the low point labels and their transmitter images.
    ''' </summary>
    Private Const VIEWALARMSRECEIVED As String = "View Alarms Received"

    Friend WithEvents C4_LowPoint2Label As System.Windows.Forms.Label
    Friend WithEvents LowPoint1Label As System.Windows.Forms.Label
    Friend WithEvents C4_LowPoint2TransmitterPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C4_LowPoint1TransmitterPictureBox As System.Windows.Forms.PictureBox


#Region " Pressure Tab Code "

    'Pressure Control Tab Code

    '*************************************************************
    '*** Logger Control Profile Subroutines *************************
    '*** 1. C4_SetInletModeUI() ***********************************
    '*** 2. C4_SetInletModeInLogger() ******************************
    '*** 3. EditControlProfile() ***********************************
    '*** 4. SetControlProfileInLogger ******************************
    '*** 5. GetControlProfile ***************************************
    '*************************************************************

    Private Sub C4_SetInletModeUI()
        'if the current inlet mode is either FP or ITP, ensure the profile box's profile is same as logger selected for inlet mode
        'if inlet mode is ITP, InletProfileComboBox is visible

        InletProfilePanel.Visible = False
        ' The list is rebuilt on each call; without clearing it, repeated calls would append
        ' duplicate profile names.
        InletProfileComboBox.Items.Clear()

        ' Bit 7 of byte 259 marks the weekly format, but it only counts when the IsRegulo feature
        ' is present; GetControlProfile applies the same test.
        Dim IsRegulo As Boolean = (CurrentFeatures_C4.IsRegulo And (C4_Memory(259) And &H80) > 0)
        Dim InletItems As Windows.Forms.ComboBox.ObjectCollection

        'Set the inlet profile selected to the logger's profile, and make the inlet profile page active
        Select Case C4_InletMode
            Case ControlMode.FixedPressure
                ' Fixed pressure uses no profile, so C4_SetInletModeInLogger will then store a
                ' zero word in the inlet slot.
                C4_InletProfile = ProfileType.None
            Case ControlMode.TimePressureProfile
                InletProfilePanel.Visible = True
                InletItems = InletProfileComboBox.Items
                ' Weekly-format loggers offer only Weekly; others offer Daily1 then Daily2. For a
                ' non-weekly logger whose inlet profile is Daily2, the count is 2 and index 1 is
                ' chosen; with one item, index 0 is always chosen.
                If IsRegulo Then
                    InletItems.Add(ProfileTypeText(ProfileType.Weekly))
                Else
                    InletItems.Add(ProfileTypeText(ProfileType.Daily1))
                    InletItems.Add(ProfileTypeText(ProfileType.Daily2))
                End If
                'if Daily2 profile is affected, list will have 2 items so we choose Daily2 only when appropriate
                InletProfileComboBox.SelectedIndex = CInt(IIf(InletItems.Count > 1 And C4_InletProfile = ProfileType.Daily2, 1, 0))
                InletItems = Nothing
        End Select

        'Make active page visible
        C4_InletProfilePictureBox.Visible = False
        ' Both are hidden first, so a Disabled mode, which the Select below skips, leaves them
        ' hidden.
        C4_InletTargetPanel.Visible = False
        Select Case C4_InletMode
            Case ControlMode.FixedPressure, ControlMode.TimePressureProfile
                C4_InletProfilePictureBox.Visible = (C4_InletMode = ControlMode.TimePressureProfile)
                C4_InletTargetPanel.Visible = True
                ' Fixed pressure shows the editable value and its units; profile mode swaps them
                ' for a read-only value label, which is cleared here.
                C4_InletTargetValueNUD.Visible = (C4_InletMode = ControlMode.FixedPressure)
                C4_InletTargetUnitsLabel.Visible = (C4_InletMode = ControlMode.FixedPressure)
                C4_InletTargetValueLabel.Visible = (C4_InletMode = ControlMode.TimePressureProfile)
                C4_InletTargetValueLabel.Text = ""
        End Select

    End Sub
    Private Sub C4_SetInletModeInLogger()
        ' Works on a copy of byte 284, so the byte is only changed and sent when the mode changes
        ' its bit 1.
        Dim b As Byte = C4_Memory(284)

        'get the inlet mode from form and set it in the logger
        Select Case C4_InletMode
            Case ControlMode.Disabled
                'disable inlet control profile
                b = CByte(b And (Not &H2))
            Case ControlMode.FixedPressure, ControlMode.TimePressureProfile
                'enable inlet control profile
                b = CByte(b Or &H2)
        End Select

        ' Without AdvancedControl, byte 284 is left as it was; only the profile slot below is
        ' updated.
        If CurrentFeatures_C4.AdvancedControl = True Then
            If b <> C4_Memory(284) Then
                C4_Memory(284) = b
                C4_CQAddWrite(284, 1, CommsEvent.None, 1)
            End If
        End If

        'set inlet profile in logger
        If GetControlProfile(2) <> C4_InletProfile Then
            SetControlProfileInLogger(2, C4_InletProfile)
        End If

    End Sub
    Private Sub DisplayLowPoint1Label()
        If C4_OutletMode = ControlMode.ClosedLoop Then
            ' Weekly-format loggers get a hand cursor and tooltip; the others get an empty tooltip
            ' string, which clears any earlier one.
            LowPoint1Label.Cursor = CType(IIf(CurrentFeatures_C4.IsRegulo, Cursors.Hand, Cursors.Default), Cursor)
            ToolTip1.SetToolTip(LowPoint1Label, CStr(IIf(CurrentFeatures_C4.IsRegulo, VIEWALARMSRECEIVED, "")))
            ToolTip1.SetToolTip(C4_LowPoint1TransmitterPictureBox, CStr(IIf(CurrentFeatures_C4.IsRegulo, VIEWALARMSRECEIVED, "")))
            LowPoint1Label.Visible = True
        Else
            LowPoint1Label.Visible = False
        End If
    End Sub
    Private Sub DisplayLowPoint2Label()
        ' Hidden by default; it is shown only in the two flow profile modes, with AdvancedControl,
        ' when byte 302 or byte 310 is nonzero.
        C4_LowPoint2Label.Visible = False
        Select Case C4_OutletMode
            Case ControlMode.TimeFlowProfile, ControlMode.FlowPressureProfile
                If CurrentFeatures_C4.AdvancedControl Then
                    If C4_Memory(302) > 0 Or C4_Memory(310) > 0 Then
                        ToolTip1.SetToolTip(C4_LowPoint2Label, VIEWALARMSRECEIVED)
                        ToolTip1.SetToolTip(C4_LowPoint2TransmitterPictureBox, VIEWALARMSRECEIVED)
                        C4_LowPoint2Label.Visible = True
                    End If
                End If
        End Select
    End Sub
    Private Sub DisplayOutletOffsetPanel()
        '*** Outlet Tank Fill Offset
        OutletOffsetPanel.Visible = False
        Select Case C4_OutletMode
            Case ControlMode.FlowPressureProfile, ControlMode.TimeFlowProfile
                If CurrentFeatures_C4.AdvancedControl Then
                    ' A flow alarm needs bit 0 of byte 20571 and a nonzero byte 302; a pressure
                    ' alarm needs bit 4 and a nonzero byte 310. If both hold, the label reads as
                    ' the flow alarm.
                    Dim nzFlowAlarm As Boolean = (C4_Memory(20571) And 1) > 0 AndAlso C4_Memory(302) > 0
                    Dim nzPressureAlarm As Boolean = (C4_Memory(20571) And 16) > 0 AndAlso C4_Memory(310) > 0
                    If nzFlowAlarm Or nzPressureAlarm Then
                        OutletOffsetPanel.Visible = True
                        OutletOffsetPanel.BackColor = Color.Transparent
                        C4_OutletOffsetLabel.Text = CStr(IIf(nzFlowAlarm, "Alarm offset:", "Tank Fill Offset:"))
                        OutletOffsetValueLabel.Text = ""
                        C4_OutletOffsetTimeLabel.Text = ""
                    End If
                End If
        End Select
    End Sub
    Private Sub DisplayBypassValve()
        ' The bypass image and label are shown only when AdvancedControl is present and byte 303
        ' is nonzero.
        If CurrentFeatures_C4.AdvancedControl AndAlso C4_Memory(303) > 0 Then
            C4_BypassValvePictureBox.Visible = True
            C4_BypassValveLabel.Visible = True
        Else
            C4_BypassValvePictureBox.Visible = False
            C4_BypassValveLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Decodes a slot's word by matching it against fixed codes and codes derived from the count in
    ''' byte 259. With a count of 4: Daily1 is 64000 or 64512-720=63792; Daily2 is 64256 or
    ''' 64512-360=64152; Weekly is 64512-2520=61992. Any unmatched word gives None.
    ''' </summary>
    Private Function GetControlProfile(ByVal cp As Short) As Subroutines.ProfileType
        'Return profile type of specified profile (0=alt, 1=outlet, 2=inlet)
        Dim ibg As UShort
        Dim byteD As Byte
        Dim IsRegulo As Boolean
        Dim w As UShort
        Select Case cp
            Case 0
                ibg = 261
            Case 1
                ibg = 291
            Case 2
                ibg = 307
            Case Else
                GetControlProfile = ProfileType.None
                Exit Function
        End Select
        ' The word is stored high byte first, the same order SetControlProfileInLogger writes it.
        w = CUShort(C4_Memory(CInt(ibg)) * 256 + C4_Memory(CInt(ibg) + 1))
        byteD = C4_Memory(259)
        ' Only weekly-format loggers have bit 7 masked off; otherwise the full byte is used as the
        ' count.
        IsRegulo = (CurrentFeatures_C4.IsRegulo And (byteD And &H80) > 0)  'bit 7 set means "weekly" format is used
        If IsRegulo Then
            byteD = CByte(byteD And &H7F)
        End If
        ' A zero count is read as 1 so the divisions below can never divide by zero.
        If byteD = 0 Then byteD = 1
        Select Case w
            Case 64000, CUShort(64512 - 2880 \ byteD)
                GetControlProfile = ProfileType.Daily1
            Case 64256, CUShort(64512 - 1440 \ byteD)
                GetControlProfile = ProfileType.Daily2
            Case 64512
                GetControlProfile = ProfileType.Flow
            Case CUShort(64512 - 10080 \ byteD)
                GetControlProfile = ProfileType.Weekly
            Case Else
                GetControlProfile = ProfileType.None
        End Select
        ' Alt slot: Flow counts only while bit 1 of CNTFLG is set, and any other profile only
        ' while it is clear. Weekly must also agree with the weekly-format flag, so a daily code
        ' on a weekly-format logger reads as None.
        If cp = 0 Then
            If GetControlProfile = ProfileType.Flow Then
                If (C4_Memory(CNTFLG) And 2) = 0 Then GetControlProfile = ProfileType.None 'not enabled
            Else
                If (C4_Memory(CNTFLG) And 2) > 0 Then GetControlProfile = ProfileType.None 'enabled
                If GetControlProfile = ProfileType.Weekly AndAlso Not IsRegulo Then GetControlProfile = ProfileType.None
                If GetControlProfile <> ProfileType.Weekly AndAlso IsRegulo Then GetControlProfile = ProfileType.None
            End If
        ElseIf cp = 1 Then
            ' In FixedFlow or TimeFlowProfile, a byte 295 value below 254 overrides the decoded
            ' word and reports Fixed; SetControlProfileInLogger stores 254 for any other profile.
            If (C4_OutletMode = ControlMode.FixedFlow) Or (C4_OutletMode = ControlMode.TimeFlowProfile) Then   'Fixed
                If C4_Memory(295) < 254 Then GetControlProfile = ProfileType.Fixed
            End If
        End If
    End Function
    ''' <summary>
    ''' Encodes a profile into the slot's word, the inverse of GetControlProfile; slot numbers
    ''' outside 0–2 are ignored.
    ''' </summary>
    Private Sub SetControlProfileInLogger(ByVal cp As Short, ByVal profile As Subroutines.ProfileType)
        Dim ibg As UShort
        Dim w As UShort
        Dim byteD As Byte
        If cp < 0 Or cp > 2 Then Exit Sub
        ' Bit 1 of CNTFLG is cleared up front, so only a Flow profile sets it again.
        If cp = 0 Then C4_Memory(CNTFLG) = CByte(C4_Memory(CNTFLG) And CByte(&HFD))  'enable to not use flow profile
        w = CUShort(0)
        ' None and Fixed both encode as 0; Fixed is told apart only through byte 295 for the
        ' outlet slot.
        If profile = ProfileType.None Or profile = ProfileType.Fixed Then
            w = CUShort(0)
        ElseIf profile = ProfileType.Flow Then
            If cp = 0 Then C4_Memory(CNTFLG) = CByte(C4_Memory(CNTFLG) Or &H2)  'allow use of flow profile
            w = CUShort(64512)
        Else
            ' The count uses the low seven bits, with zero read as 1, matching the decoder so the
            ' division cannot fail.
            byteD = CByte(C4_Memory(259) And &H7F) 'start with clearing indicator of "weekly" format
            If byteD = 0 Then byteD = 1
            If profile = ProfileType.Weekly Then 'instead of Daily1 or Daily2 profiles
                C4_Memory(259) = CByte(C4_Memory(259) Or &H80)  'set indicator to define profile as "weekly" format
                w = CUShort(64512 - 10080 \ byteD)
            Else
                C4_Memory(259) = CByte(C4_Memory(259) And &H7F)  'clear indicator to define profile as "weekly" format
                ' With 6 or more per day, the fixed codes 64000 and 64256 are used. Below that,
                ' the code is computed; for example, Daily2 with a count of 3 gives
                ' 64512-1440\3=64032.
                If byteD >= 6 Then
                    w = CUShort(IIf(profile = ProfileType.Daily1, 64000, 64256))
                Else
                    'less than 6 sps per day
                    w = CUShort(64512 - IIf(profile = ProfileType.Daily1, 2880, 1440) \ byteD)
                End If
            End If
        End If
        Select Case cp
            Case 0
                ibg = 261
            Case 1
                ibg = 291
            Case 2
                ibg = 307
        End Select
        ' Written high byte first to match how GetControlProfile reads the word.
        C4_Memory(CInt(ibg)) = CByte(w \ 256)
        C4_Memory(CInt(ibg) + 1) = CByte(w And 255)
        ' For the alt slot, the queued writes start at CNTFLG and at byte 259, so the flag bits
        ' and the weekly-format bit go out with the word. Weekly-format loggers use one 5-byte
        ' write; others use a 1-byte and a 4-byte write.
        If cp = 0 Then
            If CurrentFeatures_C4.IsRegulo Then
                C4_CQAddWrite(CNTFLG, 5, CommsEvent.None, 1)
            Else
                C4_CQAddWrite(CNTFLG, 1, CommsEvent.None, 1)
                C4_CQAddWrite(259, 4, CommsEvent.None, 1)
            End If
        Else
            ' Outlet and inlet slot words are only sent when AdvancedControl is present; without
            ' it, the change stays in C4_Memory.
            If CurrentFeatures_C4.AdvancedControl And cp >= 1 Then
                C4_CQAddWrite(ibg, 2, CommsEvent.None, 1)
                If (cp = 1) Then
                    If (C4_OutletMode = ControlMode.FixedFlow) Or (C4_OutletMode = ControlMode.TimeFlowProfile) Then 'update system to use fixed flow or no fixed flow
                        ' For Fixed, an existing value below 254 is kept, and otherwise it is
                        ' seeded from VMIN. Any other profile stores 254. A write is queued only
                        ' when the byte changes.
                        Dim tempvar As Byte = C4_Memory(295)
                        If (profile = ProfileType.Fixed) Then
                            'if fixed and not yet set, use vmin
                            If tempvar >= 254 Then tempvar = C4_Memory(VMIN)
                        Else
                            'else not fixed, set to 254
                            tempvar = 254
                        End If
                        If tempvar <> C4_Memory(295) Then
                            C4_Memory(295) = tempvar
                            C4_CQAddWrite(295, 1, CommsEvent.None, 1)
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only one editor window is kept. If it exists, it is just brought forward here without
    ''' changing profile, while the picture-box handlers call ShowProfile first.
    ''' </summary>
    Private Sub EditControlProfile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditControlProfileToolStripMenuItem.Click
        'Show the Control Profile editor

        If EditCP_ParentObj IsNot Nothing Then
            EditCP_ParentObj.Activate()
        Else
            EditCP_ParentObj = New EditCP_Parent
            EditCP_ParentObj.FocusProfile = C4_OutletProfile
            EditCP_ParentObj.Show()
        End If
    End Sub
    Private Sub InletProfilePictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles C4_InletProfileXLabel.Click, C4_InletProfilePictureBox.Click, C4_InletProfileYLabel.Click
        'Show the Inlet Control Profile editor
        If EditCP_ParentObj IsNot Nothing Then
            EditCP_ParentObj.ShowProfile(C4_InletProfile)
            EditCP_ParentObj.Activate()
        Else
            EditCP_ParentObj = New EditCP_Parent
            EditCP_ParentObj.FocusProfile = C4_InletProfile
            EditCP_ParentObj.Show()
        End If
    End Sub
    Private Sub OutletProfile1PictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles C4_OutletProfile1PictureBox.Click, C4_OutletProfile1XLabel.Click, C4_OutletProfile1YLabel.Click
        'Show the Control Profile editor
        Dim profile As Subroutines.ProfileType = CType(IIf(C4_OutletMode = ControlMode.TimePressureProfile, C4_OutletProfile, C4_OutletAltProfile), Subroutines.ProfileType)
        If EditCP_ParentObj IsNot Nothing Then
            EditCP_ParentObj.ShowProfile(profile)
            EditCP_ParentObj.Activate()
        Else
            EditCP_ParentObj = New EditCP_Parent
            EditCP_ParentObj.FocusProfile = profile
            EditCP_ParentObj.Show()
        End If
    End Sub
    Private Sub OutletProfile2PictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles C4_OutletProfile2PictureBox.Click, C4_OutletProfile2XLabel.Click, C4_OutletProfile2YLabel.Click
        'Show the Control Profile editor
        Dim profile As Subroutines.ProfileType = CType(IIf(C4_OutletMode = ControlMode.TimePressureProfile, C4_OutletAltProfile, C4_OutletProfile), Subroutines.ProfileType)
        If EditCP_ParentObj IsNot Nothing Then
            EditCP_ParentObj.ShowProfile(profile)
            EditCP_ParentObj.Activate()
        Else
            EditCP_ParentObj = New EditCP_Parent
            EditCP_ParentObj.FocusProfile = profile
            EditCP_ParentObj.Show()
        End If
    End Sub
    '*********************************************************************
    '*** END OF  Logger control profile Subroutines *************************
    '*********************************************************************

    '*********************************************************************
    '*** Pressure control tab event handlers *****************************
    '*********************************************************************

    Private Sub PumpTimeoutWarningLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles C4_PumpTimeoutWarningLabel.Click
        ' Acts only while the simulation runs and the tab has been read. It toggles PMPONT between
        ' 0 and the reload value. With PMPTMX=5, a value of 5 becomes 0 and a value of 0 becomes
        ' 5. A zero PMPTMX is treated as 1 here, and only the display is set to 0.1.
        If Simu_Running And PressureControlTabRead = TabState.Available Then
            Dim newreload As Byte = C4_Memory(PMPTMX)
            If newreload = 0 Then
                newreload = 1
                PumpTimeoutNUD.Value = 0.1D
            End If
            If C4_Memory(PMPONT) >= newreload Then
                C4_Memory(PMPONT) = 0
            Else
                C4_Memory(PMPONT) = newreload
            End If
            'flag indicator for change
            C4_CQAddWrite(PMPONT, 1, CommsEvent.C4_MPCIND, 1)
        End If
    End Sub
    Private Sub LowPointTimeoutWarningLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles C4_LowPointTimeoutWarningLabel.Click
        If Simu_Running And PressureControlTabRead = TabState.Available Then
            If C4_OutletMode = ControlMode.ClosedLoop Then
                ' Xor flips bit 3, so each click alternates the closed-loop low point warning on
                ' and off.
                C4_Memory(QCLFL) = CByte(C4_Memory(QCLFL) Xor &H8)
                'flag indicator for change
                C4_CQAddWrite(QCLFL, 1, CommsEvent.C4_MPCIND, 1)
            End If
        End If
    End Sub
    Private Sub InletValveTimeoutWarningLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles C4_InletValveTimeoutWarningLabel.Click
        If Simu_Running And PressureControlTabRead = TabState.Available Then
            ' Each click flips bit 2 of byte 129; the exhaust handler below flips bit 3 of the
            ' same byte.
            C4_Memory(129) = CByte(C4_Memory(129) Xor &H4)
            'flag indicator for change
            C4_CQAddWrite(129, 1, CommsEvent.C4_MPCIND, 1)
        End If
    End Sub
    Private Sub ExhaustValveTimeoutWarningLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles C4_ExhaustValveTimeoutWarningLabel.Click
        If Simu_Running And PressureControlTabRead = TabState.Available Then
            C4_Memory(129) = CByte(C4_Memory(129) Xor &H8)
            'flag indicator for change
            C4_CQAddWrite(129, 1, CommsEvent.C4_MPCIND, 1)
        End If
    End Sub
    Private Sub FlowTimeoutWarningLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles C4_FlowTimeoutWarningLabel.Click
        If Simu_Running And PressureControlTabRead = TabState.Available Then
            If C4_OutletMode = ControlMode.FlowPressureProfile Or C4_OutletMode = ControlMode.FixedFlow Or C4_OutletMode = ControlMode.TimeFlowProfile Then
                ' Toggled only in the three flow-based outlet modes; each click flips bit 3 of
                ' byte 284.
                C4_Memory(284) = CByte(C4_Memory(284) Xor &H8)
                'flag indicator for change
                C4_CQAddWrite(284, 1, CommsEvent.C4_MPCIND, 1)
            End If
        End If
    End Sub
    Private Sub OutletProtectionWarningLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles C4_OutletProtectionWarningLabel.Click
        If Simu_Running And PressureControlTabRead = TabState.Available Then
            ' Each click flips bit 6 of byte 284, in any outlet mode.
            C4_Memory(284) = CByte(C4_Memory(284) Xor &H40)
            'flag indicator for change
            C4_CQAddWrite(284, 1, CommsEvent.C4_MPCIND, 1)
        End If
    End Sub
    ''' <summary>
    ''' Measurand and input columns are always refreshed for the channel. Control units, target
    ''' values and the live profile view are refreshed only when the pressure settings are affected.
    ''' </summary>
    Private Sub ScalingChanged_C4_PresConTab(ByVal thischannel As Short, ByVal updatepressuresettings As Boolean)
        C4_PTabUpdate(LVColumnType.Measurand, thischannel, False)
        C4_PTabUpdate(LVColumnType.Inputs, thischannel, False)
        If updatepressuresettings Then
            C4_SetControlNUDsAndUnits()
            C4_PTabUpdate(LVColumnType.TargetValue, thischannel, False)
            CPLiveUpdate()
        End If
    End Sub

#End Region 'Pressure Tab 
End Class
