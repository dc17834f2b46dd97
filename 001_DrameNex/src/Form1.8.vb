' Backs the N4 pressure-control tab by keeping the cached table
' N4_Tables(PressureControlTableNumber) and the device in step. Each change handler edits that
' cached table in place or builds a raw command, then queues the write through N4_CQAddWrite or
' CommsQueue_AddCommand. Each handler that queues a write first checks that its control is
' enabled. The update routines disable a control, load it from the table, then re-enable it, so
' filling the UI from the table never echoes back as a write. Profile registers and switch, IoF
' start and IoF end times are snapped to fixed intervals taken from the tables.
Imports DrameNex.Subroutines
Imports DrameNex.EventHandlerTypes
Imports DrameNex.EventHandlerTypes.CommsEvent
Imports DrameNex.Queues
Imports DrameNex.Logger_C4_Protocol
Imports DrameNex.Logger_N4_Protocol

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter


    ''' <summary>
    ''' Shows the timeout in ops together with its duration, which is (2^averaging index + 1) * ops
    ''' / 10 passed to TimeAsHourMinSec. For example, 10 ops with averaging index 2 gives 10 * 5 /
    ''' 10 = 5. A count of zero shows "(disabled)" instead of a time.
    ''' </summary>
    Private Sub N4_UpdateControlTimeoutLabel()

        Dim ct As Byte

        ' Assigning the NUD's Decimal value to a Byte rounds it to a whole count.
        ct = N4_ControlTimeoutNUD.Value


        If ct = 0 Then
            N4_ControlTimeoutLabel.Text = "(disabled)"
        Else
            N4_ControlTimeoutLabel.Text = "ops  (" & TimeAsHourMinSec(ct * ((1 << N4_GetAveragingIndex()) + 1) / 10) & ")"
        End If

    End Sub


    'Extracts the number of averages held in each average from the averaging register. Used to convert between control timeout in ops and actual time.
    Private Function N4_GetAveragingIndex() As UInt16

        ' Bits 4-6 of byte 18 hold the index. For example, a byte of &H35 gives (&H35 And &H70) >>
        ' 4 = 3, which means 2^3 averages.
        Return (N4_Tables(PressureControlTableNumber)(18) And &H70) >> 4

    End Function

    Private Sub N4_ProfileModeComboBox_SelectedIndexChanged(sender As ComboBox, e As EventArgs) Handles N4_ProfileModeComboBox.SelectedIndexChanged
        'enabled or disable weekend profile

        'Note that use of the sender object makes this routine re-usable

        If sender.Enabled = True Then

            ' Index 1 selects weekday mode, and any other index selects per-day profiles. The
            ' shared flag also drives both profile combos and the weekday label.
            N4_WeekdayProfileMode = N4_ProfileModeComboBox.SelectedIndex = 1

            'changing to Weekday mode, set next profile register to 0 (all weekend profile entries become this first entry
            N4_SetProfile(N4_PressureControl.NextProfileOffset, IIf(N4_WeekdayProfileMode, ProfileType.Weekday, ProfileType.Daily1))

            ' Both combos are refreshed after the register rewrite so they show the value just
            ' written. The next-profile panel is hidden while weekday mode is on.
            N4_UpdateCurrentProfileUI()
            N4_UpdateNextProfileUI()

        End If

    End Sub

    Private Sub N4_UpdateCurrentProfileUI()

        Dim s As String
        Dim p As ProfileType

        ' The combo is disabled while its item is set, so its SelectedIndexChanged handler skips
        ' the write. It is re-enabled only outside weekday mode, which leaves it read-only in
        ' weekday mode.
        With N4_CurrentProfileComboBox

            p = N4_GetProfile(N4_PressureControl.CurrentProfileOffset)

            s = ProfileTypeText(p)

            .Enabled = False

            .SelectedItem = s

            If N4_WeekdayProfileMode = False Then .Enabled = True
        End With

        ' In weekday mode a current profile of Daily1 is labelled as the weekday profile and any
        ' other profile as the weekend one. Outside weekday mode the label is blanked.
        N4_WeekdayLabel.Text = IIf(N4_WeekdayProfileMode, IIf(p = ProfileType.Daily1, "= Weekday", "= Weekend"), "")

        N4_OutletProfileXLabel.Text = s


    End Sub


    Private Sub N4_CurrentProfileComboBox_SelectedIndexChanged(sender As ComboBox, e As EventArgs) Handles N4_CurrentProfileComboBox.SelectedIndexChanged

        If sender.Enabled = True Then

            ' FindProfile maps the chosen item back to a ProfileType, and N4_SetProfile encodes
            ' that type into the two-byte current-profile register.
            N4_SetProfile(N4_PressureControl.CurrentProfileOffset, FindProfile(N4_CurrentProfileComboBox))

        End If

    End Sub


    Private Sub N4_CurrentProfileComboBox_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_CurrentProfileComboBox.DropDownClosed

        ' Moves focus off the combo once a choice is made, onto the switch-time picker.
        N4_SwitchTimeDateTimePicker.Select()

    End Sub


    Private Sub N4_UpdateNextProfileUI()

        With N4_NextProfileComboBox
            ' In weekday mode there is no separate next profile to choose, so the whole panel is
            ' hidden rather than filled.
            If N4_WeekdayProfileMode = True Then
                N4_NextProfilePanel.Visible = False
            Else
                N4_NextProfilePanel.Visible = True
                ' Same disable-set-enable pattern as the current-profile combo, so loading the
                ' item does not trigger a write.
                .Enabled = False
                .SelectedItem = ProfileTypeText(N4_GetProfile(N4_PressureControl.NextProfileOffset))
                .Enabled = True
            End If

        End With

    End Sub


    Private Sub N4_NextProfileComboBox_SelectedIndexChanged(sender As ComboBox, e As EventArgs) Handles N4_NextProfileComboBox.SelectedIndexChanged

        If sender.Enabled = True Then

            ' Encodes the chosen profile into the next-profile register. In weekday mode that
            ' register is instead forced by the mode combo.
            N4_SetProfile(N4_PressureControl.NextProfileOffset, FindProfile(N4_NextProfileComboBox))

        End If

    End Sub


    Private Sub N4_NextProfileComboBox_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_NextProfileComboBox.DropDownClosed

        N4_SwitchTimeDateTimePicker.Select()

    End Sub


    ''' <summary>
    ''' Inverse of N4_SetProfile. Byte 4 of the table gives the profile increment in minutes, and
    ''' 1440 \ byte 4 gives the register step between profiles.
    ''' </summary>
    Private Function N4_GetProfile(profilereg As N4_PressureControl) As ProfileType

        Dim this_table As Byte()
        Dim this_p As UInt16

        this_table = N4_Tables(PressureControlTableNumber)

        ' The register is big-endian: the byte at the offset is the high byte and the next byte is
        ' the low byte.
        this_p = this_table(profilereg) * 256 + this_table(profilereg + 1)

        Dim profile_increment As UInt16

        ' A register value of zero is reserved to mean the weekday profile.
        If this_p = 0 Then
            Return ProfileType.Weekday
        Else


            profile_increment = 1440 \ this_table(4)
            ' For example, with byte 4 = 30 the step is 1440 \ 30 = 48, so a register value of 86
            ' gives 2 + (86 - 38) \ 48 = 3. Integer division sends any value between steps to the
            ' lower profile.
            N4_GetProfile = 2 + (this_p - 38) \ profile_increment
        End If

    End Function
    ''' <summary>
    ''' Writes a profile into the two-byte register at the given offset: zero for Weekday, otherwise
    ''' 38 + (profile - 2) * step. For example, profile value 3 with byte 4 = 30 gives 38 + 48 = 86,
    ''' stored as &amp;H00 then &amp;H56.
    ''' </summary>
    Private Sub N4_SetProfile(profileregister As N4_PressureControl, profile As ProfileType)

        Dim p As UInt16
        Dim this_table As Byte()

        this_table = N4_Tables(PressureControlTableNumber)

        If profile = ProfileType.Weekday Then
            p = 0
        Else
            Dim profile_increment As UInt16

            profile_increment = 1440 \ this_table(4)

            p = 38 + (profile - 2) * profile_increment

        End If

        ' The comms flag is raised before the cached bytes change, the same order every
        ' cached-table write in this form follows.
        Comms.DiscardReadInFlight = True

        this_table(profileregister) = p >> 8
        this_table(profileregister + 1) = p And &HFF

        ' Writes both register bytes as one two-byte write, and the N4_PresConTabUpdate event is
        ' attached to it.
        N4_CQAddWrite(PressureControlTableNumber, profileregister, 2, N4_PresConTabUpdate, 3)

    End Sub


    Private Sub N4_ResetAtSwitchCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As System.EventArgs) Handles N4_ResetAtSwitchCheckBox.CheckedChanged

        Dim this_table As Byte()

        If sender.Enabled = True Then

            this_table = N4_Tables(PressureControlTableNumber)



            Comms.DiscardReadInFlight = True

            ' Byte 18 packs several settings: bit 7 is extended valve operation, bits 4-6 the
            ' averaging index, bit 3 this flag and bit 2 the Stdb7 option. Bit 3 is inverted, so
            ' checking the box clears it: for example, &H0F becomes &H07.
            this_table(18) = (this_table(18) And &HF7) Or IIf(N4_ResetAtSwitchCheckBox.Checked, &H0, &H8)

            N4_CQAddWrite(PressureControlTableNumber, 18, 1, None, 3)


        End If

    End Sub

    Private Sub N4_SwitchTimeDateTimePicker_ValueChanged(ByVal sender As DateTimePicker, ByVal e As System.EventArgs) Handles N4_SwitchTimeDateTimePicker.ValueChanged

        Dim s As UInt16
        Dim this_table As Byte()
        Dim profile_increment As Byte

        If sender.Enabled = True Then

            With N4_SwitchTimeDateTimePicker

                this_table = N4_Tables(PressureControlTableNumber)

                ' Byte 4 is both the switch-time step in minutes and the divisor that scales byte
                ' 5.
                profile_increment = this_table(4) 'in minutes
                'convert to minutes

                s = .Value.Hour * 60 + .Value.Minute

                'Ensures that two profiles never take the same profile switch minute
                If s = LastSwitchMinute + 1 Then
                    'UIIncrement from second to third profile etc
                    s = s + (profile_increment - 1)
                End If

                ' A picker minute spun down from :00 wraps to :59 within the same hour. For
                ' example, with a 30-minute step and the last value 60 (01:00), spinning down
                ' gives 01:59 = 119 = 60 + 59, which becomes 60 - 30 = 30 (00:30). Spinning up
                ' gives 61, which becomes 61 + 29 = 90 (01:30).
                If s = LastSwitchMinute + 59 Then
                    'UIIncrement from third to second profile etc
                    If LastSwitchMinute = 0 Then
                        s = 0
                    Else
                        s = LastSwitchMinute - profile_increment
                    End If
                End If

                'Now correct to valid value

                If s > 255 * profile_increment Then s = 255 * profile_increment
                ' Byte 5 can count at most 255 steps, and a day ends at minute 1439, so the lower
                ' of the two limits applies.
                If s > 1439 Then s = 1439

                ' Rounds down to a whole step. For example, 100 with a 30-minute step gives 90.
                s = (s \ profile_increment) * profile_increment

                'set LastSwitchMinute in memory

                LastSwitchMinute = s
                'scale into control profile

                this_table(5) = s \ profile_increment

                ' Byte 5 now holds s \ step, which is 3 for 90 minutes at a 30-minute step. This
                ' handler queues the byte without raising DiscardReadInFlight.
                N4_CQAddWrite(PressureControlTableNumber, 5, 1, None, 1)

                ' The picker is rewritten with itself disabled, so the snapped time does not
                ' re-enter this handler.
                .Enabled = False
                .Value = New Date(2000, 1, 1, s \ 60, s Mod 60, 0)
                .Enabled = True

            End With

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the offset NUD whenever the pressure scaling changes. One step of the NUD equals
    ''' one device count of Resolution(1, Scaling(0)), and the range covers counts 0 to 254. The
    ''' control is disabled throughout, so setting its limits and value queues no write.
    ''' </summary>
    Private Sub N4_SetProfilePressureOffsetNUD()

        Dim this_table As Byte()
        Dim pressure_resolution As Double

        With N4_ProfilePressureOffsetNUD

            .Enabled = False

            .DecimalPlaces = Scaling(0).Decimals

            pressure_resolution = Resolution(1, Scaling(0))
            .Increment = pressure_resolution

            .Minimum = 0
            .Maximum = 254 * pressure_resolution

            this_table = N4_Tables(PressureControlTableNumber)

            ' The limits are still set when the table has not been read yet, but the value is left
            ' unchanged.
            If Not this_table Is Nothing Then .Value = this_table(10) * pressure_resolution

            .Enabled = True

        End With

        N4_ProfilePressureOffsetUnitsLabel.Text = Scaling(0).Unit

    End Sub


    Private Sub N4_ProfilePressureOffsetNUD_ValueChanged(ByVal sender As NumericUpDown, ByVal e As System.EventArgs) Handles N4_ProfilePressureOffsetNUD.ValueChanged

        ' The static flag persists across calls. It is cleared while .Value is snapped below, so
        ' the nested ValueChanged raised by that assignment does nothing.
        Static sent As Boolean = True


        Dim newval As Byte
        Dim this_table As Byte()

        With N4_ProfilePressureOffsetNUD

            If .Enabled And sent Then

                ' Converts the displayed pressure to a device byte, then shows the pressure that
                ' byte really stands for, so the NUD only ever shows reachable values.
                newval = BytePressureValue(Scaling(0), .Value)

                sent = False
                .Value = ScaledPressureValue(Scaling(0), newval)
                sent = True

                this_table = N4_Tables(PressureControlTableNumber)

                ' The write is queued only when the byte actually changes, so a spin that rounds
                ' back to the same count sends nothing.
                If this_table(10) <> newval Then

                    Comms.DiscardReadInFlight = True

                    this_table(10) = newval
                    N4_CQAddWrite(PressureControlTableNumber, 10, 1, None, 3)

                End If

            End If

        End With


    End Sub

    Private Sub N4_UpdateProfilePressureOffsetUI()

        With N4_ProfilePressureOffsetNUD
            ' A disabled control is left as it is. It is re-enabled only after the table value has
            ' been loaded.
            If .Enabled = True Then
                .Enabled = False
                .Value = ScaledPressureValue(Scaling(0), N4_Tables(PressureControlTableNumber)(10))
                .Enabled = True
            End If
        End With


    End Sub

    Private Sub N4_IoFThresholdNUD_ValueChanged(ByVal sender As NumericUpDown, ByVal e As System.EventArgs) Handles N4_IoFThresholdNUD.ValueChanged

        'writetorecorder command

        Dim t As Byte()

        If sender.Enabled = True Then

            t = N4_Tables(PressureControlTableNumber)
            ' The threshold is stored big-endian in bytes 34-35. For example, 1000 gives &H03 then
            ' &HE8.
            t(34) = CLng(N4_IoFThresholdNUD.Value) >> 8
            t(35) = CLng(N4_IoFThresholdNUD.Value) And &HFF

            N4_CQAddWrite(PressureControlTableNumber, 34, 2, CommsEvent.None, 1)

        End If


    End Sub

    Private Sub N4_IofStartTimeDateTimePicker_ValueChanged(ByVal sender As DateTimePicker, ByVal e As System.EventArgs) Handles N4_IofStartTimeDateTimePicker.ValueChanged

        N4_UpdateIoFStartTime()

    End Sub


    ''' <summary>
    ''' Snaps the IoF start time to a whole number of outlet intervals and stores the count in byte
    ''' 36. The code treats 600 units of the outlet rate as one minute.
    ''' </summary>
    Private Sub N4_UpdateIoFStartTime()

        Dim s As UInt16
        Dim IoFinterval As Integer

        With N4_IofStartTimeDateTimePicker

            If .Enabled = True Then


                ' A zero rate, which includes the case with no channel table assigned, makes the
                ' routine exit further down without writing.
                IoFinterval = N4_GetOutletRate()

                'convert to minutes
                s = .Value.Hour * 60 + .Value.Minute

                'Ensures that two profiles never take the same profile switch minute
                If s = LastIoFStartMinute + 1 Then
                    'UIIncrement from second to third profile etc
                    s = s + (IoFinterval \ 600 - 1)
                End If

                ' The same spin-wrap handling as the switch-time picker, but stepping by whole IoF
                ' intervals in minutes.
                If s = LastIoFStartMinute + 59 Then
                    'UIIncrement from third to second profile etc
                    If LastIoFStartMinute = 0 Then
                        s = 0
                    Else
                        s = LastIoFStartMinute - IoFinterval \ 600
                    End If
                End If


                'Now correct to valid value

                If s > 255 * IoFinterval \ 600 Then s = 255 * IoFinterval \ 600
                ' The count cap of 255 intervals is checked first, then the end of the day.
                If s > 1439 Then s = 1439
                ' This exit is placed before the divisions by the interval, so a zero rate leaves
                ' the picker and byte 36 untouched.
                If IoFinterval = 0 Then Exit Sub

                ' Rounds down to a whole interval. For example, a rate of 9000 (15 minutes) with
                ' 10:00 = 600 minutes gives 600 * 600 \ 9000 = 40 intervals, and 40 * 9000 \ 600 =
                ' 600 minutes.
                s = (s * 600 \ IoFinterval) * IoFinterval \ 600

                'set LastIoFStartMinute in memory

                LastIoFStartMinute = s
                'scale into control profile

                N4_Tables(PressureControlTableNumber)(36) = s * 600 \ IoFinterval

                ' The byte at 36 holds the interval count, 40 in that example, and is
                ' capped at 255.
                N4_CQAddWrite(PressureControlTableNumber, 36, 1, CommsEvent.None, 1)

                ' The picker is rewritten while disabled, so the snapped value does not trigger
                ' another update.
                .Enabled = False
                .Value = New Date(2000, 1, 1, s \ 60, s Mod 60, 0)
                .Enabled = True

            End If
        End With

    End Sub

    Private Sub N4_IoFEndTimeDateTimePicker_ValueChanged(ByVal sender As DateTimePicker, ByVal e As System.EventArgs) Handles N4_IoFEndTimeDateTimePicker.ValueChanged

        N4_UpdateIoFEndTime()

    End Sub


    ''' <summary>
    ''' Mirror of N4_UpdateIoFStartTime for the end time. It keeps its own last-minute memory and
    ''' stores the interval count in byte 37.
    ''' </summary>
    Private Sub N4_UpdateIoFEndTime()

        Dim s As UInt16
        Dim IoFinterval As Integer

        With N4_IoFEndTimeDateTimePicker

            If .Enabled = True Then

                IoFinterval = N4_GetOutletRate()

                'convert to minutes
                s = .Value.Hour * 60 + .Value.Minute

                'Ensures that two profiles never take the same profile switch minute
                If s = LastIofEndMinute + 1 Then
                    'UIIncrement from second to third profile etc
                    s = s + (IoFinterval \ 600 - 1)
                End If

                ' The minute wraps from :00 to :59 when spun down, so the time steps back one
                ' interval, or stays at 0 when the last value was midnight.
                If s = LastIofEndMinute + 59 Then
                    'UIIncrement from third to second profile etc
                    If LastIofEndMinute = 0 Then
                        s = 0
                    Else
                        s = LastIofEndMinute - IoFinterval \ 600
                    End If
                End If


                'Now correct to valid value

                If s > 255 * IoFinterval \ 600 Then s = 255 * IoFinterval \ 600
                ' Caps the time at 255 intervals and at minute 1439, the last minute of the day.
                If s > 1439 Then s = 1439
                ' A zero rate exits before any division or write, so byte 37 and the picker keep
                ' their values.
                If IoFinterval = 0 Then Exit Sub

                ' Rounds down to a whole interval, using the same arithmetic as the start time.
                s = (s * 600 \ IoFinterval) * IoFinterval \ 600

                'set LastIofEndMinute in memory

                LastIofEndMinute = s
                'scale into control profile

                N4_Tables(PressureControlTableNumber)(37) = s * 600 \ IoFinterval

                ' Byte 37 holds the count of intervals, found from the snapped minutes.
                N4_CQAddWrite(PressureControlTableNumber, 37, 1, CommsEvent.None, 1)

                .Enabled = False
                .Value = New Date(2000, 1, 1, s \ 60, s Mod 60, 0)
                .Enabled = True

            End If
        End With

    End Sub

    ''' <summary>
    ''' Returns the 16-bit big-endian rate from bytes 4-5 of the table whose number is held in
    ''' N4_ChannelDataTables(0). When that number is zero, the function returns its default of 0,
    ''' which the IoF routines treat as "do nothing".
    ''' </summary>
    Private Function N4_GetOutletRate() As Integer

        Dim channelno As Byte
        Dim this_table As Byte()

        channelno = N4_ChannelDataTables(0)

        If channelno > 0 Then

            this_table = N4_Tables(channelno)
            N4_GetOutletRate = this_table(4) * 256 + this_table(5)

        End If

    End Function
    Private Sub N4_InletValveDeadbandNUD_ValueChanged(ByVal sender As NumericUpDown, ByVal e As System.EventArgs) Handles N4_InletValveDeadbandNUD.ValueChanged

        Static sent As Boolean = True


        Dim this_table As Byte()
        Dim newval As Byte
        With N4_InletValveDeadbandNUD

            If .Enabled And sent Then

                ' Scales the shown deadband to a device count. The NUD is then snapped to count *
                ' DEADBANDSCALER, with the static flag blocking the nested event.
                newval = CByte(CSng(N4_InletValveDeadbandNUD.Value) / DEADBANDSCALER)

                sent = False
                .Value = DEADBANDSCALER * newval
                sent = True

                this_table = N4_Tables(PressureControlTableNumber)

                ' The inlet deadband lives in the low nibble of byte 12. Only that nibble is
                ' compared, so changes to the settle time in the high nibble do not count as a
                ' change here.
                If (this_table(12) And 15) <> newval Then

                    Comms.DiscardReadInFlight = True

                    ' Keeps the settle-time nibble and replaces the low nibble. For example, &H53
                    ' with a new value of 2 becomes &H52.
                    this_table(12) = (this_table(12) And &HF0) Or newval
                    N4_CQAddWrite(PressureControlTableNumber, 12, 1, None, 3)

                End If

            End If


        End With

    End Sub

    Private Sub N4_ExhaustValveDeadbandNUD_ValueChanged(ByVal sender As NumericUpDown, ByVal e As System.EventArgs) Handles N4_ExhaustValveDeadbandNUD.ValueChanged

        Static sent As Boolean = True

        Dim command As Byte(), newval As Byte

        With N4_ExhaustValveDeadbandNUD
            If .Enabled And sent Then

                newval = CByte(CSng(N4_ExhaustValveDeadbandNUD.Value) / DEADBANDSCALER)

                sent = False
                .Value = DEADBANDSCALER * newval
                sent = True

                ' Unlike the inlet deadband, the cached table is left as it is here. The count
                ' goes straight into a raw command addressed to offset 13 of the pressure-control
                ' table.
                command = New Byte() {&H57, PressureControlTableNumber, &H0, 13, newval}

                CommsQueue_AddCommand(command, CommsEvent.None, 1)
            End If


        End With

    End Sub

    Private Sub N4_InletValveCoefficientNUD_ValueChanged(ByVal sender As NumericUpDown, ByVal e As System.EventArgs) Handles N4_InletValveCoefficientNUD.ValueChanged


        Static sent As Boolean = True


        Dim command As Byte(), newval As Byte

        With N4_InletValveCoefficientNUD

            If .Enabled And sent Then

                ' Snaps the shown coefficient to a whole multiple of COEFFICIENTSCALER and sends
                ' the count for offset 14 as a raw command, without changing the cached table.
                newval = CByte(CSng(N4_InletValveCoefficientNUD.Value) / COEFFICIENTSCALER)

                sent = False
                N4_InletValveCoefficientNUD.Value = COEFFICIENTSCALER * newval
                sent = True

                command = New Byte() {&H57, PressureControlTableNumber, &H0, 14, newval}

                CommsQueue_AddCommand(command, CommsEvent.None, 1)
            End If


        End With


    End Sub


    Private Sub N4_ExhaustValveCoefficientNUD_ValueChanged(ByVal sender As NumericUpDown, ByVal e As System.EventArgs) Handles N4_ExhaustValveCoefficientNUD.ValueChanged

        Static sent As Boolean = True


        Dim command As Byte(), newval As Byte
        With N4_ExhaustValveCoefficientNUD
            If .Enabled And sent Then
                ' Same snapping as the inlet coefficient, but the count goes to offset 15.
                newval = CByte(CSng(N4_ExhaustValveCoefficientNUD.Value) / COEFFICIENTSCALER)

                sent = False
                N4_ExhaustValveCoefficientNUD.Value = COEFFICIENTSCALER * newval
                sent = True

                command = New Byte() {&H57, PressureControlTableNumber, &H0, 15, newval}

                CommsQueue_AddCommand(command, CommsEvent.None, 1)
            End If


        End With

    End Sub

    Private Sub N4_SettleTimeNUD_ValueChanged(ByVal sender As NumericUpDown, ByVal e As System.EventArgs) Handles N4_SettleTimeNUD.ValueChanged

        Dim t As Byte()

        If sender.Enabled = True Then
            t = N4_Tables(PressureControlTableNumber)


            Comms.DiscardReadInFlight = True

            ' The settle time takes the high nibble of byte 12, and the inlet deadband nibble is
            ' kept. For example, &H23 with a settle time of 5 becomes &H53.
            t(12) = (t(12) And 15) Or (CLng(N4_SettleTimeNUD.Value) << 4)

            N4_CQAddWrite(PressureControlTableNumber, 12, 1, None, 3)

        End If

    End Sub

    Private Sub N4_ExtendedValveOperationComboBox_SelectedIndexChanged(sender As ComboBox, e As EventArgs) Handles N4_ExtendedValveOperationComboBox.SelectedIndexChanged

        Dim this_table As Byte()

        If sender.Enabled = True Then

            this_table = N4_Tables(PressureControlTableNumber)


            Comms.DiscardReadInFlight = True

            ' Bit 7 of byte 18 is set only when the second option, index 1, is chosen. All other
            ' bits are kept.
            this_table(18) = (this_table(18) And &H7F) Or IIf(N4_ExtendedValveOperationComboBox.SelectedIndex = 1, &H80, &H0)

            N4_CQAddWrite(PressureControlTableNumber, 18, 1, None, 3)

        End If

    End Sub

    Private Sub N4_AdvancedSettingsCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_AdvancedSettingsCheckBox.CheckedChanged

        ' Only shows or hides the valve-parameter controls. Nothing is written to the device.
        N4_ValveParametearsGroupBox.Visible = N4_AdvancedSettingsCheckBox.Checked

    End Sub


    ''' <summary>
    ''' Each control's Tag holds the alarm's bit mask. The same mask selects the bit in byte
    ''' 20 here, in byte 19 for the clear button and in byte 21 for dial-on-alarm, so all
    ''' three controls of one alarm must share it.
    ''' </summary>
    Private Sub N4_PressureControlTab_AlarmEnableCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As EventArgs) Handles NA_FTCLow_AlarmEnableCheckBox.CheckedChanged, NA_FTCHigh_AlarmEnableCheckBox.CheckedChanged, FTCLow_AlarmEnableCheckBox.CheckedChanged, FTCHigh_AlarmEnableCheckBox.CheckedChanged, CurrentlyFTCLow_AlarmEnableCheckBox.CheckedChanged, CurrentlyFTCHigh_AlarmEnableCheckBox.CheckedChanged, InferenceOfFlow_AlarmEnableCheckBox.CheckedChanged

        Dim mask As Byte
        Dim this_table As Byte()

        If sender.Enabled = True Then

            mask = CByte(sender.Tag)

            this_table = N4_Tables(PressureControlTableNumber)
            Comms.DiscardReadInFlight = True
            ' Sets or clears only this alarm's bit. For example, &H0F with mask &H04 unchecked
            ' gives &H0B.
            this_table(20) = CByte(this_table(20) And Not mask) Or (IIf(sender.Checked, mask, &H0))
            ' The N4_PresConTabUpdate event is attached to this write, as it is for the clear
            ' button, but not for the dial-on-alarm write.
            N4_CQAddWrite(PressureControlTableNumber, 20, 1, CommsEvent.N4_PresConTabUpdate, 3)

        End If


    End Sub
    Private Sub N4_PressureControlTab_ClearButton_Click(ByVal sender As Button, ByVal e As EventArgs) Handles NA_FTCLow_ClearButton.Click, NA_FTCHigh_ClearButton.Click, FTCLow_ClearButton.Click, FTCHigh_ClearButton.Click, CurrentlyFTCLow_ClearButton.Click, CurrentlyFTCHigh_ClearButton.Click, InferenceOfFlow_ClearButton.Click

        Dim mask As Byte, this_table As Byte()

        If sender.Enabled = True Then

            mask = CByte(sender.Tag)

            this_table = N4_Tables(PressureControlTableNumber)

            Comms.DiscardReadInFlight = True
            ' Clearing only ever resets this alarm's bit in byte 19, and the other alarms' bits
            ' are kept.
            this_table(19) = this_table(19) And Not mask

            N4_CQAddWrite(PressureControlTableNumber, 19, 1, CommsEvent.N4_PresConTabUpdate, 3)


        End If

    End Sub

    Private Sub N4_PressureControlTab_DialOnAlarmCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As EventArgs) Handles NA_FTCLow_DialOnAlarmCheckBox.CheckedChanged, NA_FTCHigh_DialOnAlarmCheckBox.CheckedChanged, FTCLow_DialOnAlarmCheckBox.CheckedChanged, FTCHigh_DialOnAlarmCheckBox.CheckedChanged, CurrentlyFTCLow_DialOnAlarmCheckBox.CheckedChanged, CurrentlyFTCHigh_DialOnAlarmCheckBox.CheckedChanged, InferenceOfFlow_DialOnAlarmCheckBox.CheckedChanged

        Dim mask As Byte, this_table As Byte()

        If sender.Enabled = True Then

            mask = CByte(sender.Tag)

            this_table = N4_Tables(PressureControlTableNumber)

            Comms.DiscardReadInFlight = True

            ' Same bit update as the enable check box, but in byte 21, with no event attached to
            ' the write.
            this_table(21) = CByte(this_table(21) And Not mask) Or (IIf(sender.Checked, mask, &H0))

            N4_CQAddWrite(PressureControlTableNumber, 21, 1, None, 3)
        End If

    End Sub


    Private Sub N4_SetStdb7CheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As EventArgs) Handles N4_SetStdb7CheckBox.CheckedChanged

        Dim this_table As Byte()

        If sender.Enabled = True Then
            this_table = N4_Tables(PressureControlTableNumber)

            Comms.DiscardReadInFlight = True

            ' Bit 2 of byte 18 follows the check box directly, and the other bits are kept.
            this_table(18) = (this_table(18) And &HFB) Or IIf(N4_SetStdb7CheckBox.Checked, &H4, &H0)

            N4_CQAddWrite(PressureControlTableNumber, 18, 1, None, 3)
        End If

    End Sub

    Private Sub N4_SetOutletModeUI()


        ' The profile picture appears only in time-pressure-profile mode. The target panel starts
        ' hidden and is shown for any mode other than None.
        N4_OutletProfilePictureBox.Visible = N4_OutletMode = ControlMode.TimePressureProfile

        N4_OutletTargetPanel.Visible = False

        If N4_OutletMode <> ControlMode.None Then
            N4_OutletTargetPanel.Visible = True
            ' Fixed-pressure mode shows the editable value with its units. Other active modes show
            ' a read-only value label instead.
            N4_OutletTargetValueNUD.Visible = N4_OutletMode = ControlMode.FixedPressure
            N4_OutletTargetUnitsLabel.Visible = N4_OutletMode = ControlMode.FixedPressure
            N4_OutletTargetValueLabel.Visible = N4_OutletMode <> ControlMode.FixedPressure

        End If

    End Sub

    Private Sub ScalingChanged_N4_PresConTab(ByVal thischannel As Short, ByVal updatepressuresettings As Boolean)

        ' A channel of -1 refreshes both groups. Channel 0 refreshes the outlet target, threshold
        ' and profile offset controls, and channel 1 refreshes the inlet value.
        If updatepressuresettings Then

            If thischannel = 0 Or thischannel = -1 Then

                N4_SetOutletTargetValueNUD()
                N4_UpdateTargetValue()

                N4_SetOutletThresholdNUD()
                N4_UpdateOutletValue()

                N4_SetProfilePressureOffsetNUD()

            End If

            If thischannel = 1 Or thischannel = -1 Then

                N4_UpdateInletValue()

            End If

        End If


    End Sub


    Private Sub N4_PresCon_StatusTab_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles N4_PresCon_StatusTab.Paint

        Dim lineoffset As PCSLine

        ' Nothing is drawn until the pressure-control tab has been read, so the diagram never
        ' shows stale mode or control state.
        If Form1a.PressureControlTabRead = Form1a.TabState.Available Then

            With e.Graphics

                lineoffset = PCSLine.Standby

                ' Lines start in standby style, and switch to active only when a mode is set and
                ' N4_Controlling is True.
                If (N4_OutletMode <> ControlMode.None) Then

                    If N4_Controlling = True Then lineoffset = PCSLine.Active


                    If N4_OutletMode = ControlMode.TimePressureProfile Then DrawLineAndArrow(lineoffset, N4_PCSLine01, True, e)

                    DrawLineAndArrow(lineoffset, N4_PCSLine02, True, e)

                End If


                DrawLineAndArrow(lineoffset, N4_PCSLine03, True, e)

                .DrawImageUnscaled(My.Resources.Cross_Summer, N4_OutletCrossLocation)

                DrawLineAndArrow(lineoffset, PCSLine15, True, e)

            End With

        End If
    End Sub


    Private Sub N4_PresCon_AlarmsTab_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles N4_PresCon_AlarmsTab.Paint

        ' The static arrays are built once and reused on every repaint. They give a grid of six
        ' columns, 472 pixels wide, and four rows, 208 pixels high.
        Static column_widths As Int32() = New Integer() {129, 76, 56, 56, 56, 99}

        Static row_heights As Int32() = New Integer() {34, 74, 74, 26}

        DrawTable(e.Graphics, New Point(54, 18), column_widths, row_heights)

    End Sub
End Class
