' Edits the logger's two clocked outputs. Each output can be switched on, routed to control output
' 1 or 2, and given up to two daily on-periods. Each change is copied into the C4_Memory image and
' queued for writing with C4_CQAddWrite. The time pickers hold the working values: a mouse drag on
' a graph sets a picker's value on every move, but the memory write waits while CO1Grabbed or
' CO2Grabbed is set, until MouseUp replays the matching ValueChanged handler. UpdateWarnings runs
' on each enable or output change. Test mode saves the CO1 times, overrides them and later
' restores them, bracketed by commands on the comms queue.
Option Explicit On
Imports System.Runtime.InteropServices.Marshal
Imports System.Math
Imports System.Runtime.InteropServices
Imports Microsoft.Win32.SafeHandles
Imports System.Resources
Imports System.Threading.Thread
Imports System.Management

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

#Region "ClockedOutputConfiguration"

    ''' <summary>
    ''' Works out whether control output 1 or 2 is claimed by one of the alarm entries in memory,
    ''' then shows a warning panel for each enabled clocked output that targets a claimed output.
    ''' Clocked output 2 also gets a warning when it targets the same control output as clocked
    ''' output 1.
    ''' </summary>
    Private Sub UpdateWarnings()
        Dim CO1warning As Boolean = False
        Dim CO2warning As Boolean = False

        ' Bits 1 and 2 of byte 472 count only when the feature flag is present. A set bit stops
        ' the matching output from being flagged, whatever the alarm entries say.
        Dim Alarm1acknowledgeenabled As Boolean = CurrentFeatures_C4.DivertAlarmsAndClockedOutputs AndAlso (C4_Memory(472) And 1) > 0
        Dim Alarm2acknowledgeenabled As Boolean = CurrentFeatures_C4.DivertAlarmsAndClockedOutputs AndAlso (C4_Memory(472) And 2) > 0

        Dim index As Integer
        For index = 0 To 7
            ' These are eight entries, two bytes apart (80, 82 ... 94). Bit 64 marks control
            ' output 1 and bit 32 marks control output 2. An entry that counts for output 1 is
            ' still checked for bit 32.
            Dim warningflag As Byte = C4_Memory(80 + index * 2)
            If (warningflag And 64) > 0 AndAlso Not Alarm1acknowledgeenabled Then
                CO1warning = True
            End If
            If (warningflag And 32) > 0 AndAlso Not Alarm2acknowledgeenabled Then
                CO2warning = True
            End If
        Next

        CO1WarningPanel.Visible = False

        ' In VB, And binds tighter than Or, so this reads (index 0 and output 1 claimed) or (index
        ' 1 and output 2 claimed), all gated by the enable checkbox.
        If CO1EnableCheckBox.Checked AndAlso (CO1NumComboBox.SelectedIndex = 0 And CO1warning Or CO1NumComboBox.SelectedIndex = 1 And CO2warning) Then
            CO1WarningPanel.Visible = True
            CO1WarningLabel.Text = "Control output " & CO1NumComboBox.SelectedIndex + 1 & " not available" & vbNewLine & "in this logger configuration"
        End If

        CO2WarningPanel.Visible = False
        If CO2EnableCheckBox.Checked Then
            ' The duplicate check comes first, so when both outputs clash only that message shows,
            ' even if the output is also claimed by an alarm.
            If CO1EnableCheckBox.Checked AndAlso CO1NumComboBox.SelectedIndex = CO2NumComboBox.SelectedIndex Then
                CO2WarningPanel.Visible = True
                CO2WarningLabel.Text = "Control output same as Clocked" & vbNewLine & "Output 1 so will not operate."
            ElseIf CO2NumComboBox.SelectedIndex = 0 And CO1warning Or CO2NumComboBox.SelectedIndex = 1 And CO2warning Then
                CO2WarningPanel.Visible = True
                CO2WarningLabel.Text = "Control output " & CO2NumComboBox.SelectedIndex + 1 & " not available" & vbNewLine & "in this logger configuration"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enables or greys the CO1 settings, refreshes warnings and writes the enable bit (bit 0 of
    ''' byte 719). If both outputs would then share a control output, CO1 is moved to the other one.
    ''' </summary>
    Private Sub CO1EnableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO1EnableCheckBox.CheckedChanged
        CO1GroupBox.Enabled = CO1EnableCheckBox.Checked
        UpdateWarnings()
        ' The memory write and the swap happen only while the checkbox itself is enabled. When it
        ' is disabled, only the group box state and the warnings change.
        If CO1EnableCheckBox.Enabled Then
            'If enabling this one, and two are using same output, swap CO1
            If CO1EnableCheckBox.Checked And CO2EnableCheckBox.Checked AndAlso CO1NumComboBox.SelectedIndex = CO2NumComboBox.SelectedIndex Then
                ' Bit 1 (value 2) of byte 719 selects control output 2 for CO1. For example, if
                ' CO2 uses index 0, CO1 is set to output 2 by adding 2 after clearing bit 1 with
                ' mask 253.
                C4_Memory(719) = (C4_Memory(719) And 253) + IIf(CO2NumComboBox.SelectedIndex = 0, 2, 0)
                ' Memory is updated before the combo changes. The combo's SelectedIndexChanged
                ' handler then finds byte 719 already matching and skips a second write.
                CO1NumComboBox.SelectedIndex = 1 - CO1NumComboBox.SelectedIndex
            End If
            C4_Memory(719) = (C4_Memory(719) And 254) + IIf(CO1EnableCheckBox.Checked, 1, 0)
            ' The single write covers both the swap and the enable bit, because both live in byte
            ' 719.
            C4_CQAddWrite(719, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If

    End Sub

    Private Sub CO1NumComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO1NumComboBox.SelectedIndexChanged
        UpdateWarnings()
        If CO1NumComboBox.Enabled Then
            ' Clears bit 1 with mask 253, then sets it (value 2) when index 1 (control output 2)
            ' is chosen. The other bits of byte 719 are kept.
            Dim tmp As Byte = (C4_Memory(719) And 253) + IIf(CO1NumComboBox.SelectedIndex = 1, 2, 0)
            ' Writes only on a real change. This is also why a combo change caused by the swap in
            ' the enable handler does not queue a duplicate write.
            If tmp <> C4_Memory(719) Then
                C4_Memory(719) = tmp
                C4_CQAddWrite(719, 1, EventHandlerTypes.CommsEvent.None, 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the phase 1 start as hour in byte 720 and minute in byte 721, then redraws the CO1
    ''' graph. The state label is refreshed even when the picker is disabled.
    ''' </summary>
    Private Sub CO1Phase1StartDateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO1Phase1StartDateTimePicker.ValueChanged
        SetCO1Phase1StateLabel()
        If CO1Phase1StartDateTimePicker.Enabled Then
            ' During a graph drag this runs on every mouse move. The write is held back until
            ' MouseUp clears CO1Grabbed and calls this handler again.
            If Not CO1Grabbed Then
                C4_Memory(720) = CO1Phase1StartDateTimePicker.Value.Hour
                C4_Memory(721) = CO1Phase1StartDateTimePicker.Value.Minute
                ' A two-byte write starting at 720 sends hour and minute together.
                C4_CQAddWrite(720, 2, EventHandlerTypes.CommsEvent.None, 1)
            End If
            CO1GraphPictureBox.Invalidate()
        End If

    End Sub

    ''' <summary>
    ''' Same as the start handler, using bytes 722 (hour) and 723 (minute) for the phase 1 end.
    ''' </summary>
    Private Sub CO1Phase1EndDateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO1Phase1EndDateTimePicker.ValueChanged
        SetCO1Phase1StateLabel()
        If CO1Phase1EndDateTimePicker.Enabled Then
            If Not CO1Grabbed Then
                C4_Memory(722) = CO1Phase1EndDateTimePicker.Value.Hour
                C4_Memory(723) = CO1Phase1EndDateTimePicker.Value.Minute
                C4_CQAddWrite(722, 2, EventHandlerTypes.CommsEvent.None, 1)
            End If
            CO1GraphPictureBox.Invalidate()
        End If

    End Sub

    ''' <summary>
    ''' A phase whose start equals its end is treated as inactive. Otherwise both edge labels are
    ''' shown above the graph at the x position of their time.
    ''' </summary>
    Private Sub SetCO1Phase1StateLabel()
        If CO1Phase1StartDateTimePicker.Value = CO1Phase1EndDateTimePicker.Value Then
            CO1Phase1StateLabel.Text = "1: INACTIVE"
            CO1Phase1StateLabel.BackColor = Color.Transparent
            CO1Phase1StartLabel.Visible = False
            CO1Phase1EndLabel.Visible = False
        Else
            CO1Phase1StateLabel.Text = "1: ACTIVE"
            CO1Phase1StateLabel.BackColor = Color.LightGreen
            Dim min As Int16
            CO1Phase1StartLabel.Visible = True
            min = CO1Phase1StartDateTimePicker.Value.Hour * 60 + CO1Phase1StartDateTimePicker.Value.Minute
            ' The label goes at COGRAPHLEFT plus the minute's share of COGRAPHWIDTH, 8 pixels left
            ' to centre it and 12 pixels above the picture box. For example, 12:00 is 720 minutes,
            ' which puts the label at half of COGRAPHWIDTH.
            CO1Phase1StartLabel.Location = CO1GraphPictureBox.Location + New Size(COGRAPHLEFT + COGRAPHWIDTH * min \ 1440 - 8, -12)
            CO1Phase1EndLabel.Visible = True
            min = CO1Phase1EndDateTimePicker.Value.Hour * 60 + CO1Phase1EndDateTimePicker.Value.Minute
            CO1Phase1EndLabel.Location = CO1GraphPictureBox.Location + New Size(COGRAPHLEFT + COGRAPHWIDTH * min \ 1440 - 8, -12)
        End If

    End Sub

    ''' <summary>
    ''' Phase 2 start of CO1 is stored as hour and minute in bytes 724 and 725, and is held back
    ''' during a drag like phase 1.
    ''' </summary>
    Private Sub CO1Phase2StartDateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO1Phase2StartDateTimePicker.ValueChanged
        SetCO1Phase2StateLabel()
        If CO1Phase2StartDateTimePicker.Enabled Then
            If Not CO1Grabbed Then
                C4_Memory(724) = CO1Phase2StartDateTimePicker.Value.Hour
                C4_Memory(725) = CO1Phase2StartDateTimePicker.Value.Minute
                C4_CQAddWrite(724, 2, EventHandlerTypes.CommsEvent.None, 1)
            End If
            CO1GraphPictureBox.Invalidate()
        End If

    End Sub

    ''' <summary>
    ''' Phase 2 end of CO1 is stored as hour and minute in bytes 726 and 727.
    ''' </summary>
    Private Sub CO1Phase2EndDateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO1Phase2EndDateTimePicker.ValueChanged
        SetCO1Phase2StateLabel()
        If CO1Phase2EndDateTimePicker.Enabled Then
            If Not CO1Grabbed Then
                C4_Memory(726) = CO1Phase2EndDateTimePicker.Value.Hour
                C4_Memory(727) = CO1Phase2EndDateTimePicker.Value.Minute
                C4_CQAddWrite(726, 2, EventHandlerTypes.CommsEvent.None, 1)
            End If
            CO1GraphPictureBox.Invalidate()
        End If

    End Sub

    ''' <summary>
    ''' Mirrors SetCO1Phase1StateLabel for phase 2: equal start and end means inactive and hides
    ''' both edge labels.
    ''' </summary>
    Private Sub SetCO1Phase2StateLabel()
        If CO1Phase2StartDateTimePicker.Value = CO1Phase2EndDateTimePicker.Value Then
            CO1Phase2StateLabel.Text = "2: INACTIVE"
            CO1Phase2StateLabel.BackColor = Color.Transparent
            CO1Phase2StartLabel.Visible = False
            CO1Phase2EndLabel.Visible = False
        Else
            CO1Phase2StateLabel.Text = "2: ACTIVE"
            CO1Phase2StateLabel.BackColor = Color.LightGreen
            Dim min As Int16
            CO1Phase2StartLabel.Visible = True
            min = CO1Phase2StartDateTimePicker.Value.Hour * 60 + CO1Phase2StartDateTimePicker.Value.Minute
            CO1Phase2StartLabel.Location = CO1GraphPictureBox.Location + New Size(COGRAPHLEFT + COGRAPHWIDTH * min \ 1440 - 8, -12)
            CO1Phase2EndLabel.Visible = True
            min = CO1Phase2EndDateTimePicker.Value.Hour * 60 + CO1Phase2EndDateTimePicker.Value.Minute
            CO1Phase2EndLabel.Location = CO1GraphPictureBox.Location + New Size(COGRAPHLEFT + COGRAPHWIDTH * min \ 1440 - 8, -12)
        End If

    End Sub

    ''' <summary>
    ''' Setting start and end both to 00:00 makes the phase inactive. Each assignment fires
    ''' ValueChanged, which writes the cleared times to memory.
    ''' </summary>
    Private Sub CO1Phase1DisableButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO1Phase1ClearButton.Click
        CO1Phase1StartDateTimePicker.Value = Time(0, 0)
        CO1Phase1EndDateTimePicker.Value = Time(0, 0)
    End Sub

    Private Sub CO1Phase2DisableButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO1Phase2ClearButton.Click
        CO1Phase2StartDateTimePicker.Value = Time(0, 0)
        CO1Phase2EndDateTimePicker.Value = Time(0, 0)
    End Sub

    ''' <summary>
    ''' Forces CO1 on for almost the whole day: phase 1 runs 00:00 to 23:59 (equal times would mean
    ''' inactive) and phase 2 is cleared.
    ''' </summary>
    Private Sub CO1TestONButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO1TestONButton.Click
        ' Test mode starts before the pickers are overwritten, so the saved times are the user's
        ' settings rather than the test values.
        CO1StartTestMode()
        CO1Phase1StartDateTimePicker.Value = Time(0, 0)
        CO1Phase1EndDateTimePicker.Value = Time(23, 59)
        CO1Phase2StartDateTimePicker.Value = Time(0, 0)
        CO1Phase2EndDateTimePicker.Value = Time(0, 0)
    End Sub

    ''' <summary>
    ''' Clears both phases, so CO1 has no on-period while in test mode.
    ''' </summary>
    Private Sub CO1TestOFFButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO1TestOFFButton.Click
        CO1StartTestMode()
        CO1Phase1StartDateTimePicker.Value = Time(0, 0)
        CO1Phase1EndDateTimePicker.Value = Time(0, 0)
        CO1Phase2StartDateTimePicker.Value = Time(0, 0)
        CO1Phase2EndDateTimePicker.Value = Time(0, 0)
    End Sub

    Private Sub CO1TestFinishButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO1TestFinishButton.Click
        CO1StopTestMode()
    End Sub

    ''' <summary>
    ''' Colours the test box red on every call. Times are saved only on the first entry, so pressing
    ''' ON then OFF still keeps the settings from before the test.
    ''' </summary>
    Private Sub CO1StartTestMode()
        CO1TestGroupBox.ForeColor = Color.White
        CO1TestGroupBox.BackColor = Color.Red
        If Not CO1InTestMode Then
            CO1InTestMode = True
            CO1SavedTimes.Phase1Start = CO1Phase1StartDateTimePicker.Value
            CO1SavedTimes.Phase1End = CO1Phase1EndDateTimePicker.Value
            CO1SavedTimes.Phase2Start = CO1Phase2StartDateTimePicker.Value
            CO1SavedTimes.Phase2End = CO1Phase2EndDateTimePicker.Value
            ' Queues CriticalBegin8 once per test session. CO1StopTestMode sends the matching
            ' CriticalEnd8.
            CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.CriticalBegin8, 1)
        End If
    End Sub

    ''' <summary>
    ''' Returns the test box to normal colours. If a test was running, restores the saved times and
    ''' queues CriticalEnd8.
    ''' </summary>
    Private Sub CO1StopTestMode()
        CO1TestGroupBox.ForeColor = SystemColors.ControlText
        CO1TestGroupBox.BackColor = Color.Transparent
        If CO1InTestMode Then
            CO1InTestMode = False
            ' Restoring the pickers fires their ValueChanged handlers, which write the original
            ' times back to memory.
            CO1Phase1StartDateTimePicker.Value = CO1SavedTimes.Phase1Start
            CO1Phase1EndDateTimePicker.Value = CO1SavedTimes.Phase1End
            CO1Phase2StartDateTimePicker.Value = CO1SavedTimes.Phase2Start
            CO1Phase2EndDateTimePicker.Value = CO1SavedTimes.Phase2End
            CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.CriticalEnd8, 1)
        End If
    End Sub

    Private Sub CO1InvertButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO1InvertButton.Click
        CO1Inverted = Not CO1Inverted
        CO1GraphPictureBox.Invalidate()
        ' Bit 6 (value 64) of byte 472 is cleared with mask &HBF and set to 64 when CO1 is not
        ' inverted, so inverted corresponds to a cleared bit.
        C4_Memory(472) = (C4_Memory(472) And &HBF) + IIf(CO1Inverted, 0, 64)
        C4_CQAddWrite(472, 1, EventHandlerTypes.CommsEvent.None, 1)
    End Sub

    ''' <summary>
    ''' Left-clicking over an empty phase slot places that phase's start at the clicked time.
    ''' Hovering then moves to its end, so the drag that follows sets the end. Clicking on any
    ''' hovered edge starts a drag.
    ''' </summary>
    Private Sub CO1GraphPictureBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO1GraphPictureBox.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If HoveredCO1 = C4_ClockedOutputs.NewPhase1 Or HoveredCO1 = C4_ClockedOutputs.NewPhase2 Then
                ' Converts x to minutes of the day. For example, a click at COGRAPHLEFT plus half
                ' of COGRAPHWIDTH gives 720, which is 12:00. The value is clamped to 0..1439.
                Dim min As Int16 = (e.X - COGRAPHLEFT) * 1440 \ COGRAPHWIDTH
                If min < 0 Then
                    min = 0
                ElseIf min >= 1440 Then
                    min = 1439
                End If
                ' The date part is fixed; only the hour and minute are read back from the pickers.
                Dim t As DateTime = New DateTime(2000, 1, 1, min \ 60, min Mod 60, 0)
                If HoveredCO1 = C4_ClockedOutputs.NewPhase1 Then
                    ' CO1Grabbed is still False here, so this start time is written to memory at
                    ' once.
                    CO1Phase1StartDateTimePicker.Value = t
                    HoveredCO1 = C4_ClockedOutputs.Phase1End
                    CO1Phase1EndDateTimePicker.Focus()
                Else
                    CO1Phase2StartDateTimePicker.Value = t
                    HoveredCO1 = C4_ClockedOutputs.Phase2End
                    CO1Phase2EndDateTimePicker.Focus()
                End If
                CO1GraphPictureBox.Cursor = Cursors.VSplit
            End If
            ' Any hovered target, including the end just chosen for a new phase, begins a drag.
            If HoveredCO1 <> C4_ClockedOutputs.None Then
                CO1Grabbed = True
            End If
        End If
    End Sub

    Private Sub CO1GraphPictureBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO1GraphPictureBox.MouseUp
        ' The grab flag is cleared before the handler is called, so the handler's Not CO1Grabbed
        ' check passes and the final dragged time is written once.
        If e.Button = Windows.Forms.MouseButtons.Left And CO1Grabbed Then
            CO1Grabbed = False
            Select Case HoveredCO1
                Case C4_ClockedOutputs.Phase1Start
                    CO1Phase1StartDateTimePicker_ValueChanged(Nothing, Nothing)
                Case C4_ClockedOutputs.Phase1End
                    CO1Phase1EndDateTimePicker_ValueChanged(Nothing, Nothing)
                Case C4_ClockedOutputs.Phase2Start
                    CO1Phase2StartDateTimePicker_ValueChanged(Nothing, Nothing)
                Case C4_ClockedOutputs.Phase2End
                    CO1Phase2EndDateTimePicker_ValueChanged(Nothing, Nothing)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' While dragging, moves the grabbed edge to the pointer's time. Otherwise it hit-tests the
    ''' graph to choose the hover target, focuses the matching picker and sets the cursor.
    ''' </summary>
    Private Sub CO1GraphPictureBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO1GraphPictureBox.MouseMove
        ' Minutes are computed before the grab check because both branches use them. Only the drag
        ' branch clamps them, since hover testing needs off-graph positions too.
        Dim min As Int16 = (e.X - COGRAPHLEFT) * 1440 \ COGRAPHWIDTH
        If CO1Grabbed Then
            If min < 0 Then
                min = 0
            ElseIf min >= 1440 Then
                min = 1439
            End If
            ' Setting a picker fires its ValueChanged handler, which moves the label and redraws
            ' but writes no memory while grabbed.
            Dim t As DateTime = New DateTime(2000, 1, 1, min \ 60, min Mod 60, 0)
            Select Case HoveredCO1
                Case C4_ClockedOutputs.Phase1Start
                    CO1Phase1StartDateTimePicker.Value = t
                Case C4_ClockedOutputs.Phase1End
                    CO1Phase1EndDateTimePicker.Value = t
                Case C4_ClockedOutputs.Phase2Start
                    CO1Phase2StartDateTimePicker.Value = t
                Case C4_ClockedOutputs.Phase2End
                    CO1Phase2EndDateTimePicker.Value = t
            End Select
        Else
            HoveredCO1 = C4_ClockedOutputs.None
            ' Only the vertical band from 5 to 41 pixels, where the graph trace is drawn, counts
            ' for hovering.
            If e.Y >= 5 And e.Y <= 41 Then
                Dim Phase1Start, Phase1End, Phase2Start, Phase2End As Int16
                Phase1Start = CO1Phase1StartDateTimePicker.Value.Hour * 60 + CO1Phase1StartDateTimePicker.Value.Minute
                Phase1End = CO1Phase1EndDateTimePicker.Value.Hour * 60 + CO1Phase1EndDateTimePicker.Value.Minute
                Phase2Start = CO1Phase2StartDateTimePicker.Value.Hour * 60 + CO1Phase2StartDateTimePicker.Value.Minute
                Phase2End = CO1Phase2EndDateTimePicker.Value.Hour * 60 + CO1Phase2EndDateTimePicker.Value.Minute
                If Phase1Start <> Phase1End Then
                    ' An edge is hit within 9 minutes either side. For example, with a start at
                    ' 480 (08:00), pointer minutes 471 to 489 select it. A start is checked before
                    ' an end, and inactive phases are skipped.
                    If Phase1Start + 9 >= min And Phase1Start - 9 <= min Then
                        HoveredCO1 = C4_ClockedOutputs.Phase1Start
                        CO1Phase1StartDateTimePicker.Focus()
                    ElseIf Phase1End + 9 >= min And Phase1End - 9 <= min Then
                        HoveredCO1 = C4_ClockedOutputs.Phase1End
                        CO1Phase1EndDateTimePicker.Focus()
                    End If
                End If
                ' Phase 2 edges are tested only if no phase 1 edge was hit, so phase 1 wins where
                ' edges overlap.
                If HoveredCO1 = C4_ClockedOutputs.None AndAlso Phase2Start <> Phase2End Then
                    If Phase2Start + 9 >= min And Phase2Start - 9 <= min Then
                        HoveredCO1 = C4_ClockedOutputs.Phase2Start
                        CO1Phase2StartDateTimePicker.Focus()
                    ElseIf Phase2End + 9 >= min And Phase2End - 9 <= min Then
                        HoveredCO1 = C4_ClockedOutputs.Phase2End
                        CO1Phase2EndDateTimePicker.Focus()
                    End If
                End If
                ' The range -9 to 1448 lets a new phase be placed slightly beyond either end of
                ' the graph, where MouseDown then clamps it. The first empty phase slot is offered
                ' first.
                If HoveredCO1 = C4_ClockedOutputs.None AndAlso (min > -9 And min < 1449) Then
                    If Phase1Start = Phase1End Then
                        HoveredCO1 = C4_ClockedOutputs.NewPhase1
                    ElseIf Phase2Start = Phase2End Then
                        HoveredCO1 = C4_ClockedOutputs.NewPhase2
                    End If
                End If
            End If
            Select Case HoveredCO1
                Case C4_ClockedOutputs.None
                    CO1GraphPictureBox.Cursor = Cursors.Default
                Case C4_ClockedOutputs.NewPhase1, C4_ClockedOutputs.NewPhase2
                    CO1GraphPictureBox.Cursor = Cursors.UpArrow
                Case Else
                    CO1GraphPictureBox.Cursor = Cursors.VSplit
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Leaving the graph clears both the hover target and the grab flag, so no drag carries over
    ''' when the pointer re-enters.
    ''' </summary>
    Private Sub CO1GraphPictureBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO1GraphPictureBox.MouseLeave
        CO1GraphPictureBox.Cursor = Cursors.Default
        HoveredCO1 = C4_ClockedOutputs.None
        CO1Grabbed = False
    End Sub

    ''' <summary>
    ''' Draws CO1's daily on/off trace over a background bitmap, which is greyed with grey text and
    ''' pen when CO1 is disabled. When enabled it adds a red marker at the logger clock.
    ''' </summary>
    Private Sub CO1GraphPictureBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles CO1GraphPictureBox.Paint
        e.Graphics.DrawImage(IIf(CO1EnableCheckBox.Checked, CO1GraphBitmap, CO1GraphGreyBitmap), 0, 0)
        ' The on level is normally the top row (y 5) and off is COGRAPHHEIGHT lower. Inversion
        ' swaps the two levels.
        Dim highY As Int16 = 5 + IIf(CO1Inverted, COGRAPHHEIGHT, 0)
        Dim lowY As Int16 = 5 + IIf(CO1Inverted, 0, COGRAPHHEIGHT)

        Dim fontbrush As Brush = IIf(CO1EnableCheckBox.Checked, Brushes.Black, Brushes.Gray)
        e.Graphics.DrawString(COON, Font, fontbrush, 5, highY - Font.Height \ 2)
        e.Graphics.DrawString(COOFF, Font, fontbrush, 0, lowY - Font.Height \ 2)

        Dim tmppen As Pen
        If CO1EnableCheckBox.Checked Then
            tmppen = New Pen(Color.Blue, 1)
        Else
            tmppen = New Pen(SystemColors.InactiveBorder, 1)
        End If
        ' Holds up to four edge times in minutes, with a flag that is True for a switch-on edge.
        ' Only active phases are kept.
        Dim edges As Int16 = 0
        Dim edge(3) As Int16
        Dim edgehigh(3) As Boolean
        edge(0) = CO1Phase1StartDateTimePicker.Value.Hour * 60 + CO1Phase1StartDateTimePicker.Value.Minute
        edgehigh(0) = True
        edge(1) = CO1Phase1EndDateTimePicker.Value.Hour * 60 + CO1Phase1EndDateTimePicker.Value.Minute
        edgehigh(1) = False
        If edge(0) <> edge(1) Then edges += 2
        ' Phase 2 is written at index edges. When phase 1 is inactive, phase 2 overwrites slots 0
        ' and 1, so the active edges are always packed from the start.
        edge(edges) = CO1Phase2StartDateTimePicker.Value.Hour * 60 + CO1Phase2StartDateTimePicker.Value.Minute
        edgehigh(edges) = True
        edge(edges + 1) = CO1Phase2EndDateTimePicker.Value.Hour * 60 + CO1Phase2EndDateTimePicker.Value.Minute
        edgehigh(edges + 1) = False
        If edge(edges) <> edge(edges + 1) Then edges += 2

        If edges = 0 Then
            ' With no active phase the output stays off all day. 508 is the right-hand end of the
            ' trace.
            e.Graphics.DrawLine(tmppen, COGRAPHLEFT, lowY, 508, lowY)
        Else
            'Sort the times
            If edges > 1 Then
                Dim sorted As Boolean
                ' A bubble sort orders the edge times and carries each rising/falling flag with
                ' its time. It repeats until a pass makes no swap.
                Do
                    sorted = False
                    Dim j As Integer
                    Dim tmp1 As Int16
                    Dim tmp2 As Boolean
                    For j = 0 To edges - 2
                        If edge(j) > edge(j + 1) Then
                            tmp1 = edge(j)
                            edge(j) = edge(j + 1)
                            edge(j + 1) = tmp1
                            tmp2 = edgehigh(j)
                            edgehigh(j) = edgehigh(j + 1)
                            edgehigh(j + 1) = tmp2
                            sorted = True
                        End If
                    Next
                Loop Until Not sorted
            End If
            Dim x, y, newy As Int16

            x = COGRAPHLEFT
            ' The level at midnight is the level after the day's last edge, because the schedule
            ' wraps. For example, an on-period of 22:00–06:00 sorts to 360 (off) then 1320 (on);
            ' the last edge is on, so the trace starts high, drops at 06:00 and rises at 22:00.
            y = IIf(edgehigh(edges - 1), highY, lowY)
            ' The segment from midnight to the first edge is drawn only when the first edge is
            ' after 00:00.
            If edge(0) > 0 Then
                x = COGRAPHLEFT + COGRAPHWIDTH * edge(0) \ 1440
                e.Graphics.DrawLine(tmppen, COGRAPHLEFT, y, x, y)
            End If
            Dim i As Integer
            For i = 0 To edges - 1
                newy = IIf(edgehigh(i), highY, lowY)
                ' Two edges in a row in the same direction, as with overlapping phases, get a
                ' short tick instead of a full transition.
                If newy = y Then
                    ' This checks the pixel row, not on/off. A level at row 5 gets its tick drawn
                    ' down from the top, otherwise the tick is drawn up from the bottom row 41.
                    If newy = 5 Then
                        e.Graphics.DrawLine(tmppen, x, 5, x, 17)
                    Else
                        e.Graphics.DrawLine(tmppen, x, 41, x, 29)
                    End If
                Else
                    e.Graphics.DrawLine(tmppen, x, y, x, newy)
                End If
                y = newy
                Dim endx As Int16
                ' Each level runs to the next edge's x, and the last one runs to the right end at
                ' 508.
                If i < edges - 1 Then
                    endx = COGRAPHLEFT + COGRAPHWIDTH * edge(i + 1) \ 1440
                Else
                    endx = 508
                End If
                e.Graphics.DrawLine(tmppen, x, y, endx, y)
                x = endx
            Next
        End If

        tmppen.Dispose()

        If CO1EnableCheckBox.Checked Then
            tmppen = New Pen(Color.Red, 1)
            ' The red marker sits at the logger clock's minute of day, scaled the same way as the
            ' edges, and is drawn below the trace from 41 to 61.
            Dim tmp As Int16 = COGRAPHLEFT + (LoggerClock.Hour * 60 + LoggerClock.Minute) * COGRAPHWIDTH \ 1440
            e.Graphics.DrawLine(tmppen, tmp, 41, tmp, 61)
            tmppen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the CO1 enable handler for CO2, using bit 4 (value 16) of byte 719 for enable and
    ''' bit 5 (value 32) for output selection.
    ''' </summary>
    Private Sub CO2EnableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO2EnableCheckBox.CheckedChanged
        CO2GroupBox.Enabled = CO2EnableCheckBox.Checked
        UpdateWarnings()
        If CO2EnableCheckBox.Enabled Then
            'If enabling this one, and two are using same output, swap CO2
            If CO1EnableCheckBox.Checked And CO2EnableCheckBox.Checked AndAlso CO1NumComboBox.SelectedIndex = CO2NumComboBox.SelectedIndex Then
                ' If CO1 uses control output 1 (index 0), CO2 is moved to output 2 by setting bit
                ' 5. Otherwise bit 5 is cleared, so CO2 goes to output 1.
                C4_Memory(719) = (C4_Memory(719) And 223) + IIf(CO1NumComboBox.SelectedIndex = 0, 32, 0)
                CO2NumComboBox.SelectedIndex = 1 - CO2NumComboBox.SelectedIndex
            End If
            ' Mask 239 clears bit 4 before the new enable state is added.
            C4_Memory(719) = (C4_Memory(719) And 239) + IIf(CO2EnableCheckBox.Checked, 16, 0)
            C4_CQAddWrite(719, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If

    End Sub

    Private Sub CO2NumComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO2NumComboBox.SelectedIndexChanged
        UpdateWarnings()
        If CO2NumComboBox.Enabled Then
            ' Clears bit 5 with mask 223 and sets it (value 32) when CO2 uses control output 2.
            ' Byte 719 is written only if it changed.
            Dim tmp As Byte = (C4_Memory(719) And 223) + IIf(CO2NumComboBox.SelectedIndex = 1, 32, 0)
            If tmp <> C4_Memory(719) Then
                C4_Memory(719) = tmp
                C4_CQAddWrite(719, 1, EventHandlerTypes.CommsEvent.None, 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' CO2's phase 1 start goes to bytes 758 (hour) and 759 (minute). The write is held back while
    ''' CO2Grabbed is set.
    ''' </summary>
    Private Sub CO2Phase1StartDateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO2Phase1StartDateTimePicker.ValueChanged
        SetCO2Phase1StateLabel()
        If CO2Phase1StartDateTimePicker.Enabled Then
            If Not CO2Grabbed Then
                C4_Memory(758) = CO2Phase1StartDateTimePicker.Value.Hour
                C4_Memory(759) = CO2Phase1StartDateTimePicker.Value.Minute
                C4_CQAddWrite(758, 2, EventHandlerTypes.CommsEvent.None, 1)
            End If
            CO2GraphPictureBox.Invalidate()
        End If

    End Sub

    ''' <summary>
    ''' CO2's phase 1 end goes to bytes 760 (hour) and 761 (minute).
    ''' </summary>
    Private Sub CO2Phase1EndDateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO2Phase1EndDateTimePicker.ValueChanged
        SetCO2Phase1StateLabel()
        If CO2Phase1EndDateTimePicker.Enabled Then
            If Not CO2Grabbed Then
                C4_Memory(760) = CO2Phase1EndDateTimePicker.Value.Hour
                C4_Memory(761) = CO2Phase1EndDateTimePicker.Value.Minute
                C4_CQAddWrite(760, 2, EventHandlerTypes.CommsEvent.None, 1)
            End If
            CO2GraphPictureBox.Invalidate()
        End If

    End Sub

    ''' <summary>
    ''' Same rule as the CO1 version: equal start and end marks CO2's phase 1 inactive and hides its
    ''' edge labels. Otherwise the labels are placed by minute of day.
    ''' </summary>
    Private Sub SetCO2Phase1StateLabel()
        If CO2Phase1StartDateTimePicker.Value = CO2Phase1EndDateTimePicker.Value Then
            CO2Phase1StateLabel.Text = "1: INACTIVE"
            CO2Phase1StateLabel.BackColor = Color.Transparent
            CO2Phase1StartLabel.Visible = False
            CO2Phase1EndLabel.Visible = False
        Else
            CO2Phase1StateLabel.Text = "1: ACTIVE"
            CO2Phase1StateLabel.BackColor = Color.LightGreen
            Dim min As Int16
            CO2Phase1StartLabel.Visible = True
            min = CO2Phase1StartDateTimePicker.Value.Hour * 60 + CO2Phase1StartDateTimePicker.Value.Minute
            CO2Phase1StartLabel.Location = CO2GraphPictureBox.Location + New Size(COGRAPHLEFT + COGRAPHWIDTH * min \ 1440 - 8, -12)
            CO2Phase1EndLabel.Visible = True
            min = CO2Phase1EndDateTimePicker.Value.Hour * 60 + CO2Phase1EndDateTimePicker.Value.Minute
            CO2Phase1EndLabel.Location = CO2GraphPictureBox.Location + New Size(COGRAPHLEFT + COGRAPHWIDTH * min \ 1440 - 8, -12)
        End If

    End Sub

    ''' <summary>
    ''' CO2's phase 2 start goes to bytes 762 (hour) and 763 (minute), and then the CO2 graph is
    ''' redrawn.
    ''' </summary>
    Private Sub CO2Phase2StartDateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO2Phase2StartDateTimePicker.ValueChanged
        SetCO2Phase2StateLabel()
        If CO2Phase2StartDateTimePicker.Enabled Then
            If Not CO2Grabbed Then
                C4_Memory(762) = CO2Phase2StartDateTimePicker.Value.Hour
                C4_Memory(763) = CO2Phase2StartDateTimePicker.Value.Minute
                C4_CQAddWrite(762, 2, EventHandlerTypes.CommsEvent.None, 1)
            End If
            CO2GraphPictureBox.Invalidate()
        End If

    End Sub


#End Region

End Class
