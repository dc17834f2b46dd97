' Backs the channels tab and the clocked output tab of the logger form. OffsetChannels turns a
' user-entered reading into new scaling offsets, stores them as notepad text and as raw offset
' bytes, and shifts the pressure-control limits to match. The other handlers copy dialog, combo
' and picker values into the C4_Memory mirror and queue C4_CQAddWrite with an address and a byte
' count. The call carries no data, so the mirror byte is always set before the write is queued.
' The clocked output routines blank the tab, then fill it from mirror bytes, and a once-a-minute
' tick redraws the phase graphs.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    ' Clocked Output Tab
    Dim CO1Grabbed As Boolean
    ''' <summary>
    ''' Set when the tab is filled: true when bit 64 of C4_Memory(472) is clear. CO2Inverted uses
    ''' bit 128 of the same byte.
    ''' </summary>
    Dim CO1Inverted As Boolean
    ''' <summary>
    ''' Both grabbed flags are cleared whenever Clear_C4_ClockedOutputTab runs.
    ''' </summary>
    Dim CO2Grabbed As Boolean       ' Moving a phase
    Dim CO2Inverted As Boolean
    ''' <summary>
    ''' Both test-mode flags are reset by Clear_C4_ClockedOutputTab, which then also calls the
    ''' matching stop routine.
    ''' </summary>
    Dim CO1InTestMode As Boolean
    Dim CO2InTestMode As Boolean

    ' Clocked output tab
    Dim C4_LoggerClockRead As Boolean

    ''' <summary>
    ''' Holds the mapping dialog only while it is shown modally, and is set back to Nothing when the
    ''' dialog closes.
    ''' </summary>
    Dim ChannelMappingObj As ChannelMappingForm

    ''' <summary>
    ''' neweditvalue is the reading the user wants the current live input to show. A first pass
    ''' makes sure every channel flagged in ChannelsToOffset has a live reading. A second pass
    ''' derives the new output offset, its notepad text and its raw offset byte. Nothing is written
    ''' until all waits finish, so a cancel or a disconnect during a wait leaves every channel
    ''' unchanged.
    ''' </summary>
    Private Sub OffsetChannels(ByVal neweditvalue As String)
        Dim maxAlarmChannel As Short
        Dim i As Integer
        Dim newvalue As Double
        Dim buffer() As Byte
        Dim senselen As Short
        Dim reclen As Short

        ' When completed properly, a write to Value will appear as a read, updating the buffer and linking the other channel tabs together

        ' First check Pressure block is updated
        If CurrentFeatures_C4.PressureControl Then
            ' The pressure block must be current before the limits in it are shifted. Messages are
            ' pumped until the tab state is Available, and the method quits quietly if the logger
            ' goes away.
            ReadParametersForTab(RPFT.PressureControlTab)
            While PressureControlTabRead <> TabState.Available
                My.Application.DoEvents()
                If Not LoggerAttached Then Exit Sub
            End While
        End If

        ' Clearing the flag here means only a cancel raised during this method's waits aborts it.
        C4_CancelInput = False
        ' Channels that already have automatic live input skip this pass and use their existing
        ' CTabLiveInputValue.
        For i = 0 To 7
            If ChannelsToOffset(i) Then
                If AutomaticLiveInput(i) = 0 Then
                    If CTabLiveInputState(i) = LIstate.Possible Then
                        ' Start live input if it has not already been started
                        buffer = {73, CByte(49 + i)}
                        ' The second command byte is 49 + i, so channel 3 sends 52. The state
                        ' moves to Waiting and the persistence timer restarts, so the comms side
                        ' fills in a fresh value.
                        CommsQueue_AddCommand(buffer, EventHandlerTypes.CommsEvent.None, 1)
                        CTabLiveInputState(i) = LIstate.Waiting
                        LiveInputPersistTimer(i) = 0
                        Call ChannelsTabLVUpdateColumn(3, CShort(i), True)
                    End If
                    ' Both FreshValue and StaleValue end the wait, so a stale reading is accepted
                    ' as the basis for the offset.
                    While (CTabLiveInputState(i) <> LIstate.FreshValue) And (CTabLiveInputState(i) <> LIstate.StaleValue)
                        My.Application.DoEvents()
                        If C4_CancelInput Or Not LoggerAttached Then Exit Sub
                    End While
                End If
            End If
        Next i

        ' Calculate maximum alarm channel (for pressure control - remember highest one is tide channel)
        maxAlarmChannel = -1
        ' maxAlarmChannel stays -1 unless advanced control is on and byte 20569 is 5. It then
        ' becomes the first channel whose byte at 184 + index is 5. If no channel matches, the For
        ' loop leaves it at 8, which matches no channel.
        If CurrentFeatures_C4.AdvancedControl Then
            If C4_Memory(20569) = 5 Then
                For maxAlarmChannel = 0 To 7
                    If C4_Memory(184 + maxAlarmChannel) = 5 Then Exit For
                Next
            End If
        End If

        ' Calculate the new value to write to the Value field
        For i = 0 To 7

            ' Second pass: compute and store the offsets for every flagged channel.
            If ChannelsToOffset(i) Then
                Dim notepadfield As NotepadClass.Field

                ' newvalue is the output offset that makes the live input display neweditvalue.
                ' senselen is the change in raw input units. Example: InputOffset 10, InputRange
                ' 200, OutputRange 100, live input 110, target 20: newvalue = 20 - 100 * 0.5 =
                ' -30. With an old OutputOffset of 0, senselen = 30 * 2 = 60.
                With Scaling(i)
                    ' Notepad field (i, 2) holds the output offset as text.
                    notepadfield = C4_LoggerNotepad.ScalingFields(i, 2)

                    ' Generate a new value
                    newvalue = Val(neweditvalue) - (CTabLiveInputValue(i) - .InputOffset) * .OutputRange / .InputRange

                    ' Now calculate the equivalent in Value field units
                    senselen = CShort((.OutputOffset - newvalue) * .InputRange / .OutputRange)
                End With

                ' If offset has changed, update notepad (Value field updated later in code below)
                If newvalue <> Scaling(i).OutputOffset Then
                    ' The number is formatted in the current culture, then its decimal separator
                    ' is swapped for a period, so the notepad always stores a period. reclen below
                    ' is the number of extra characters compared with the text already in the
                    ' field.
                    Dim newtext As String = CStr(newvalue)
                    newtext = newtext.Replace(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")

                    ' Check notepad has room for new text
                    ' Store extra length required in reclen
                    reclen = CShort(Len(newtext) - Len(C4_LoggerNotepad.GetValueText(notepadfield)))

                    ' If more space is needed, shorten the number if possible by removing excess digits
                    ' Preference is to keep the number exponent - remove least significant digits
                    If reclen > 0 Then
                        ' Get location of decimal
                        Dim decplace As Short = CShort(InStr(newtext, ".", CompareMethod.Binary))

                        ' If decplace > 0 Then number has a decimal point
                        If decplace > 0 Then
                            ' invalplace is the position of the exponent marker "E", or 0 when
                            ' there is none.
                            Dim invalplace As Short = CShort(InStr(newtext, "E", CompareMethod.Binary))

                            If invalplace > 0 Then
                                ' Truncate to shorten number
                                If CShort(invalplace - decplace) >= reclen Then
                                    ' Digits just before the exponent are dropped and the exponent
                                    ' is kept. Example: "1.23456E-05" with decplace 2, invalplace
                                    ' 8 and reclen 2 becomes Left(..., 5) & "E-05" = "1.234E-05".
                                    ' The digits are truncated, not rounded.
                                    newtext = Strings.Left(newtext, (invalplace - 1) - reclen) & Mid$(newtext, invalplace)
                                    reclen = 0
                                End If

                            Else    ' Number has no exponent
                                ' Len - decplace + 1 counts the characters from the point to the
                                ' end. Example: "12.34567" gives 6, so reclen 3 is allowed and
                                ' yields "12.34".
                                If (Len(newtext) - decplace + 1) >= reclen Then
                                    newtext = Strings.Left(newtext, Len(newtext) - reclen)
                                    reclen = 0
                                End If
                            End If
                        End If

                        ' If unsuccessful in shortening number, post an error message and don't write anything to the ADC value
                        If reclen > 0 Then
                            ' Here the text cannot be shortened enough. The notepad is left alone,
                            ' and zeroing senselen stops the pressure-control limits below from
                            ' being shifted.
                            MsgBox("Insufficient space in notepad field to store offset for this value." & vbCr & "Logger may require a different configuration file.", MsgBoxStyle.Exclamation)
                            senselen = 0
                        End If
                    End If

                    ' Update notepad with new offset if enough space
                    If reclen <= 0 Then
                        ' Only reached when the text fits. The notepad is marked changed and
                        ' ScalingChanged runs before Scaling(i) is read again below.
                        C4_LoggerNotepad.SetValueText(notepadfield, newtext)

                        ' Indicate notepad has changed
                        IndicateNotepadChanged()
                        ScalingChanged(-1S, False)
                    End If
                End If

                With Scaling(i)
                    ' reclen is reused as the raw offset byte. Example: InputOffset 10,
                    ' OutputOffset -30, InputRange 200, OutputRange 100 gives 10 + 60 = 70.
                    reclen = CShort(.InputOffset - .OutputOffset * .InputRange / .OutputRange)
                End With
                ' Clamped to 0..254, so 300 becomes 254 and -5 becomes 0.
                reclen = CShort(IIf(reclen > 254, 254, IIf(reclen < 0, 0, reclen)))

                ' On this model only channel 0 (byte 65) and channel 1 (byte 67) have an offset
                ' byte. Other channels write nothing here.
                If CurrentFeatures_C4.IsRegulo Then

                    If i = 0S Then
                        C4_Memory(65) = CByte(reclen)
                        C4_CQAddWrite(65, 1S, EventHandlerTypes.CommsEvent.None, 1)

                    ElseIf i = 1S Then
                        C4_Memory(67) = CByte(reclen)
                        C4_CQAddWrite(67, 1S, EventHandlerTypes.CommsEvent.None, 1)

                    End If

                ElseIf CurrentFeatures_C4.IsMetrolog And i = 0S Then
                    ' Version \ 100 takes the hundreds, so 150 gives 1 and 250 gives 2, which
                    ' write byte 385. Other versions write nothing here.
                    Select Case CurrentFeatures_C4.Version \ 100S
                        Case 1, 2
                            C4_Memory(385) = CByte(reclen)
                            C4_CQAddWrite(385, 1S, EventHandlerTypes.CommsEvent.None, 1)
                        Case 3

                    End Select
                End If

                ' Inlet/Outlet only update Value if not using live input, and offset is non zero
                If CurrentFeatures_C4.PressureControl Then
                    ' Channel 0 offset goes to byte 260 and is queued only when it differs from
                    ' the mirror.
                    If i = 0S Then
                        With Scaling(0S)
                            If C4_Memory(260) <> reclen Then
                                C4_Memory(260) = CByte(reclen)
                                C4_CQAddWrite(260, 1S, EventHandlerTypes.CommsEvent.None, 1)
                            End If
                        End With

                        ' senselen is non-zero only when the offset really moved and the notepad
                        ' write succeeded.
                        If senselen <> 0S Then
                            Dim UpperLimit As Short
                            ' When advanced control is on and bit 4 of byte 284 is set, byte 263
                            ' is instead shifted in the maxAlarmChannel branch. The two-byte write
                            ' covers 263 and 264.
                            If Not (CurrentFeatures_C4.AdvancedControl AndAlso (C4_Memory(284) And 4) > 0) Then
                                ' Example: byte 263 = 100 with senselen 60 gives 160. Results are
                                ' clamped to 0..254 before the Byte conversion.
                                UpperLimit = C4_Memory(263) + senselen
                                C4_Memory(263) = CByte(IIf(UpperLimit < 0, 0, IIf(UpperLimit > 254, 254, UpperLimit)))
                                C4_CQAddWrite(263, 2S, EventHandlerTypes.CommsEvent.None, 1)
                            End If

                            ' VMAX and VMIN move by the same amount, but only one two-byte write
                            ' from VMAX is queued. So VMIN is sent only if it is the byte after
                            ' VMAX.
                            UpperLimit = C4_Memory(VMAX) + senselen
                            C4_Memory(VMAX) = CByte(IIf(UpperLimit < 0, 0, IIf(UpperLimit > 254, 254, UpperLimit)))
                            UpperLimit = C4_Memory(VMIN) + senselen
                            C4_Memory(VMIN) = CByte(IIf(UpperLimit < 0, 0, IIf(UpperLimit > 254, 254, UpperLimit)))
                            C4_CQAddWrite(VMAX, 2S, EventHandlerTypes.CommsEvent.None, 1)
                            ' The numeric controls, the target column and the live display are
                            ' refreshed to show the shifted limits.
                            C4_SetControlNUDsAndUnits()
                            C4_PTabUpdate(LVColumnType.TargetValue, CShort(i), False)
                            Call CPLiveUpdate()
                        End If

                    ElseIf CurrentFeatures_C4.AdvancedControl Then
                        ' With advanced control, channel 1 uses offset byte 304 and limit byte
                        ' 305, the last written as two bytes from 305.
                        If i = 1S Then
                            With Scaling(1S)
                                If C4_Memory(304) <> reclen Then
                                    C4_Memory(304) = CByte(reclen)
                                    C4_CQAddWrite(304, 1S, EventHandlerTypes.CommsEvent.None, 1)
                                End If
                            End With

                            If senselen <> 0S Then
                                ' Same shift and 0..254 clamp as the channel 0 limits.
                                Dim newlimit As Short = C4_Memory(305) + senselen
                                C4_Memory(305) = CByte(IIf(newlimit < 0, 0, IIf(newlimit > 254, 254, newlimit)))
                                C4_CQAddWrite(305, 2S, EventHandlerTypes.CommsEvent.None, 1)
                                SetInletTargetValueNUD()
                                C4_PTabUpdate(LVColumnType.TargetValue, CShort(i), False)
                                Call CPLiveUpdate()
                            End If

                        ElseIf i = maxAlarmChannel Then
                            ' The alarm channel's offset goes to byte 312. Byte 263 is shifted
                            ' only when bit 4 of byte 284 is set, the case the channel 0 branch
                            ' skipped.
                            With Scaling(i)
                                If C4_Memory(312) <> reclen Then
                                    C4_Memory(312) = CByte(reclen)
                                    C4_CQAddWrite(312, 1S, EventHandlerTypes.CommsEvent.None, 1)
                                End If
                            End With

                            If (C4_Memory(284) And 4) > 0 And senselen <> 0S Then
                                Dim newlimit As Short = C4_Memory(263) + senselen
                                C4_Memory(263) = CByte(IIf(newlimit < 0, 0, IIf(newlimit > 254, 254, newlimit)))
                                C4_CQAddWrite(263, 2S, EventHandlerTypes.CommsEvent.None, 1)
                                C4_SetOutletTargetValueNUD()
                                C4_PTabUpdate(LVColumnType.TargetValue, CShort(i), False)
                                Call CPLiveUpdate()
                            End If
                        End If
                    End If

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens the edit dialog for the channel chosen in the list view. Transient channels get their
    ''' own form, and the other types get EditChannelForm, whose values are copied in from and back
    ''' to the mirror.
    ''' </summary>
    Private Sub CTabEditChannel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTabEditChannelContextMenuItem.Click, CTabEditChannelButton.Click
        ' NOTE: While transient rate is stopped to allow change of magnitude, live input cannot be maintained
        '       If logging, it is assumed that transient rate can be set back to the current logging rate
        Dim thischannel As Short
        Dim tempFlagsToOffset(7) As Boolean

        ' thischannel receives the selected channel index used for every lookup below.
        FindSelectedChannels(C4_ChannelsTab_ListView, thischannel, tempFlagsToOffset)

        ' Check for a transient channel (transient channel edit form has different layout from others)
        If Scaling(thischannel).ChannelType = ChType.Transient Then
            Dim EditTransientSettingsForm1 As New EditTransientSettingsForm
            Dim buffer() As Byte

            ' FormInUse is raised only while the modal dialog is open and is lowered whatever the
            ' result.
            FormInUse = True
            EditTransientSettingsForm1.TransientChannel = thischannel

            If EditTransientSettingsForm1.ShowDialog = Windows.Forms.DialogResult.OK Then ' OK changes were made
                ChannelsTabLVUpdateColumn(4, CShort(thischannel), True) ' Update column and rescale value
                ' The rate byte is saved before it may be zeroed, so the restart check below sees
                ' the rate that was in force. The 21-byte block from 2872 is queued in both cases.
                SaveTransientRate = C4_Memory(2872)

                ' If transient logging then stop transient sampling first
                If Logging Then C4_Memory(2872) = 0

                C4_CQAddWrite(2872, 21S, EventHandlerTypes.CommsEvent.None, 1)
                If CurrentFeatures_C4.RelativeTransientThresholds Then
                    C4_CQAddWrite(504, 1S, EventHandlerTypes.CommsEvent.None, 1)
                End If

                ' Sampling is restarted through the C4_StartTransient event only if logging was on
                ' and the saved rate was non-zero. The command has no payload of its own.
                If Logging And SaveTransientRate > 0 Then
                    buffer = Nothing
                    CommsQueue_AddCommand(buffer, EventHandlerTypes.CommsEvent.C4_StartTransient, 1)
                End If
            End If

            FormInUse = False

        Else
            Dim EditChannelForm1 As New EditChannelForm()
            Dim index2 As Short
            Dim previousnotepadconfig As String

            FormInUse = True
            EditChannelForm1.Channel = thischannel
            index2 = CShort(thischannel * 2)
            EditChannelForm1.Period = C4_Memory(64 + index2)
            EditChannelForm1.Threshold = C4_Memory(384 + index2)
            EditChannelForm1.PullUp = C4_Memory(194)
            EditChannelForm1.Debounce = C4_Memory(195)

            ' The config line is kept so a change made by the dialog can trigger the rescale
            ' below.
            previousnotepadconfig = C4_LoggerNotepad.Lines(4 + index2)

            If EditChannelForm1.ShowDialog() = Windows.Forms.DialogResult.OK Then ' OK changes were made
                If EditChannelForm1.Period <> C4_Memory(64 + index2) Then
                    ' The shaft encoder is disabled before each changed write and re-enabled once
                    ' afterwards, even when nothing changed.
                    Call C4_DisableShaftEncoder()
                    C4_Memory(64 + index2) = EditChannelForm1.Period
                    C4_CQAddWrite(CUShort(64 + index2), 1S, EventHandlerTypes.CommsEvent.None, 1)
                End If
                If EditChannelForm1.Threshold <> C4_Memory(384 + index2) Then
                    Call C4_DisableShaftEncoder()
                    C4_Memory(384 + index2) = EditChannelForm1.Threshold
                    C4_CQAddWrite(CUShort(384 + index2), 1S, EventHandlerTypes.CommsEvent.None, 1)
                End If

                C4_EnableShaftEncoder()
                ' Pull-up and debounce are shared by all channels and written together as the two
                ' bytes at 194.
                If EditChannelForm1.PullUp <> C4_Memory(194) Or EditChannelForm1.Debounce <> C4_Memory(195) Then
                    C4_Memory(194) = EditChannelForm1.PullUp
                    C4_Memory(195) = EditChannelForm1.Debounce
                    C4_CQAddWrite(194, 2S, EventHandlerTypes.CommsEvent.None, 1)
                End If

                Call ChannelsTabLVUpdateColumn(4, CShort(thischannel), True) ' Update column and rescale value
                Call ChannelsTabLVUpdateColumn(7, CShort(thischannel), True)
                Call AlarmsTabLVUpdateColumn(1, LVColumnType.ThresholdAlarmHighValue, thischannel, False)  ' Update alarm threshold columns (they share same units)
                Call AlarmsTabLVUpdateColumn(7, LVColumnType.ThresholdAlarmLowValue, thischannel, False)

                ' Comparing against the saved lines marks the notepad dirty. Comparing against the
                ' pre-dialog line decides whether scaling must be rebuilt.
                If C4_LoggerNotepad.Lines(3 + index2) <> C4_SavedNotepadLines(3 + index2) _
                        Or C4_LoggerNotepad.Lines(4 + index2) <> C4_SavedNotepadLines(4 + index2) Then

                    IndicateNotepadChanged()
                End If

                If C4_LoggerNotepad.Lines(4 + index2) <> previousnotepadconfig Then
                    ScalingChanged(-1S, True)
                End If
            End If

            EditChannelForm1 = Nothing
            FormInUse = False
        End If
    End Sub

    Private Sub TimeResComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimeResComboBox.SelectedIndexChanged
        Dim newvalue As Byte

        If TimeResComboBox.Enabled = True Then
            ' Only bit 5 (&H20) of byte 96 is replaced. &HDF clears it, then index 1 adds 32, so
            ' &H47 becomes &H67 and index 0 leaves it clear. The Enabled check skips changes made
            ' while the combo is disabled.
            newvalue = CByte(((C4_Memory(96) And &HDF) + 32 * TimeResComboBox.SelectedIndex))
            If newvalue <> C4_Memory(96) Then
                C4_Memory(96) = newvalue
                C4_CQAddWrite(96, 1S, EventHandlerTypes.CommsEvent.None, 1)
            End If
        End If
    End Sub

    Private Sub TimebaseValueComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimebaseValueComboBox.SelectedIndexChanged
        Dim newvalue As Byte

        If TimebaseValueComboBox.Enabled = True Then
            ' The displayed timebase number is stored as byte 97. Period-based columns and alarm
            ' thresholds are then rescaled for every channel (-1).
            newvalue = CByte(TimebaseValueComboBox.Text)
            If newvalue <> C4_Memory(97) Then
                C4_Memory(97) = newvalue

                C4_DisableShaftEncoder()
                C4_CQAddWrite(97, 1S, EventHandlerTypes.CommsEvent.None, 1)
                C4_EnableShaftEncoder()
                Call ChannelsTabLVUpdateColumn(4, -1S, False)  ' Update all columns and rescale values
                Call ChannelsTabLVUpdateColumn(7, -1S, False)

                Call AlarmsTabLVUpdateColumn(1, LVColumnType.ThresholdAlarmHighValue, -1S, False)   ' Update threshold alarm column values (shared) but leave visible settings (there aren't any)
                Call AlarmsTabLVUpdateColumn(7, LVColumnType.ThresholdAlarmLowValue, -1S, False)
            End If
        End If
    End Sub

    Private Sub TimebaseUnitComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimebaseUnitComboBox.SelectedIndexChanged
        Dim newvalue As Byte

        If TimebaseUnitComboBox.Enabled = True Then
            With TimebaseUnitComboBox
                ' "seconds" maps to 0, "minutes" to 1 and any other text to 2.
                newvalue = CByte(IIf(.Text = "seconds", 0, IIf(.Text = "minutes", 1, 2)))
            End With
            If newvalue <> C4_Memory(98) Then
                C4_Memory(98) = newvalue

                C4_DisableShaftEncoder()
                C4_CQAddWrite(98, 1S, EventHandlerTypes.CommsEvent.None, 1)
                C4_EnableShaftEncoder()
                Call ChannelsTabLVUpdateColumn(4, -1S, False)  ' Update all columns and rescale values
                Call ChannelsTabLVUpdateColumn(7, -1S, False)

                Call AlarmsTabLVUpdateColumn(1, LVColumnType.ThresholdAlarmHighValue, -1S, False)   ' Update threshold alarm column values (shared) but leave visible settings (there aren't any)
                Call AlarmsTabLVUpdateColumn(7, LVColumnType.ThresholdAlarmLowValue, -1S, False)
            End If
        End If
    End Sub

    Private Sub HiResEventWindowStartDateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HiResEventWindowStartDateTimePicker.ValueChanged
        With HiResEventWindowStartDateTimePicker
            ' Hour and minute are separate bytes (252/253 for the start, 254/255 for the end), and
            ' each is queued only when it changed.
            If .Value.Hour <> C4_Memory(252) Then
                C4_Memory(252) = CByte(.Value.Hour)
                C4_CQAddWrite(252, 1S, EventHandlerTypes.CommsEvent.None, 1)
            End If
            If .Value.Minute <> C4_Memory(253) Then
                C4_Memory(253) = CByte(.Value.Minute)
                C4_CQAddWrite(253, 1S, EventHandlerTypes.CommsEvent.None, 1)
            End If
        End With
        UpdateHiResEventAlldayLabel()
    End Sub

    Private Sub HiResEventWindowEndDateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HiResEventWindowEndDateTimePicker.ValueChanged
        With HiResEventWindowEndDateTimePicker
            If .Value.Hour <> C4_Memory(254) Then
                C4_Memory(254) = CByte(.Value.Hour)
                C4_CQAddWrite(254, 1S, EventHandlerTypes.CommsEvent.None, 1)
            End If

            If .Value.Minute <> C4_Memory(255) Then
                C4_Memory(255) = CByte(.Value.Minute)
                C4_CQAddWrite(255, 1S, EventHandlerTypes.CommsEvent.None, 1)
            End If
        End With
        UpdateHiResEventAlldayLabel()
    End Sub

    ''' <summary>
    ''' The all-day label shows when the start and end pickers hold the same hour and minute.
    ''' </summary>
    Private Sub UpdateHiResEventAlldayLabel()
        ' Update all day label visibility
        HiResEventAlldayLabel.Visible = (HiResEventWindowStartDateTimePicker.Value.Hour = HiResEventWindowEndDateTimePicker.Value.Hour) And _
                                        (HiResEventWindowStartDateTimePicker.Value.Minute = HiResEventWindowEndDateTimePicker.Value.Minute)
    End Sub


    Private Sub CTabCopyAllContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTabCopyAllContextMenuItem.Click
        Call CopyLVtoClipboard(C4_ChannelsTab_ListView)
    End Sub

    Private Sub CTabSelectAllContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTabSelectAllContextMenuItem.Click
        Dim loopc As Integer

        ' Selects every row, and does nothing on an empty list.
        If C4_ChannelsTab_ListView.Items.Count > 0 Then
            For loopc = 0 To C4_ChannelsTab_ListView.Items.Count - 1
                C4_ChannelsTab_ListView.Items.Item(loopc).Selected = True
            Next
        End If
    End Sub

    Private Sub CTabResetColsContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTabResetColumnsContextMenuItem.Click
        ' Widths are fitted to the header text, not to the cell contents.
        C4_ChannelsTab_ListView.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
    End Sub

    Private Sub CTabListView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C4_ChannelsTab_ListView.KeyDown
        ' Enter or Space with no modifier keys acts like the live input button, but only when a
        ' row is selected.
        If e.Alt = False And e.Shift = False And e.Control = False Then
            Select Case e.KeyValue
                Case System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.Space
                    If C4_ChannelsTab_ListView.SelectedItems.Count > 0 Then
                        CTabLiveInputButton.PerformClick()
                    End If
                Case Else
            End Select
        End If
    End Sub

    Private Sub ReadData_Click2(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTabReadDataButton.Click, CTabReadDataContextMenuItem.Click
        Call ReadData()
    End Sub

    Private Sub SensorToolkitButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SensorToolkitButton.Click, SensorToolkitToolStripMenuItem.Click
        Dim mySensorToolkitForm As New SensorToolkitForm()
        ' The toolkit dialog is disposed as soon as it closes.
        mySensorToolkitForm.ShowDialog()
        mySensorToolkitForm.Dispose()
    End Sub

    Private Sub CTabAdvancedButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTabAdvancedButton.Click
        ChannelMappingObj = New ChannelMappingForm
        FormInUse = True
        ChannelMappingObj.ShowDialog()
        ChannelMappingObj = Nothing
        FormInUse = False
    End Sub

    ' Replaces ScalingUpdate for C4_ChannelsTab updates
    Private Sub ScalingChanged_C4_ChannelsTab(ByVal thischannel As Short)
        ' Update channel tab channel name and live input status ptrs
        Call ChannelsTabLVUpdateColumn(0, thischannel, False)
        Call ChannelsTabLVUpdateColumn(1, thischannel, True)

        ' Update value range with new units (rescale) and change types
        Call ChannelsTabLVUpdateColumn(2, thischannel, False)
        Call ChannelsTabLVUpdateColumn(3, thischannel, False)
        Call ChannelsTabLVUpdateColumn(5, thischannel, False)
        Call ChannelsTabLVUpdateColumn(7, thischannel, False)
    End Sub

    ' Clock Output Tab Routines

    Private Sub Clear_C4_ClockedOutputTab()
        ' Display units according to firmware version
        CO1GroupBox.Visible = CurrentFeatures_C4.ClockedOutput1
        ' Visibility follows the feature flags. Output 1 is reset unconditionally, while output 2
        ' is reset only when the feature exists.
        CO1EnableCheckBox.Visible = CurrentFeatures_C4.ClockedOutput1
        CO2GroupBox.Visible = CurrentFeatures_C4.ClockedOutput2
        CO2EnableCheckBox.Visible = CurrentFeatures_C4.ClockedOutput2


        CO1EnableCheckBox.Enabled = False
        CO1EnableCheckBox.Checked = False
        CO1GroupBox.Enabled = False
        CO1Phase1StartDateTimePicker.Value = Time(0, 0)
        CO1Phase1EndDateTimePicker.Value = Time(0, 0)
        CO1Phase2StartDateTimePicker.Value = Time(0, 0)
        CO1Phase2EndDateTimePicker.Value = Time(0, 0)
        CO1Phase1StateLabel.Text = ""
        CO1Phase2StateLabel.Text = ""
        CO1Grabbed = False
        CO1InTestMode = False
        ' Test mode is stopped even if the output 1 group is hidden.
        CO1StopTestMode()

        ' CLOCK OUTPUT 2
        If CurrentFeatures_C4.ClockedOutput2 Then
            CO2EnableCheckBox.Enabled = False
            CO2EnableCheckBox.Checked = False
            CO2GroupBox.Enabled = False
            CO2Phase1StartDateTimePicker.Value = Time(0, 0)
            CO2Phase1EndDateTimePicker.Value = Time(0, 0)
            CO2Phase2StartDateTimePicker.Value = Time(0, 0)
            CO2Phase2EndDateTimePicker.Value = Time(0, 0)
            CO2Phase1StateLabel.Text = ""
            CO2Phase2StateLabel.Text = ""
            CO2Grabbed = False
            CO2InTestMode = False
            CO2StopTestMode()
        End If
    End Sub


    Private Sub C4_ClockedOutputTab_C4_ClockedOutputs()
        ' With full hardware options, the tab is filled only when byte 20569 is 1, 6, 7, 8, 13 or
        ' 15. Otherwise the blanked state from Clear_C4_ClockedOutputTab stays.
        Dim ableToUpdate As Boolean = True

        ' Check if hardware options need to determine whether or not to populate or disable the GUI by greying
        If CurrentFeatures_C4.FullHardwareOptions Then
            ableToUpdate = False
            Select Case C4_Memory(20569)
                Case 1
                    ableToUpdate = True
                Case 6, 7, 8
                    ableToUpdate = True
                Case 13
                    ableToUpdate = True
                Case 15
                    ableToUpdate = True
            End Select

        End If

        ' Update from EEPROM
        If ableToUpdate And Not C4_ShaftEncoder Then   ' Update all if shaft encoder not set, so we don't change units after the first switch on
            'Clocked output 1
            If CurrentFeatures_C4.ClockedOutput1 Then
                ' Bit 2 of byte 719 selects combo index 0 or 1, and bit 1 is the enable flag.
                ' Output 2 uses bits 32 and 16. The phase times are hour/minute pairs at 720..727.
                ' If a picker rejects a value, the rest of the block is skipped, but the state
                ' labels are still set.
                CO1NumComboBox.SelectedIndex = CInt((C4_Memory(719) And 2) \ 2)
                Try
                    CO1Phase1StartDateTimePicker.Value = Time(C4_Memory(720), C4_Memory(721))
                    CO1Phase1EndDateTimePicker.Value = Time(C4_Memory(722), C4_Memory(723))
                    CO1Phase2StartDateTimePicker.Value = Time(C4_Memory(724), C4_Memory(725))
                    CO1Phase2EndDateTimePicker.Value = Time(C4_Memory(726), C4_Memory(727))
                Catch
                End Try
                SetCO1Phase1StateLabel()
                SetCO1Phase2StateLabel()
                CO1Inverted = ((C4_Memory(472) And 64) = 0)
                CO1GraphPictureBox.Invalidate()  ' Update clock output 1 unit graph
                CO1EnableCheckBox.Checked = ((C4_Memory(719) And 1) > 0)
                CO1EnableCheckBox.Enabled = True
            End If
            ' Clocked output 2
            If CurrentFeatures_C4.ClockedOutput2 Then
                CO2NumComboBox.SelectedIndex = CInt((C4_Memory(719) And 32) \ 32)
                Try
                    CO2Phase1StartDateTimePicker.Value = Time(C4_Memory(758), C4_Memory(759))
                    CO2Phase1EndDateTimePicker.Value = Time(C4_Memory(760), C4_Memory(761))
                    CO2Phase2StartDateTimePicker.Value = Time(C4_Memory(762), C4_Memory(763))
                    CO2Phase2EndDateTimePicker.Value = Time(C4_Memory(764), C4_Memory(765))
                Catch
                End Try
                SetCO2Phase1StateLabel()
                SetCO2Phase2StateLabel()
                CO2Inverted = ((C4_Memory(472) And 128) = 0)
                CO2GraphPictureBox.Invalidate()  ' Update clock output 2 unit graph
                CO2EnableCheckBox.Checked = ((C4_Memory(719) And 16) > 0)
                CO2EnableCheckBox.Enabled = True
            End If
        End If

        ' Warnings are refreshed even when the tab could not be filled.
        Call UpdateWarnings()
    End Sub

    Private Sub SecondsTickTimer_C4_ClockedOutputTab()
        ' Once the logger clock has been read, the graphs are redrawn only on the tick where its
        ' seconds reach 0, so once a minute.
        If C4_LoggerClockRead AndAlso LoggerClock.Second = 0 Then
            'Update graphs at start of every minute
            If CurrentFeatures_C4.ClockedOutput1 Then CO1GraphPictureBox.Invalidate()
            If CurrentFeatures_C4.ClockedOutput2 Then CO2GraphPictureBox.Invalidate()
        End If
    End Sub

End Class
