' Runs a 24-hour CO2 on/off schedule graph with two phases, each set by a start and end
' DateTimePicker, and fills the C4 logger's display and general tabs. The graph's mouse handlers
' hit-test near phase edges, record the target in HoveredCO2 and CO2Grabbed, and move picker
' values while dragging. The Phase 2 end handler writes to C4_Memory only while CO2Grabbed is
' False, so MouseUp clears the flag and then replays it to commit. Test mode saves the four times,
' queues critical begin/end commands and restores the times on exit. General tab handlers format
' bytes read into C4_Memory at fixed offsets and advance the logger clock from an offset stored
' against the PC clock.
Option Explicit On
Option Infer Off

Imports System.IO.Ports
Imports System.Threading
Imports System.Web.Script.Serialization
Imports System.Device.Location
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

#Region " C4 Code: CO2 Graph"
    ''' <summary>
    ''' Updates the phase label, then, while the picker is enabled, stores hour and minute in bytes
    ''' 764 and 765 and queues one two-byte write starting at 764. During a drag the write is
    ''' skipped, and MouseUp later calls this with Nothing arguments to send the final value; the
    ''' redraw happens in both cases.
    ''' </summary>
    Private Sub CO2Phase2EndDateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CO2Phase2EndDateTimePicker.ValueChanged
        SetCO2Phase2StateLabel()

        If CO2Phase2EndDateTimePicker.Enabled Then
            If CO2Grabbed = False Then
                C4_Memory(764) = CO2Phase2EndDateTimePicker.Value.Hour
                C4_Memory(765) = CO2Phase2EndDateTimePicker.Value.Minute
                C4_CQAddWrite(764, 2, CommsEvent.None, 1)
            End If

            CO2GraphPictureBox.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' A phase whose start equals its end is inactive. Otherwise each marker label is centred 8 px
    ''' left of its edge and 12 px above the graph: x = COGRAPHLEFT + COGRAPHWIDTH*minute\1440 - 8.
    ''' If the width were 480, a start at 06:00 (360) gives 480*360\1440 - 8 = 112.
    ''' </summary>
    Private Sub SetCO2Phase2StateLabel()
        If CO2Phase2StartDateTimePicker.Value = CO2Phase2EndDateTimePicker.Value Then
            CO2Phase2StateLabel.Text = "2: INACTIVE"
            CO2Phase2StateLabel.BackColor = Color.Transparent
            CO2Phase2StartLabel.Visible = False
            CO2Phase2EndLabel.Visible = False
        Else
            CO2Phase2StateLabel.Text = "2: ACTIVE"
            CO2Phase2StateLabel.BackColor = Color.LightGreen

            Dim minute As Short
            CO2Phase2StartLabel.Visible = True
            minute = (CO2Phase2StartDateTimePicker.Value.Hour * 60) + CO2Phase2StartDateTimePicker.Value.Minute
            CO2Phase2StartLabel.Location = CO2GraphPictureBox.Location + New Size(COGRAPHLEFT + (((COGRAPHWIDTH * (minute)) \ 1440) - 8), -12)
            CO2Phase2EndLabel.Visible = True
            minute = (CO2Phase2EndDateTimePicker.Value.Hour * 60) + CO2Phase2EndDateTimePicker.Value.Minute
            CO2Phase2EndLabel.Location = CO2GraphPictureBox.Location + New Size(COGRAPHLEFT + (((COGRAPHWIDTH * (minute)) \ 1440) - 8), -12)
        End If
    End Sub

    ''' <summary>
    ''' Setting both times to midnight makes start equal end, which marks the phase inactive
    ''' everywhere that compares them.
    ''' </summary>
    Private Sub CO2Phase1DisableButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CO2Phase1ClearButton.Click
        CO2Phase1StartDateTimePicker.Value = Time(0, 0)
        CO2Phase1EndDateTimePicker.Value = Time(0, 0)
    End Sub

    Private Sub CO2Phase2DisableButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CO2Phase2ClearButton.Click
        CO2Phase2StartDateTimePicker.Value = Time(0, 0)
        CO2Phase2EndDateTimePicker.Value = Time(0, 0)
    End Sub

    ''' <summary>
    ''' Test mode is entered before the pickers change, so the saved times are the schedule in force
    ''' before the test. Phase 1 then covers 00:00 to 23:59 and phase 2 is made inactive.
    ''' </summary>
    Private Sub CO2TestONButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CO2TestONButton.Click
        CO2StartTestMode()

        CO2Phase1StartDateTimePicker.Value = Time(0, 0)
        CO2Phase1EndDateTimePicker.Value = Time(23, 59)
        CO2Phase2StartDateTimePicker.Value = Time(0, 0)
        CO2Phase2EndDateTimePicker.Value = Time(0, 0)
    End Sub

    ''' <summary>
    ''' Both phases become zero-length, so the graph shows a single flat OFF line.
    ''' </summary>
    Private Sub CO2TestOFFButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CO2TestOFFButton.Click
        CO2StartTestMode()

        CO2Phase1StartDateTimePicker.Value = Time(0, 0)
        CO2Phase1EndDateTimePicker.Value = Time(0, 0)
        CO2Phase2StartDateTimePicker.Value = Time(0, 0)
        CO2Phase2EndDateTimePicker.Value = Time(0, 0)
    End Sub

    Private Sub CO2TestFinishButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CO2TestFinishButton.Click
        CO2StopTestMode()
    End Sub

    ''' <summary>
    ''' The colours change on every call, but the times are saved and CriticalBegin9 is queued only
    ''' on first entry. Repeated ON/OFF clicks therefore keep the original schedule and send no
    ''' second begin.
    ''' </summary>
    Private Sub CO2StartTestMode()
        CO2TestGroupBox.ForeColor = Color.White
        CO2TestGroupBox.BackColor = Color.Red

        If CO2InTestMode = False Then
            CO2InTestMode = True
            CO2Savedtimes.Phase1Start = CO2Phase1StartDateTimePicker.Value
            CO2Savedtimes.Phase1End = CO2Phase1EndDateTimePicker.Value
            CO2Savedtimes.Phase2Start = CO2Phase2StartDateTimePicker.Value
            CO2Savedtimes.Phase2End = CO2Phase2EndDateTimePicker.Value

            CommsQueue_AddCommand(Nothing, CommsEvent.CriticalBegin9, 1)
        End If
    End Sub

    ''' <summary>
    ''' When not in test mode, only the colours are reset. Otherwise the saved times go back into
    ''' the pickers before CriticalEnd9 is queued.
    ''' </summary>
    Private Sub CO2StopTestMode()
        CO2TestGroupBox.ForeColor = SystemColors.ControlText
        CO2TestGroupBox.BackColor = Color.Transparent

        If CO2InTestMode Then
            CO2InTestMode = False
            CO2Phase1StartDateTimePicker.Value = CO2Savedtimes.Phase1Start
            CO2Phase1EndDateTimePicker.Value = CO2Savedtimes.Phase1End
            CO2Phase2StartDateTimePicker.Value = CO2Savedtimes.Phase2Start
            CO2Phase2EndDateTimePicker.Value = CO2Savedtimes.Phase2End

            CommsQueue_AddCommand(Nothing, CommsEvent.CriticalEnd9, 1)
        End If
    End Sub

    ''' <summary>
    ''' Only the top bit of byte 472 is rewritten: it is cleared when inverted and set when not. The
    ''' low seven bits are kept, so &amp;H05 becomes &amp;H85 when not inverted.
    ''' </summary>
    Private Sub CO2InvertButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CO2InvertButton.Click
        CO2Inverted = Not CO2Inverted
        CO2GraphPictureBox.Invalidate()

        ' Write Inverted flag to logger memory
        C4_Memory(472) = (C4_Memory(472) And CByte(&H7F)) + IIf(CO2Inverted, 0, CByte(128))
        C4_CQAddWrite(472, 1, CommsEvent.None, 1)
    End Sub

    ''' <summary>
    ''' With no active edge under the pointer but a free phase available, a click creates that
    ''' phase. Its start is set at the clicked minute, then the hover target switches to its end, so
    ''' the drag that follows moves the end.
    ''' </summary>
    Private Sub CO2GraphPictureBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO2GraphPictureBox.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Allow user to drag the top of a phase that creates it (i.e. that is disabled so is actually at bottom)
            If HoveredCO2 = C4_ClockedOutputs.NewPhase1 Or HoveredCO2 = C4_ClockedOutputs.NewPhase2 Then
                Dim min As Short
                Dim NewDateTime As DateTime

                ' Pixels map to minutes of the day, clamped to 0..1439. If COGraphWidth were 480,
                ' a click 100 px right of the left edge gives 100*1440\480 = 300, which is 05:00.
                min = (e.X - COGRAPHLEFT) * 1440 \ COGraphWidth
                If min < 0 Then
                    min = 0
                ElseIf min >= 1440 Then
                    min = 1439
                End If

                ' The fixed date matches Time(), so picker values differ only by time of day and
                ' start/end equality checks stay valid.
                NewDateTime = New DateTime(2000, 1, 1, min \ 60, min Mod 60, 0)

                If HoveredCO2 = C4_ClockedOutputs.NewPhase1 Then
                    CO2Phase1StartDateTimePicker.Value = NewDateTime
                    HoveredCO2 = C4_ClockedOutputs.Phase1End
                    CO2Phase1EndDateTimePicker.Focus()
                Else
                    CO2Phase2StartDateTimePicker.Value = NewDateTime
                    HoveredCO2 = C4_ClockedOutputs.Phase2End
                    CO2Phase2EndDateTimePicker.Focus()
                End If

                CO2GraphPictureBox.Cursor = Cursors.VSplit
            End If

            If HoveredCO2 <> C4_ClockedOutputs.None Then
                CO2Grabbed = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' CO2Grabbed is cleared before the ValueChanged handler is replayed. If it were still True,
    ''' that handler would skip the memory write again.
    ''' </summary>
    Private Sub CO2GraphPictureBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO2GraphPictureBox.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left And CO2Grabbed Then
            CO2Grabbed = False

            Select Case HoveredCO2
                Case C4_ClockedOutputs.Phase1Start
                    CO2Phase1StartDateTimePicker_ValueChanged(Nothing, Nothing)
                Case C4_ClockedOutputs.Phase1End
                    CO2Phase1EndDateTimePicker_ValueChanged(Nothing, Nothing)
                Case C4_ClockedOutputs.Phase2Start
                    CO2Phase2StartDateTimePicker_ValueChanged(Nothing, Nothing)
                Case C4_ClockedOutputs.Phase2End
                    CO2Phase2EndDateTimePicker_ValueChanged(Nothing, Nothing)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The minute is left unclamped here so the hit-test can treat points just outside the graph as
    ''' near it. It is clamped only when setting a dragged picker.
    ''' </summary>
    Private Sub CO2GraphPictureBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO2GraphPictureBox.MouseMove
        Dim min As Short
        min = (e.X - COGRAPHLEFT) * 1440 \ COGraphWidth

        If CO2Grabbed Then
            If min < 0 Then
                min = 0
            ElseIf min >= 1440 Then
                min = 1439
            End If

            Dim NewDateTime As DateTime
            NewDateTime = New DateTime(2000, 1, 1, min \ 60, min Mod 60, 0)

            Select Case HoveredCO2
                Case C4_ClockedOutputs.Phase1Start
                    CO2Phase1StartDateTimePicker.Value = NewDateTime
                Case C4_ClockedOutputs.Phase1End
                    CO2Phase1EndDateTimePicker.Value = NewDateTime
                Case C4_ClockedOutputs.Phase2Start
                    CO2Phase2StartDateTimePicker.Value = NewDateTime
                Case C4_ClockedOutputs.Phase2End
                    CO2Phase2EndDateTimePicker.Value = NewDateTime
            End Select
        Else
            Dim P1Start, P1End, P2Start, P2End As Short

            HoveredCO2 = C4_ClockedOutputs.None

            ' Hit-testing happens only in the band between y 5 and 41, the same coordinates Paint
            ' uses for its tick lines.
            If e.Y >= 5 And e.Y <= 41 Then
                P1Start = (CO2Phase1StartDateTimePicker.Value.Hour * 60) + CO2Phase1StartDateTimePicker.Value.Minute
                P1End = (CO2Phase1EndDateTimePicker.Value.Hour * 60) + CO2Phase1EndDateTimePicker.Value.Minute
                P2Start = (CO2Phase2StartDateTimePicker.Value.Hour * 60) + CO2Phase2StartDateTimePicker.Value.Minute
                P2End = (CO2Phase2EndDateTimePicker.Value.Hour * 60) + CO2Phase2EndDateTimePicker.Value.Minute

                ' Each active edge catches the pointer within ±9 minutes. Phase 1 is tested before
                ' phase 2, and a start before its end. Example: with P1Start = 360, a pointer at
                ' minute 352 lies in 351..369 and selects Phase1Start.
                If P1Start <> P1End Then
                    If P1Start + 9 >= min And P1Start - 9 <= min Then
                        HoveredCO2 = C4_ClockedOutputs.Phase1Start
                        CO2Phase1StartDateTimePicker.Focus()
                    ElseIf P1End + 9 >= min And P1End - 9 <= min Then
                        HoveredCO2 = C4_ClockedOutputs.Phase1End
                        CO2Phase1EndDateTimePicker.Focus()
                    End If
                End If

                If HoveredCO2 = C4_ClockedOutputs.None Then
                    If P2Start <> P2End Then
                        If P2Start + 9 >= min And P2Start - 9 <= min Then
                            HoveredCO2 = C4_ClockedOutputs.Phase2Start
                            CO2Phase2StartDateTimePicker.Focus()
                        ElseIf P2End + 9 >= min And P2End - 9 <= min Then
                            HoveredCO2 = C4_ClockedOutputs.Phase2End
                            CO2Phase2EndDateTimePicker.Focus()
                        End If
                    End If
                End If

                ' When no edge is hit and the pointer lies within 9 minutes of the graph's span,
                ' the first inactive phase (phase 1 preferred) is offered for creation. If both
                ' phases are active, nothing is offered.
                If HoveredCO2 = C4_ClockedOutputs.None Then
                    If min > -9 And min < 1440 + 9 Then
                        If P1Start = P1End Then
                            HoveredCO2 = C4_ClockedOutputs.NewPhase1
                        ElseIf P2Start = P2End Then
                            HoveredCO2 = C4_ClockedOutputs.NewPhase2
                        End If
                    End If
                End If
            End If

            Select Case HoveredCO2
                Case C4_ClockedOutputs.None
                    CO2GraphPictureBox.Cursor = Cursors.Default
                Case C4_ClockedOutputs.NewPhase1, C4_ClockedOutputs.NewPhase2
                    CO2GraphPictureBox.Cursor = Cursors.UpArrow
                Case Else
                    CO2GraphPictureBox.Cursor = Cursors.VSplit
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Ends any drag. Because CO2Grabbed becomes False, a later MouseUp does not call a
    ''' ValueChanged handler.
    ''' </summary>
    Private Sub CO2GraphPictureBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO2GraphPictureBox.MouseLeave
        CO2GraphPictureBox.Cursor = Cursors.Default
        HoveredCO2 = C4_ClockedOutputs.None
        CO2Grabbed = False
    End Sub

    ''' <summary>
    ''' The background and text are greyed when CO2 is disabled. Inverting swaps which of the two
    ''' line heights means ON and which means OFF.
    ''' </summary>
    Private Sub CO2GraphPictureBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles CO2GraphPictureBox.Paint
        e.Graphics.DrawImage(IIf(CO2EnableCheckBox.Checked, CO2GraphBitmap, CO2GraphGreyBitmap), 0, 0)

        Dim ONlinePos, OFFlinePos As Short
        ONlinePos = 5 + IIf(CO2Inverted, COGRAPHHEIGHT, 0)
        OFFlinePos = 5 + IIf(CO2Inverted, 0, COGRAPHHEIGHT)

        Dim solidBrush As Brush
        solidBrush = IIf(CO2EnableCheckBox.Checked, Brushes.Black, Brushes.Gray)
        e.Graphics.DrawString(COON, Me.Font, solidBrush, 5, ONlinePos - Me.Font.Height \ 2)
        e.Graphics.DrawString(COOFF, Me.Font, solidBrush, 0, OFFlinePos - Me.Font.Height \ 2)

        Dim pen As Pen
        If CO2EnableCheckBox.Checked Then
            pen = New Pen(Color.Blue, 1)
        Else
            pen = New Pen(SystemColors.InactiveBorder, 1)
        End If

        ' There are four values: Phase1Start, Phase1End, Phase2Start, Phase2End
        ' Get them into an array, sort them (using simple Bubble Sort) and draw them.
        Dim NoOfValues As Short = 0
        ' The four phase edges go into slots with a flag saying whether each is a start. An
        ' inactive phase 1 leaves NoOfValues at 0, so phase 2 overwrites slots 0 and 1. Example:
        ' phase 1 at 00:00–00:00 and phase 2 at 06:00–08:00 give {360, 480} with NoOfValues = 2.
        Dim temptime(3) As Short
        Dim temptime_istart(3) As Boolean
        Dim temptime_byte As Short
        Dim temptime_bool As Boolean
        Dim Sorted As Boolean

        temptime(0) = (CO2Phase1StartDateTimePicker.Value.Hour * 60) + CO2Phase1StartDateTimePicker.Value.Minute
        temptime_istart(0) = True
        temptime(1) = (CO2Phase1EndDateTimePicker.Value.Hour * 60) + CO2Phase1EndDateTimePicker.Value.Minute
        temptime_istart(1) = False
        If temptime(0) <> temptime(1) Then
            NoOfValues += 2
        End If

        temptime(NoOfValues) = (CO2Phase2StartDateTimePicker.Value.Hour * 60) + CO2Phase2StartDateTimePicker.Value.Minute
        temptime_istart(NoOfValues) = True
        temptime(NoOfValues + 1) = (CO2Phase2EndDateTimePicker.Value.Hour * 60) + CO2Phase2EndDateTimePicker.Value.Minute
        temptime_istart(NoOfValues + 1) = False
        If temptime(NoOfValues) <> temptime(NoOfValues + 1) Then
            NoOfValues += 2
        End If

        ' With no active phase, the output is off all day.
        If NoOfValues = 0 Then
            e.Graphics.DrawLine(pen, COGRAPHLEFT, OFFlinePos, COGRAPHLEFT + COGRAPHWIDTH, OFFlinePos)
        Else
            If NoOfValues > 1 Then
                ' Bubble sort by minute, moving the start flags with their times. It repeats while
                ' a pass made a swap.
                Do
                    Sorted = False
                    For i As Integer = 0 To NoOfValues - 2
                        If temptime(i) > temptime(i + 1) Then
                            temptime_byte = temptime(i)
                            temptime(i) = temptime(i + 1)
                            temptime(i + 1) = temptime_byte
                            temptime_bool = temptime_istart(i)
                            temptime_istart(i) = temptime_istart(i + 1)
                            temptime_istart(i + 1) = temptime_bool
                            Sorted = True
                        End If
                    Next
                Loop While Sorted
            End If

            Dim thisX, prevX As Short
            Dim currY, nextY As Short

            prevX = COGRAPHLEFT
            ' The schedule wraps at midnight, so the level before the first edge is the one set by
            ' the day's last edge. Example: a phase from 22:00 to 02:00 sorts to 120 (end) and
            ' 1320 (start); the last edge is a start, so the line begins ON.
            currY = CType(IIf(temptime_istart(NoOfValues - 1), ONlinePos, OFFlinePos), Short)

            ' An edge at minute 0 needs no leading segment, and prevX stays at the left edge.
            If temptime(0) > 0 Then
                ' OFFline to first point
                prevX = COGRAPHLEFT + ((COGRAPHWIDTH * temptime(0)) \ 1440)
                e.Graphics.DrawLine(pen, COGRAPHLEFT, currY, prevX, currY)
            End If

            For i As Integer = 0 To NoOfValues - 1
                nextY = CType(IIf(temptime_istart(i), ONlinePos, OFFlinePos), Short)
                ' Two edges of the same kind in a row, such as overlapping starts, do not change
                ' the level. A short tick is drawn at that x so the edge stays visible.
                If nextY = currY Then
                    If nextY = 5 Then
                        ' draw hidden line UP
                        e.Graphics.DrawLine(pen, prevX, 5, prevX, 17)
                    Else
                        ' draw hidden line DOWN
                        e.Graphics.DrawLine(pen, prevX, 41, prevX, 29)
                    End If
                Else
                    ' draw vertical line
                    e.Graphics.DrawLine(pen, prevX, currY, prevX, nextY)
                End If
                currY = nextY

                ' Each level runs to the next edge, and the last one runs to the right edge of the
                ' graph.
                If i < NoOfValues - 1 Then
                    thisX = COGRAPHLEFT + ((COGRAPHWIDTH * temptime(i + 1)) \ 1440)
                Else
                    thisX = COGRAPHLEFT + COGRAPHWIDTH
                End If

                e.Graphics.DrawLine(pen, prevX, currY, thisX, currY)
                prevX = thisX
            Next
        End If
        ' The graph pen is disposed here, and a separate red pen is created for the clock marker.
        pen.Dispose()

        If CO2EnableCheckBox.Checked Then
            pen = New Pen(Color.Red, 1)
            Dim linepos As Short
            ' Marks the logger's current time of day below the graph. For 12:00,
            ' 720*COGRAPHWIDTH\1440 puts it at the horizontal middle.
            linepos = CType(COGRAPHLEFT + ((LoggerClock.Hour * 60 + LoggerClock.Minute) * COGRAPHWIDTH \ 1440), Short)

            e.Graphics.DrawLine(pen, linepos, 41, linepos, 61)
            pen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' All schedule times share the date 2000-01-01, so comparing picker values compares only hour
    ''' and minute.
    ''' </summary>
    Private Function Time(ByVal hour As Short, ByVal minute As Short) As DateTime
        Return New DateTime(2000, 1, 1, hour, minute, 0)
    End Function
#End Region

#Region " C4 Code: Display Tab"
    Private Sub Clear_C4_DisplayTab()
    End Sub

    Private Sub ReadParametersFor_C4_DisplayTab()
        ' Queues a read of &HD0 bytes from address &HFD00, tagged with completion event C4_MFD00.
        C4_CQAddRead(&HFD00, &HD0, CommsEvent.C4_MFD00, 1)
    End Sub

    Private Sub C4_DisplayTab_C4_MFD00()
    End Sub
#End Region

#Region " C4 Code: General Tab"
    ''' <summary>
    ''' When created, it runs once per Start because AutoReset is False, and its Elapsed events are
    ''' marshalled to the form's thread.
    ''' </summary>
    Private WithEvents GeoHighlightTimer As Timers.Timer

    ''' <summary>
    ''' The arrays keep the seven prompt labels and value boxes in matching order, so the same index
    ''' addresses a prompt and its value. Location tracking starts only when bit &amp;H100 of
    ''' OptionsList1 is set. The group box starts disabled with blank labels, and the watcher
    ''' reports moves of 5 metres or more; otherwise the panel is hidden.
    ''' </summary>
    Private Sub Load_C4_GeneralTab()
        NpMainPromptLabels = {NpMainPromptLabel1, NpMainPromptLabel2, _
                              NpMainPromptLabel3, NpMainPromptLabel4, _
                              NpMainPromptLabel5, NpMainPromptLabel6, _
                              NpMainPromptLabel7}

        NpMainValueTextBoxes = {NpMainValueTextBox1, NpMainValueTextBox2, _
                                NpMainValueTextBox3, NpMainValueTextBox4, _
                                NpMainValueTextBox5, NpMainValueTextBox6, _
                                NpMainValueTextBox7}

        If (CurrentOptions.OptionsList1 And &H100) > 0 Then
            GeoHighlightTimer = New Timers.Timer
            GeoHighlightTimer.AutoReset = False
            GeoHighlightTimer.SynchronizingObject = MyForm1

            GPSLocationGroupBox.Enabled = False
            LatitudeLabel.Text = ""
            LongitudeLabel.Text = ""
            GeoLocAccuracyLabel.Text = ""
            GeoWatcher = New GeoCoordinateWatcher
            GeoWatcher.MovementThreshold = 5
            AddHandler GeoWatcher.PositionChanged, AddressOf GeoWatcher_PositionChanged
            AddHandler GeoWatcher.StatusChanged, AddressOf GeoWatcher_StatusChanged

            GeoWatcher.Start()
        Else
            GPSLocationPanel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Combo index 0 is "Store until full" and index 1 "Rotating store", which exists only when the
    ''' feature is present. This matches the index that C4_GeneralTab_C4_M0040 selects from memory.
    ''' </summary>
    Private Sub Clear_C4_GeneralTab()
        C4_CommsSetupRead = False
        C4_SerialNumberTextBox.Text = ""
        C4_MemSizeLabel.Text = ""
        TemperatureLabel.Text = ""
        StatusLabel.Text = ""
        StatusLabel.BackColor = SystemColors.Control
        PCClockLabel.Text = ""
        C4_LoggerClockAdjust = 0
        LoggerClockLabel.Text = ""
        StartStopButton.Visible = False

        With LoggingModeComboBox
            .Enabled = False
            .Items.Clear()
            .SelectedIndex = -1
            .Items.Add("Store until full")
            If CurrentFeatures_C4.RotatingStore Then
                .Items.Add("Rotating store")
            End If
        End With

        SetClockButton.Visible = False
        NpMainClear()
    End Sub

    Private Sub GeneralTab_C4_InitialVersion()
        ' The version is held in hundredths, so 123 is shown as "1.23".
        C4_LoggerVersionLabel.Text = CurrentFeatures_C4.Name & " " & FormatNumber(CurrentFeatures_C4.Version / 100, 2)
    End Sub

    ''' <summary>
    ''' If logging started, a modem session is ended when requested. Otherwise, on full-hardware
    ''' loggers byte 2789 is read first, and the failure event is queued behind that read.
    ''' </summary>
    Private Sub C4_GeneralTab_C4_StartLogging()
        If C4_StartedLogging Then
            If RequestInterpretModemComms Then
                C4_QuitCommsSession(CommsEvent.FinishedComms, 3)
            End If
        Else
            RequestInterpretModemComms = False

            If CurrentFeatures_C4.FullHardwareOptions = True Then
                C4_CQAddRead(2789, 1, CommsEvent.None, 1)
            End If

            CommsQueue_AddCommand(Nothing, CommsEvent.C4_StartLoggingFailed, 1)
        End If
    End Sub

    ''' <summary>
    ''' Byte 2789 gives the reason: bits 2 and 3 (mask 12) both clear means no power, and bit 4 (16)
    ''' means hibernating. Example: &amp;H10 gives both lines, &amp;H14 only the hibernating line. A
    ''' found reason is shown on its own; only when none is found is a configuration check offered.
    ''' </summary>
    Private Sub C4_GeneralTab_C4_StartLoggingFailed()
        Dim s As String = ""

        If CurrentFeatures_C4.FullHardwareOptions = True Then
            If (C4_Memory(2789) And 12) = 0 Then
                s = "No power available from batteries or external source."
            End If

            If (C4_Memory(2789) And 16) > 0 Then
                s = IIf(s.Length > 0, s & vbCrLf, "") & "Logger is hibernating."
            End If
        End If

        If s.Length > 0 Then
            MsgBox("Unable to start logger recording." & vbCrLf & s, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If MsgBox("Unable to start logger recording." & vbCrLf & "Check logger configuration for errors?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            CheckConfiguration()
        End If
    End Sub

    Private Sub C4_GeneralTab_C4_CommsSetupRead()
        C4_CommsSetupRead = True
        StartStopButton.Enabled = True
    End Sub

    Private Sub C4_GeneralTab_C4_M0040()
        ' Bit 2 of byte 96 selects the rotating store entry, index 1.
        LoggingModeComboBox.SelectedIndex = IIf(C4_Memory(96) And &H4, 1, 0)
    End Sub

    ''' <summary>
    ''' While logging, the button is always enabled so logging can be stopped. When idle, it is
    ''' enabled only after the comms setup has been read, and the logging mode is locked while
    ''' logging.
    ''' </summary>
    Private Sub C4_GeneralTab_C4_M0060()
        DisplayStatusLabel()
        UpdateSetClockButton()

        With StartStopButton
            .Text = IIf(Logging, "Stop Logging", "Start Logging")
            .Enabled = Not Logging Or C4_CommsSetupRead
            .Visible = True
        End With

        LoggingModeComboBox.Enabled = Not Logging
    End Sub

    Private Sub C4_GeneralTab_C4_M00FB()
        ' &HFF means no reading. Otherwise the byte counts half degrees from -40, so 130 gives 65
        ' - 40 = 25°C.
        TemperatureLabel.Text = IIf(C4_Memory(&HFB) = &HFF, "n/a", (C4_Memory(&HFB) / 2) - 40 & "°C")
    End Sub

    Private Sub C4_GeneralTab_C4_M0180()
        C4_MemSizeLabel.Text = CurrentFeatures_C4.MemorySize & " Kbytes"
    End Sub

    ''' <summary>
    ''' The clock adjustment is a signed 16-bit value at bytes 699–700, in tenths of a second. The
    ''' serial number is four bytes at 733–736; &amp;HFF in byte 736 marks it unset, and it is shown
    ''' zero-padded to nine digits (12345 gives "000012345").
    ''' </summary>
    Private Sub C4_GeneralTab_C4_M02BB()
        If CurrentFeatures_C4.ClockAdjustable Then
            C4_LoggerClockAdjust = BitConverter.ToInt16(C4_Memory, 699)
        End If

        C4_SerialNumber = 0
        If CurrentFeatures_C4.BasicHardwareOptions Or CurrentFeatures_C4.GSMModem Then
            If C4_Memory(736) < &HFF Then
                C4_SerialNumber = BitConverter.ToUInt32(C4_Memory, 733)
            End If
        End If

        If C4_SerialNumber > 0 Then
            C4_SerialNumberTextBox.Text = C4_SerialNumber.ToString("D9")
        Else
            C4_SerialNumberTextBox.Text = "n/a"
        End If
    End Sub

    Private Sub C4_GeneralTab_C4_M4000()
        Dim clock As DateTime = DateTime.FromBinary(0).AddYears(1999)   '01.01.2000 00:00
        clock = clock.AddYears(C4_Memory(16390))
        clock = clock.AddMonths(C4_Memory(16388) - 1)
        clock = clock.AddDays(C4_Memory(16389) - 1)
        clock = clock.AddHours(C4_Memory(16385))
        clock = clock.AddMinutes(C4_Memory(16386))
        clock = clock.AddSeconds(C4_Memory(16387))
        ' Fields are offsets from 2000-01-01: year at 16390, month 16388, day 16389, hour 16385,
        ' minute 16386, second 16387, hundredths 16384. The milliseconds add the hundredths times
        ' 10, a fixed 100, and 110000\baud. Example: 50 hundredths at 9600 baud gives 500 + 100 +
        ' 11 = 611 ms.
        clock = clock.AddMilliseconds(C4_Memory(16384) * 10 + 100.0 + 11 * 10000 \ SerialPort1.BaudRate)

        ' Storing the offset lets each seconds tick advance the logger clock from the PC clock
        ' without reading the logger again.
        LoggerClockOffset = clock - GetClock()
        LoggerClock = clock

        C4_LoggerClockRead = True
        UpdateSetClockButton()
    End Sub

    ''' <summary>
    ''' The logger clock follows the PC clock plus its offset, except during a simulation whose
    ''' clock timer is stopped, when it stays frozen. 29 March 2009 was a Sunday, so the logger's
    ''' day byte 0 shows as Sunday.
    ''' </summary>
    Private Sub SecondsTickTimer_C4_GeneralTab()
        PCClockLabel.Text = GetClock().ToString("ddd dd MMM yyyy  HH:mm:ss")

        If C4_LoggerClockRead Then
            If Simu_Running = False OrElse Simu_ClockTimer.Enabled Then
                LoggerClock = GetClock() + LoggerClockOffset
            End If

            LoggerDayOfWeek = C4_Memory(16391)

            Dim tempTime As DateTime
            tempTime = New DateTime(2009, 3, 29, 0, 0, 0)

            ' The adjustment is in tenths of a second and truncates toward zero. Example: -125
            ' shifts the shown time by -12 s and appends "(adjusted -0:12)".
            LoggerClockLabel.Text = tempTime.AddDays(LoggerDayOfWeek).ToString("ddd ") & LoggerClock.AddSeconds(C4_LoggerClockAdjust \ 10).ToString("dd MMM yyyy  HH:mm:ss")

            If C4_LoggerClockAdjust <> 0 Then
                Dim TS As TimeSpan
                TS = New TimeSpan(0, 0, Math.Abs(C4_LoggerClockAdjust) \ 10)

                LoggerClockLabel.Text &= "  (adjusted " & IIf(C4_LoggerClockAdjust > 0, "+", "-") & TS.ToString("m\:ss") & ")"
            End If
        End If
    End Sub

#End Region


End Class
