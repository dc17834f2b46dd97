' Drives the main form's General, Notepad and GPS controls: starting and stopping logging, setting
' or trimming the logger clock, showing the logging status, editing and saving the notepad (C4) or
' scratchpad (N4), and recording a GPS position into the notepad. Settings are first changed in
' the local memory mirror C4_Memory, or in an N4 table. They are then queued as writes, followed
' by commands and read-backs whose replies arrive through the named comms events. FormInUse is
' raised while the start and stop dialogs are open. Notepad edits set NotepadChanged through
' IndicateNotepadChanged, and saving or undoing clears it.
Imports System.Device.Location

Partial Class Form1
    Inherits Form
    Implements IMessageFilter


    ''' <summary>
    ''' Chooses the stop path or the start path from Logging. The start path can leave early at
    ''' three checks (long rate, remote comms off, battery serial) before any dialog opens. Nothing
    ''' is queued unless a dialog returns OK.
    ''' </summary>
    Private Sub StartStopButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartStopButton.Click
        Dim StartLoggingFormInstance As StartLoggingForm

        If Logging Then
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' Stop logging
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            If CurrentFeatures_C4.GSMModem Then
                ' The stop dialog is offered only on loggers with a GSM modem; without one,
                ' logging stops at once with no confirmation.
                Dim StopLoggingFormInstance As New StopLoggingForm
                ' prevent matching data file from being used accidently
                FormInUse = True

                With StopLoggingFormInstance
                    ' Bit &H20 of byte 664 (0x0298) presets the "send latest data" choice, with a
                    ' nonzero result converting to True. Monitoring is allowed only when sending
                    ' is chosen.
                    .SendLatestDataCheckBox.Checked = C4_Memory(664) And 32
                    .MonitorCommsCheckBox.Enabled = .SendLatestDataCheckBox.Checked
                    .MonitorCommsCheckBox.Checked = .SendLatestDataCheckBox.Checked
                    ' Decommissioning is offered only when some scheduled modem activity is set
                    ' up: regular comms, sub-daily data or receive on loggers with an hours
                    ' interval, or an always-on modem. When it is offered it starts ticked.
                    .DecommissionCheckBox.Enabled = C4_RegularCheckBox.Checked _
                                                    Or (CurrentFeatures_C4.HoursCommsInterval AndAlso (C4_SubDailyDataCheckBox.Checked Or C4_SubDailyRxCheckBox.Checked)) _
                                                    Or (CurrentFeatures_C4.ModemAlwaysOn AndAlso ModemAlwaysOnCheckBox.Checked)
                    .DecommissionCheckBox.Checked = .DecommissionCheckBox.Enabled

                    ' StopLogging queues the stop command and its read-backs ahead of the
                    ' decommission and modem writes added below.
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        StopLogging()
                        If .DecommissionCheckBox.Checked Then Decommission_RemoteCommsTab()
                        If .SendLatestDataCheckBox.Checked Then
                            'prevent modem from automatically restarting
                            C4_Memory(691) = 255
                            ' Byte 691 is written on its own, one byte, right after being set in
                            ' the mirror.
                            C4_CQAddWrite(691, 1, EventHandlerTypes.CommsEvent.None, 1)
                            ' Monitoring sets RequestInterpretModemComms and the waiting text,
                            ' then ends the current comms session with a FinishedComms event.
                            If .MonitorCommsCheckBox.Checked Then
                                RequestInterpretModemComms = True
                                WhatWeAreWaitingFor = "Logging stopped. Waiting for modem comms to start..." & vbCrLf
                                C4_QuitCommsSession(EventHandlerTypes.CommsEvent.FinishedComms, 1)
                            End If
                        End If
                    End If
                End With
                ' Disposal and the release of FormInUse happen whatever the dialog returned.
                StopLoggingFormInstance.Dispose()
                ' release prevention of matching data file being used accidently
                FormInUse = False
            Else
                StopLogging()
            End If
        Else
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' Start logging
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim I As Integer
            ' Set when any logged channel's rate exceeds one hour; unlogged channels are not
            ' checked.
            Dim LongRate As Boolean

            LongRate = False
            For I = 0 To 7
                If Scaling(I).IsLogged Then
                    ' Channel I's rate code is at byte 64 + 2*I, so channel 0 uses byte 64 and
                    ' channel 7 uses byte 78. RateInSeconds turns the code into seconds for
                    ' comparison with 3600.
                    If RateInSeconds(C4_Memory(64 + (I * 2))) > 3600 Then LongRate = True
                End If
            Next

            If LongRate Then
                ' The default button is No, so pressing Enter cancels the start.
                If MsgBox("One or more channels have a logging rate > 1 hour." & vbCrLf _
                           & "Data from these channels will only be accepted by PMAC," & vbCrLf _
                           & "WebPMAC and other software if the rate is <= 1 hour." & vbCrLf _
                           & "Start logging anyway ?", MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' Bit 2 of byte 512 clear means regular remote comms is off. Yes jumps to the remote
            ' comms tab and abandons the start; No carries on.
            If CurrentFeatures_C4.BasicAlarms AndAlso ((C4_Memory(512) And 2) = 0) Then
                If MsgBox("Regular remote comms is not enabled." & vbCrLf _
                           & "Review remote comms settings before starting logging?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    MainTabControl.SelectTab(C4_RemoteCommsTab)
                    Exit Sub
                End If
            End If

            ' Battery serial number check
            If C4_LoggerNotepad.BatterySNField.Valid AndAlso CheckBatterySN() Then
                ' exit start logging with return to notepad tab
                Exit Sub
            End If

            ' display start logging form
            StartLoggingFormInstance = New StartLoggingForm()

            'prevent matching data file from being used accidently
            FormInUse = True

            With StartLoggingFormInstance
                ' Preset day and hour come from bytes 102 and 103, clamped to 31 and 23, so a
                ' stored day of 40 shows as 31.
                .PresetAvailable = CurrentFeatures_C4.PresetStart
                .PresetDay = IIf(C4_Memory(102) > 31, 31, C4_Memory(102))
                .PresetHour = IIf(C4_Memory(103) > 23, 23, C4_Memory(103))
                .SendSettingsCheckBox.Visible = CurrentFeatures_C4.GSMModem
                ' Bit 1 of byte 664 gives the first "send settings" choice. Modem comms can be
                ' chosen only when that is on, and is pre-ticked only when the preset day is 0.
                .SendSettingsCheckBox.Checked = C4_Memory(664) And 1
                .ModemCommsCheckBox.Visible = CurrentFeatures_C4.GSMModem
                .ModemCommsCheckBox.Enabled = .SendSettingsCheckBox.Checked
                .ModemCommsCheckBox.Checked = .SendSettingsCheckBox.Checked And .PresetDay = 0
                ' Everything below runs only on OK. Queue order: preset writes, bit &H10 of byte
                ' 96, shaft encoder handling or a read of byte 16400, the byte 664 write, then the
                ' start command and read-backs.
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' disable button
                    StartStopButton.Enabled = False
                    ' check modem comms
                    RequestInterpretModemComms = CurrentFeatures_C4.GSMModem And StartLoggingFormInstance.ModemCommsCheckBox.Checked
                    ' set what we are waiting for for status updates
                    WhatWeAreWaitingFor = "Logging started. Waiting for modem comms to start..." & vbCrLf
                    ' disable shaft encoder measurements
                    C4_DisableShaftEncoder()
                    ' start
                    If CurrentFeatures_C4.PresetStart Then
                        ' Day and hour are adjacent bytes, so one two-byte write from 102 sends
                        ' both.
                        C4_Memory(102) = .PresetDay
                        C4_Memory(103) = .PresetHour
                        C4_CQAddWrite(102, 2, EventHandlerTypes.CommsEvent.None, 1)
                    End If
                    ' Only bit &H10 is added; the other bits of byte 96 keep their mirrored
                    ' values.
                    C4_Memory(96) = C4_Memory(96) Or 16
                    C4_CQAddWrite(96, 1, EventHandlerTypes.CommsEvent.None, 1)
                    ' On versions 325 to 340 inclusive, byte 130 is set equal to the channel 0
                    ' rate byte (64) and written before the shaft encoder is enabled again.
                    If C4_ShaftEncoder Then
                        ' enable shaft encoder measurements after start logging command reset spare field
                        If (CurrentFeatures_C4.Version >= 325) And (CurrentFeatures_C4.Version <= 340) Then
                            ' save spare field to match current rate
                            C4_Memory(130) = C4_Memory(64)
                            ' continue updating spare field from rate
                            C4_CQAddWrite(130, 1, EventHandlerTypes.CommsEvent.None, 1)
                        End If
                        C4_EnableShaftEncoder()
                    Else
                        ' Without a shaft encoder, a single byte at 16400 is read instead.
                        C4_CQAddRead(16400, 1, EventHandlerTypes.CommsEvent.None, 1)
                    End If
                    'update modem comms setting with any notepad editing
                    Save0298 = C4_Memory(664)
                    If CurrentFeatures_C4.GSMModem Then
                        If (Save0298 And 1) > 0 And Not .SendSettingsCheckBox.Checked Then
                            C4_Memory(664) = C4_Memory(664) And &HFE
                        End If
                        If (Save0298 And 1) = 0 And .SendSettingsCheckBox.Checked Then
                            C4_Memory(664) = C4_Memory(664) Or 1
                        End If
                        If Save0298 <> C4_Memory(664) Then ' something changed
                            'write to logger at start of logging to make sure 0x0298 in sync with check deployed data at stop logging
                            C4_CQAddWrite(664, 1, EventHandlerTypes.CommsEvent.None, 1)
                        End If
                    End If
                    ' add start logging command after any write commands
                    CommsQueue_AddCommand(New Byte() {79, 1}, EventHandlerTypes.CommsEvent.C4_StartLogging, 1)
                    ' check things worked
                    C4_CQAddRead(96, 1, EventHandlerTypes.CommsEvent.C4_M0060, 1)
                    ' update Battery S/N field
                    C4_CQAddRead(162, 22, EventHandlerTypes.CommsEvent.C4_M00A2, 1)
                End If
            End With
            ' Clearing the variable after Dispose leaves no reference to the closed form.
            StartLoggingFormInstance.Dispose()
            StartLoggingFormInstance = Nothing
            ' release prevention of matching data file being used accidently
            FormInUse = False
        End If

    End Sub

    ''' <summary>
    ''' Returns True when starting must be blocked, after a message and a move of focus or tab.
    ''' Returns False when the battery S/N agrees with the detected hardware or cannot be checked.
    ''' Setting the box to "NO BATT" or empty also raises its TextChanged handler, which stores the
    ''' value into the notepad and marks it unsaved.
    ''' </summary>
    Private Function CheckBatterySN() As Boolean
        'Returns True if a problem was found else False
        Dim BatteryTextBox As TextBox = Nothing
        Dim Temp As String
        Dim ExternalBattery As Boolean

        Dim Serial As Integer
        Dim Year, Week As Integer

        Dim I As Integer

        ' Only the seven displayed main fields are searched; the battery box is the one whose
        ' field starts at the same notepad position as BatterySNField.
        For I = 0 To 6
            If C4_LoggerNotepad.DisplayMainFields(I).ValueFieldStart = C4_LoggerNotepad.BatterySNField.ValueFieldStart Then
                BatteryTextBox = NpMainValueTextBoxes(I)
                Exit For
            End If
        Next

        ' If the battery field is not among the displayed fields, there is nothing to check and
        ' starting continues.
        If BatteryTextBox Is Nothing Then Return False

        Temp = Trim(BatteryTextBox.Text)

        ' An external battery is assumed unless bits &H20 and &H40 of byte 2790 are both set: 96
        ' means none, while 64, 32 or 0 mean external.
        ExternalBattery = (C4_Memory(2790) And 96) < 96


        ' An empty field always blocks. With full hardware options the prompt depends on the
        ' detected battery; otherwise a plain warning is shown.
        If Temp = "" Then
            If CurrentFeatures_C4.FullHardwareOptions Then
                If ExternalBattery Then
                    MsgBox("External battery detected but the Battery S/N field is empty." & vbCrLf & vbCrLf _
                               & "You must enter the battery serial number before starting logging.", MsgBoxStyle.Exclamation)
                    BatteryTextBox.Focus()
                Else
                    If MsgBox("No external battery detected and Battery S/N field is empty." & vbCrLf & vbCrLf _
                               & "Click OK to record no battery, then save notepad to logger." & vbCrLf & vbCrLf _
                               & "If a battery is to be used, click Cancel, enter the serial number, connect the battery, " _
                               & "then wait for it to update in the Power tab.", _
                               MsgBoxStyle.Question Or MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                        ' Filling in "NO BATT" still returns True below, so the user must save the
                        ' notepad and press start again.
                        BatteryTextBox.Text = "NO BATT"
                    Else
                        BatteryTextBox.Focus()
                    End If
                End If
            Else
                MsgBox("Battery S/N field is empty.", MsgBoxStyle.Exclamation)
                BatteryTextBox.Focus()

            End If
            Return True
        ElseIf Integer.TryParse(Temp, Serial) Then
            Year = 2000 + Serial \ 10000000
            ' A year before 2010 or after the PC's current year, or a week outside 1 to 53, falls
            ' through to the invalid-entry message below.
            If Year >= 2010 And Year <= DateTime.Now.Year Then
                Week = (Serial \ 100000) Mod 100
                If Week >= 1 And Week <= 53 Then
                    ' A valid serial passes when the logger lacks full hardware options or an
                    ' external battery is seen. A serial with no detected battery blocks whichever
                    ' button is pressed.
                    If Not CurrentFeatures_C4.FullHardwareOptions OrElse ExternalBattery Then
                        'OK
                        Return False
                    Else
                        If MsgBox("No external battery detected but the Battery S/N field contains a serial number." & vbCrLf & vbCrLf _
                                   & "Click OK to record no battery, then save notepad to logger." & vbCrLf & vbCrLf _
                                   & "If a battery is to be used, click Cancel, check the serial number, connect the battery, " _
                                   & "then wait for it to update in the Power tab.",
                                   MsgBoxStyle.Question Or MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                            BatteryTextBox.Text = "NO BATT"
                        Else
                            BatteryTextBox.Focus()
                        End If
                        Return True
                    End If
                End If
            End If
            MsgBox("Battery S/N field entry is invalid", MsgBoxStyle.Exclamation)
            BatteryTextBox.Focus()
            Return True
        ElseIf Temp = "NO BATT" Then
            ' Without full hardware options "NO BATT" is accepted at once. With them, only the
            ' no-battery-detected case can continue, and only through OK.
            If CurrentFeatures_C4.FullHardwareOptions Then
                If ExternalBattery Then
                    If MsgBox("External battery detected but the Battery S/N field indicates no battery." & vbCrLf & vbCrLf _
                               & "Click OK to clear the Battery S/N field, then enter the battery serial number." & vbCrLf & vbCrLf _
                               & "If no battery is to be used, click Cancel, disconnect the battery, then wait for it to update in the Power tab.", _
                               MsgBoxStyle.Question Or MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                        BatteryTextBox.Text = ""
                        BatteryTextBox.Focus()
                    Else
                        ' Cancel leaves the field as it is and switches to the Power tab.
                        MainTabControl.SelectTab(C4_PowerTab)
                    End If
                Else
                    If MsgBox("No external battery detected and the Battery S/N field indicates no battery." & vbCrLf & vbCrLf _
                               & "Click OK to continue with no battery." & vbCrLf & vbCrLf _
                               & "If a battery is to be used, click Cancel, enter the serial number, connect the battery, " _
                               & "then wait for it to update in the Power tab.", _
                               MsgBoxStyle.Information Or MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                        Return False
                    Else
                        BatteryTextBox.Text = ""
                        BatteryTextBox.Focus()
                    End If
                End If
                Return True
            Else
                Return False
            End If
        Else
            ' Yes clears the field and No keeps it; either way focus returns to the box and
            ' starting is blocked.
            If MsgBox("Battery S/N field entry is invalid." & vbCrLf & "Clear it?", _
                       MsgBoxStyle.Question Or MsgBoxStyle.Critical Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                BatteryTextBox.Text = ""
            End If
            BatteryTextBox.Focus()
            Return True
        End If
    End Function

    ''' <summary>
    ''' Queues the stop command, then read-backs of byte 96 and the 22-byte area from 162, so the
    ''' display is refreshed from the logger after the stop. The Start/Stop button is disabled here
    ''' and not enabled again by this routine.
    ''' </summary>
    Private Sub StopLogging()
        StartStopButton.Enabled = False
        ' send command to stop logging
        CommsQueue_AddCommand(New Byte() {79, 0}, EventHandlerTypes.CommsEvent.None, 1)
        ' test if logging has stopped
        C4_CQAddRead(96, 1, EventHandlerTypes.CommsEvent.C4_M0060, 1)
        ' update Battery S/N field
        C4_CQAddRead(162, 22, EventHandlerTypes.CommsEvent.C4_M00A2, 1)
    End Sub

    Private Sub SetClockButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetClockButton.Click
        Dim D As Date

        ' Clock changes are refused on a Modulo whose CNTFLG byte has bit &H80 set, bit &H02
        ' clear, and bit &H08 or &H10 set.
        If CurrentFeatures_C4.IsModulo AndAlso ((C4_Memory(CNTFLG) And &H82) = &H80) And (C4_Memory(CNTFLG) And &H18) Then
            MsgBox("Cannot change clock on Modulo while" & vbCrLf & _
                   "controlling to a time profile.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The enabled state is set again only by UpdateSetClockButton, from the logger's state.
        SetClockButton.Enabled = False

        ' The button's text selects the action; UpdateSetClockButton sets it to SETCLOCK,
        ' ADJUSTCLOCK or SETDAY.
        Select Case SetClockButton.Text
            Case SETCLOCK
                ' setclock button
                C4_LoggerClockAdjust = 0

                ' PC time plus one second is written as eight bytes from 16384: a cleared byte,
                ' hour, minute, second, month, day, year modulo 100, then day of week (DayOfWeek,
                ' Sunday = 0).
                D = Subroutines.GetClock().AddSeconds(1.0)
                C4_Memory(16384) = 0    ' sets a fixed time so remove resolution
                C4_Memory(16385) = D.Hour
                C4_Memory(16386) = D.Minute
                C4_Memory(16387) = D.Second
                C4_Memory(16388) = D.Month
                C4_Memory(16389) = D.Day
                C4_Memory(16390) = D.Year Mod 100
                C4_Memory(16391) = D.DayOfWeek
                C4_CQAddWrite(16384, 8, EventHandlerTypes.CommsEvent.None, 1)
            ' 3276 seconds is 54.6 minutes; times 10 this gives at most 32760, which still fits a
            ' signed 16-bit value.
            Case ADJUSTCLOCK
                ' setclock button while logging
                If Math.Abs(LoggerClockOffset.TotalSeconds) > 3276.0 Then
                    MsgBox("Maximum clock adjustment while logging Is ±54 minutes." & vbCr & _
                           "Larger adjustments, including Daylight Saving Time hour" & vbCr & _
                           "changes, should be made by stopping the logger recording.", MsgBoxStyle.Exclamation)
                    Exit Sub

                End If
                ' The adjustment is the negated offset in tenths of a second, so an offset of
                ' +12.5 s gives -125.
                C4_LoggerClockAdjust = -LoggerClockOffset.TotalSeconds * 10.0
                ' Only the first two bytes from BitConverter, the low-order ones on a
                ' little-endian machine, go into bytes 699 and 700.
                Buffer.BlockCopy(BitConverter.GetBytes(C4_LoggerClockAdjust), 0, C4_Memory, 699, 2)

                C4_CQAddWrite(699, 2, EventHandlerTypes.CommsEvent.None, 1)

            Case SETDAY
                ' setday button setting just the day of week for stubborn logger day wrong at jan1
                C4_Memory(16391) = Subroutines.GetClock().DayOfWeek
                C4_CQAddWrite(16391, 1, EventHandlerTypes.CommsEvent.None, 1)

        End Select
        ' After any of the three writes, the eight clock bytes are read back and answered through
        ' the C4_M4000 event.
        C4_CQAddRead(16384, 8, EventHandlerTypes.CommsEvent.C4_M4000, 1)
    End Sub

    ''' <summary>
    ''' Nothing changes until the logger clock has been read, and the button is made visible only
    ''' then.
    ''' </summary>
    Private Sub UpdateSetClockButton()
        ' only when C4_LoggerClockRead is true

        If C4_LoggerClockRead Then
            ' While logging, a day-of-week mismatch with the PC takes priority over clock
            ' adjustment on loggers that allow clock edits while logging. With neither feature,
            ' the button shows SETCLOCK but is disabled.
            If Logging Then
                ' can not set clock directly 
                If CurrentFeatures_C4.ClockEditableWhileLogging And C4_Memory(16391) <> Subroutines.GetClock().DayOfWeek Then
                    SetClockButton.Text = SETDAY ' cannot modify dayofweek directly
                    SetClockButton.Enabled = True
                ElseIf CurrentFeatures_C4.ClockAdjustable Then
                    ' direct clock set disabled, however clock adjustment enabled
                    SetClockButton.Text = ADJUSTCLOCK
                    SetClockButton.Enabled = True
                Else
                    SetClockButton.Text = SETCLOCK
                    SetClockButton.Enabled = False
                End If
            Else
                ' not logging so clock tick is automatic and manual set clock is available
                SetClockButton.Text = SETCLOCK
                SetClockButton.Enabled = True
            End If
            SetClockButton.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Hovering turns the adjustment details on and redraws the general tab straight away instead
    ''' of at the next tick; leaving turns them off the same way.
    ''' </summary>
    Private Sub LoggerClockLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoggerClockLabel.MouseEnter
        C4_ShowClockAdjustDetails = True
        SecondsTickTimer_C4_GeneralTab()

    End Sub
    Private Sub LoggerClockLabel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoggerClockLabel.MouseLeave
        C4_ShowClockAdjustDetails = False
        SecondsTickTimer_C4_GeneralTab()

    End Sub

    ''' <summary>
    ''' Day 0 in byte 102 means no preset start. A nonzero day with PresetStart shows when logging
    ''' begins, worked out from the logger's clock rather than the PC's.
    ''' </summary>
    Private Sub DisplayStatusLabel()
        ' assumes comms active
        Dim Day, Hr As Byte
        Dim Clock As DateTime

        Day = C4_Memory(102)
        Hr = C4_Memory(103)

        ' Clock begins at tomorrow on the logger clock and is moved forward one day at a time to
        ' find the next matching day of the month.
        Clock = LoggerClock.AddDays(1.0) ' aligned to local day clock

        If Logging Then
            If CurrentFeatures_C4.PresetStart And (Day > 0) Then
                StatusLabel.Text = "Waiting to start "
                ' "today" needs the preset hour to be still ahead. A preset for today at an hour
                ' already passed ends in the loop below, which finds the same day next month.
                If (Day = LoggerClock.Day) And (Hr > LoggerClock.Hour) Then
                    StatusLabel.Text &= "today"
                ElseIf (Day = Clock.Day) Then
                    StatusLabel.Text &= "tomorrow"
                ElseIf Day <= 31 Then
                    ' Example: logger on the 10th, preset day 13. Clock goes 11th, 12th, 13th and
                    ' shows "on 13" with the month. Day 31 skips shorter months until one with 31
                    ' days.
                    Do
                        Clock = Clock.AddDays(1)
                    Loop Until Clock.Day = Day
                    ' A day above 31 adds no date text at all.
                    StatusLabel.Text &= "on " & Clock.ToString("dd MMM")
                End If
                StatusLabel.Text &= " at " & Hr.ToString("00") & ":00"
            Else
                StatusLabel.Text = _LOGGING
            End If
        Else
            StatusLabel.Text = "STANDBY"
        End If

    End Sub


    ''' <summary>
    ''' Bit 2 (&amp;H04) of byte 96 follows the combo index, 0 or 1: 0x13 with index 1 gives (0x13
    ''' And 0xFB) + 4 = 0x17. The write is queued only when the byte changes and only while the
    ''' combo box is enabled.
    ''' </summary>
    Private Sub LoggingModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoggingModeComboBox.SelectedIndexChanged
        Dim B As Byte


        If LoggingModeComboBox.Enabled Then
            B = (C4_Memory(96) And &HFB) + 4 * LoggingModeComboBox.SelectedIndex
            If B <> C4_Memory(96) Then
                ' set REGSTN bit (0x0004)
                C4_Memory(96) = B
                ' write just simulate logmode switch
                C4_CQAddWrite(96, 1, EventHandlerTypes.CommsEvent.None, 1)
            End If
        End If
    End Sub

#Region " NOTEPAD TAB "

    ''' <summary>
    ''' Empties the title and hides all seven prompt/value pairs.
    ''' </summary>
    Private Sub NpMainClear()

        Dim I As Integer

        NpTitleLabel.Text = ""

        For I = 0 To 6
            NpMainPromptLabels(I).Visible = False
            NpMainValueTextBoxes(I).Visible = False
        Next

    End Sub


    Friend Sub DisplayNotepadLine(ByVal LineNo As Short)
        Dim I As Integer

        If LineNo = 1 Then
            ' Doubling & stops the label treating it as a mnemonic prefix. A title of just "!" is
            ' shown as "No notepad".
            NpTitleLabel.Text = Replace(C4_LoggerNotepad.Lines(1), "&", "&&")
            ' just a single exclamation mark - no notepad
            If NpTitleLabel.Text = "!" Then NpTitleLabel.Text = "No notepad"

        ElseIf LineNo = 2 Then
            ' display main notepad field prompt labels and value text boxes
            For I = 0 To 6
                ' The index stored in Tag is how the TextChanged handler finds the matching
                ' DisplayMainFields entry.
                NpMainValueTextBoxes(I).Tag = I
                SetupNpMainPair(C4_LoggerNotepad.DisplayMainFields(I), NpMainPromptLabels(I), NpMainValueTextBoxes(I))
            Next

        End If

    End Sub

    ''' <summary>
    ''' A field is shown only when it is valid and has a non-empty prompt, which gets a trailing
    ''' colon if it lacks one. The value box is limited to the field's length: editable when
    ''' ValueFieldType is 0, grey and read-only otherwise.
    ''' </summary>
    Friend Sub SetupNpMainPair(ByRef npf As NotepadClass.Field, ByRef lbl As Label, ByRef tbx As TextBox)
        With tbx
            If npf.Valid And (npf.PromptField <> "") Then
                ' prompt label
                lbl.Text = Replace(npf.PromptField, "&", "&&")
                If Not lbl.Text.EndsWith(":") Then lbl.Text &= ":"
                lbl.Visible = True
                ' value textbox
                .Text = RTrim(C4_LoggerNotepad.GetValueText(npf))
                .MaxLength = npf.ValueFieldLength
                If npf.ValueFieldType = 0 Then
                    ' set up empty line fields
                    .BackColor = SystemColors.Window
                    .ReadOnly = False
                Else
                    ' fixed value lines
                    .BackColor = Color.LightGray
                    .ReadOnly = True
                End If
                .Visible = True

            Else
                lbl.Visible = False
                .Visible = False
            End If
        End With
    End Sub

    ' notepad main value event text changed
    Private Sub NpMainValueTextBox_TextChanged(sender As TextBox, e As EventArgs) Handles NpMainValueTextBox1.TextChanged, NpMainValueTextBox2.TextChanged, NpMainValueTextBox3.TextChanged, NpMainValueTextBox4.TextChanged, NpMainValueTextBox5.TextChanged, NpMainValueTextBox6.TextChanged, NpMainValueTextBox7.TextChanged
        ' also handles NpMainValueTextBoxes(*).TextChanged
        Static Stripping As Boolean

        ' Changes to hidden boxes are ignored, including text loaded before a box is made visible.
        If sender.Visible Then
            ' prevent processing if a single ! is entered as 
            ' !! works out to ! so exit which allows !! use as an escape character
            If Not Stripping AndAlso sender.Text.StartsWith("!") Then
                ' Setting Text re-enters this handler with Stripping set, which skips this branch
                ' and stores the shortened text. "!abc" is stored as "abc" and "!!abc" as "!abc",
                ' so a value can begin with ! only when it is typed doubled.
                Stripping = True
                sender.Text = Mid(sender.Text, 2)
                Stripping = False
            Else
                Dim Field As NotepadClass.Field = C4_LoggerNotepad.DisplayMainFields(sender.Tag)
                ' Comparing with trailing spaces trimmed means padding alone does not mark the
                ' notepad changed.
                If Field.Valid AndAlso (RTrim(sender.Text) <> RTrim(C4_LoggerNotepad.GetValueText(Field))) Then

                    ' store to notepad field and update display text to trimmed version
                    C4_LoggerNotepad.SetValueText(Field, sender.Text)
                    IndicateNotepadChanged()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Marks the notepad (C4) or scratchpad (N4) as edited but not yet written: the Save/Undo bar
    ''' appears and, through NotepadChanged, the status strip turns red (Comms.UpdateStatusStrip).
    ''' </summary>
    Private Sub IndicateNotepadChanged()
        NotepadChanged = True
        NpChangesPanel.BackColor = Color.Red
        ' The IIf result is converted with CStr before the text is joined.
        NpChangesLabel.Text = CStr(IIf(CurrentProtocol = LoggerProtocol.N4, "Scratchpad", "Notepad")) & " changes not saved to logger"
        NpChangesLabel.Visible = True
        NpSaveButton.Visible = True
        NpUndoButton.Visible = True
        ' The same message is mirrored on the General tab.
        GTabNpChangesLabel.Text = NpChangesLabel.Text
        ' Forces the status strip to be redrawn on the next comms tick.
        CurrentConnectedMode = ConnectedMode.Unknown
    End Sub

    ''' <summary>
    ''' Reverses IndicateNotepadChanged: clears NotepadChanged, hides the Save/Undo bar and the
    ''' General tab message, and resets CurrentConnectedMode so the status strip is redrawn.
    ''' </summary>
    Private Sub IndicateNotepadUnchanged()
        NotepadChanged = False
        NpChangesPanel.BackColor = SystemColors.Control
        NpChangesLabel.Visible = False
        NpSaveButton.Visible = False
        NpUndoButton.Visible = False
        GTabNpChangesLabel.Text = ""
        CurrentConnectedMode = ConnectedMode.Unknown
    End Sub

    ''' <summary>
    ''' Saves according to CurrentProtocol, records what was sent as the new undo point, then clears
    ''' the changed indication. The undo point is taken when the writes are queued.
    ''' </summary>
    Private Sub NpSaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NpSaveButton.Click
        Select Case CurrentProtocol
            Case LoggerProtocol.C4
                ' Only line 1 is queued here; each WriteNotepad reply queues the next line
                ' (Logger_C4_Protocol), so the whole notepad is written in order.
                If C4_LoggerNotepad.Count > 0 Then
                    Dim cmd As Byte() = {CByte(C4_Cmd.WriteNotepad), 0}
                    cmd = cmd.Concat(System.Text.Encoding.Default.GetBytes(C4_LoggerNotepad.Lines(1) & vbCr)).ToArray
                    CommsQueue_AddCommand(cmd, EventHandlerTypes.CommsEvent.None, 1)
                End If
                ' The undo copy is 1-based like Lines; clearing it first leaves no lines from a
                ' longer earlier notepad behind.
                Array.Clear(C4_SavedNotepadLines, 0, C4_SavedNotepadLines.Length)
                For i As Integer = 1 To C4_LoggerNotepad.Count
                    C4_SavedNotepadLines(i) = C4_LoggerNotepad.Lines(i)
                Next
                C4_SavedNotepadCount = C4_LoggerNotepad.Count
                C4_LoggerNotepad.Changed = False
            Case LoggerProtocol.N4
                ' The scratchpad text fills the Scratchpad table from byte 4 (as read in
                ' N4_GeneralTab_N4_Scratchpad) and is written in blocks of at most &H80 bytes.
                Dim tablenumber As Short = N4_FindTableFromStrategy(N4_Strategy.Scratchpad)
                Dim table As Byte() = N4_Tables(tablenumber)
                ' The text is padded with spaces to the box's maximum length so the whole area is
                ' overwritten, and the byte count is capped at that length.
                Dim text As String = N4_ScratchpadTextBox.Text.PadRight(N4_ScratchpadTextBox.MaxLength)
                Dim bytes As Byte() = System.Text.Encoding.Default.GetBytes(text)
                Dim count As Integer = Math.Min(bytes.Length, N4_ScratchpadTextBox.MaxLength)
                Buffer.BlockCopy(bytes, 0, table, 4, count)
                Dim address As Integer = 4
                ' With 300 bytes, for example, the writes are 128 bytes at 4, 128 at 132 and 44 at
                ' 260.
                While count > 0
                    Dim len As Integer = Math.Min(count, &H80)
                    N4_CQAddWrite(tablenumber, address, len, EventHandlerTypes.CommsEvent.None, 1)
                    address += len
                    count -= len
                End While
                ' The padded text becomes the undo point.
                N4_SavedScratchpad = text
        End Select
        IndicateNotepadUnchanged()
    End Sub

    ''' <summary>
    ''' Returns to the last saved state rather than reversing single edits. For C4 the notepad is
    ''' rebuilt from the saved lines, redisplayed, and ScalingChanged(-1, True) is called.
    ''' </summary>
    Private Sub NpUndoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NpUndoButton.Click
        Select Case CurrentProtocol
            Case LoggerProtocol.C4
                ' Rebuilds the notepad from the lines last read from (or written to) the logger.
                C4_LoggerNotepad.Clear()
                For i As Integer = 1 To C4_SavedNotepadCount
                    C4_LoggerNotepad.Add(C4_SavedNotepadLines(i))
                Next
                DisplayNotepadLine(1)
                DisplayNotepadLine(2)
                ScalingChanged(-1S, True)
            Case LoggerProtocol.N4
                ' For N4, only the scratchpad text box is reset to the saved text.
                N4_ScratchpadTextBox.Text = N4_SavedScratchpad
        End Select
        IndicateNotepadUnchanged()
    End Sub

    ' main notepad select value event on got focus
    Private Sub TextBox_Enter1(sender As Object, e As EventArgs) Handles NpMainValueTextBox1.Enter, NpMainValueTextBox2.Enter, NpMainValueTextBox3.Enter, NpMainValueTextBox4.Enter, NpMainValueTextBox5.Enter, NpMainValueTextBox6.Enter, NpMainValueTextBox7.Enter
        ' also handles NpMainValueTextBoxes(*).Enter
        sender.Select(0, sender.Text.Length)
    End Sub
#End Region

#Region "GPS FORM"

    ''' <summary>
    ''' The three labels are cleared first, so an unknown location, or one with accuracy of 1000 m
    ''' or worse, leaves no stale coordinates. The accuracy is still shown when it is too poor for
    ''' coordinates.
    ''' </summary>
    Private Sub GeoWatcher_PositionChanged(ByVal sender As Object, ByVal e As System.Device.Location.GeoPositionChangedEventArgs(Of System.Device.Location.GeoCoordinate))
        Dim loc As GeoCoordinate = e.Position.Location

        ' Update the user interface, testing for valid data. NaN = invalid.
        GeoLocAccuracyLabel.Text = ""
        LatitudeLabel.Text = ""
        LongitudeLabel.Text = ""
        If Not loc.IsUnknown Then

            ' The reported horizontal accuracy, in metres.
            GeoLocAccuracyLabel.Text = "±" & loc.HorizontalAccuracy & "m"
            If loc.HorizontalAccuracy < 1000.0 Then
                ' Fixed six-decimal text, the same text later used by RecordGPSLocButton and
                ' ShowMapButton.
                LatitudeLabel.Text = loc.Latitude.ToString("0.000000")
                LongitudeLabel.Text = loc.Longitude.ToString("0.000000")
                GeoLocationHighlight(True)
                ' A good fix highlights the labels orange and starts the 5000 ms timer, whose
                ' Elapsed handler removes the highlight.
                GeoHighlightTimer.Interval = 5000.0
                GeoHighlightTimer.Start()
            End If
        End If
        loc = Nothing

    End Sub

    ''' <summary>
    ''' Ready enables the GPS group box; any other status clears the shown values but leaves the
    ''' box's enabled state as it is.
    ''' </summary>
    Private Sub GeoWatcher_StatusChanged(ByVal sender As Object, ByVal e As System.Device.Location.GeoPositionStatusChangedEventArgs)
        Select Case e.Status
            Case GeoPositionStatus.Ready
                ' The location service is working.
                GPSLocationGroupBox.Enabled = True

            Case Else
                ' The Location component is still initializing
                ' or is disabled because the device has locations turned off.
                LatitudeLabel.Text = ""
                LongitudeLabel.Text = ""
                GeoLocAccuracyLabel.Text = ""

        End Select

    End Sub

    Private Sub GeoUpdateTimer_Elapsed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoHighlightTimer.Elapsed

        GeoLocationHighlight(False)
    End Sub

    ''' <summary>
    ''' IIf picks orange for a highlight and transparent otherwise, for all three labels.
    ''' </summary>
    Private Sub GeoLocationHighlight(state As Boolean)
        LatitudeLabel.BackColor = IIf(state, Color.Orange, Color.Transparent)
        LongitudeLabel.BackColor = IIf(state, Color.Orange, Color.Transparent)
        GeoLocAccuracyLabel.BackColor = IIf(state, Color.Orange, Color.Transparent)
    End Sub

    Private Sub RecordGPSLocButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecordGPSLocButton.Click
        With C4_LoggerNotepad
            If .Count > 2 Then
                If Not .GPSLOCField.Valid Then
                    ' add GPS LOC field and reload notepad
                    .Lines(2) &= "\?GPS LOC:\                       "
                    .Refresh(2)
                End If

                ' The value is the shown latitude and longitude joined by a space, so empty labels
                ' store just a space.
                .SetValueText(.GPSLOCField, LatitudeLabel.Text & " " & LongitudeLabel.Text)
                DisplayNotepadLine(2)
                IndicateNotepadChanged()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Builds the map address from the ShowMapURL option by replacing the first %LT with the shown
    ''' latitude and the first %LN with the shown longitude. For example, "q=%LT,%LN" with 12.500000
    ''' and 45.250000 becomes "q=12.500000,45.250000".
    ''' </summary>
    Private Sub ShowMapButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowMapButton.Click
        Dim Temp As String
        Dim Code As Short
        Try
            Temp = Options.CurrentOptions.ShowMapURL


            Code = InStr(Temp, "%LT")
            If Code = 0 Then
                ' A missing code offers to open the options dialog at the URL field and leaves
                ' without opening a browser.
                If MsgBox("No latitude code (%LT) in URL." & vbCrLf & "Review URL?", _
                                 MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    OptionsDialogue(OptionsForm.FocusType.ShowMapURL)
                End If
                Exit Sub
            End If
            ' InStr is 1-based: Left keeps everything before the code, and Mid from Code + 3 skips
            ' its three characters.
            Temp = Strings.Left(Temp, Code - 1) & LatitudeLabel.Text & Mid(Temp, Code + 3)
            Code = InStr(Temp, "%LN")
            If Code = 0 Then
                If MsgBox("No longitude code (%LN) in URL." & vbCrLf & "Review URL?", _
                                 MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    OptionsDialogue(OptionsForm.FocusType.ShowMapURL)
                End If
                Exit Sub
            End If
            Temp = Strings.Left(Temp, Code - 1) & LongitudeLabel.Text & Mid(Temp, Code + 3)

            OpenOnDesktop(Temp)
        Catch ex As Exception
            ' Any failure while reading the option, building the address or opening it ends in
            ' this message.
            MsgBox("Unable to start browser to show map." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

#End Region

End Class
