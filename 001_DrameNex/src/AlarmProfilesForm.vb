''' <summary>
''' Edits a channel's profile alarm: the expected value over the day, held from the channel's
''' profile pointer (624 + 2 × channel) as one byte per reading, or a signed big-endian word for
''' two-byte channel types, added to the signed profile offset (592 + 2 × channel). The alarm
''' pointers are read first, then the chosen profile (BlockTransferred per block, TransferredAll at
''' the end of each read or write); changed blocks are written back.
''' </summary>
Public Class AlarmProfilesForm

    ''' <summary>
    ''' TransferredAll decides what a finished transfer means from this stage. The channel list
    ''' ignores selections unless the stage is Idle.
    ''' </summary>
    Private Enum Stage
        Pointers
        Idle
        ReadingProfile
        WritingProfile
    End Enum

    ''' <summary>
    ''' Starts in Pointers because Load queues the pointer read at once.
    ''' </summary>
    Private CurrentStage As Stage = Stage.Pointers
    ''' <summary>
    ''' Maps each ChannelComboBox index to a channel number from 0 to 7. Only channels whose profile
    ''' pointer is non-zero are listed.
    ''' </summary>
    Private Channels As New List(Of Integer)
    Private Channel As Integer = -1
    Private ProfileAddress As Integer
    ''' <summary>
    ''' Is 2 for the two-byte channel types and 1 otherwise. It sets both the memory stride and the
    ''' range a stored value may take.
    ''' </summary>
    Private BytesPerReading As Integer
    Private Offset As Integer
    Private Deadband As Integer
    ''' <summary>
    ''' Stored readings without Offset added. Original is the copy last read from or written to the
    ''' logger, and is Nothing until a profile has been read; every edit and paint handler checks it
    ''' first.
    ''' </summary>
    Private Values() As Integer
    Private Original() As Integer
    Private BlocksDone, BlocksTotal As Integer
    ''' <summary>
    ''' Slot indices of the dragged range, in either order. SelStart = -1 means there is no
    ''' selection.
    ''' </summary>
    Private SelStart As Integer = -1, SelEnd As Integer = -1
    Private Selecting As Boolean
    ''' <summary>
    ''' Set in each Paint. The mouse handlers use it to map x positions to slots.
    ''' </summary>
    Private PlotArea As Rectangle

    Private Sub AlarmProfilesForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = My.Application.Info.ProductName & " - Edit Alarm Profile"
        ' Comms events reach this form through AlarmProfilesObj.
        Form1a.AlarmProfilesObj = Me
        ' Returns before queuing anything, so TransferredAll never runs and no channel is offered.
        If Not LoggerAttached OrElse CurrentProtocol <> LoggerProtocol.C4 Then
            StatusLabel.Text = "Alarm profiles can be edited on an attached C4 logger only."
            Return
        End If
        StatusLabel.Text = "Reading alarm settings..."
        ' Profile offsets, deadbands and pointers; the advanced alarm table and the pressure control
        ' table start bound the profile sizes (GetProfileMemoryAlloc).
        C4_CQAddRead(592, 48, CommsEvent.None, 1)
        If CurrentFeatures_C4.AdvancedAlarms Then C4_ReadMemoryInBlocks(2432, 128, CommsEvent.None)
        If CurrentFeatures_C4.PressureControl Then C4_CQAddRead(TABLEX, 2, CommsEvent.None, 1)
        ' Queued after the reads, so TransferredAll runs in the Pointers stage only once all of
        ' them are done.
        CommsQueue_AddCommand(Nothing, CommsEvent.C4_APTransferredAll, 1)
    End Sub

    ''' <summary>
    ''' Reads a signed big-endian 16-bit value. For example, bytes &amp;HFF &amp;H38 give 65336,
    ''' which becomes -200.
    ''' </summary>
    Private Function Word(ByVal address As Integer) As Integer
        Dim w As Integer = C4_Memory(address) * 256 + C4_Memory(address + 1)
        Return IIf(w >= &H8000, w - &H10000, w)
    End Function

    ''' <summary>
    ''' Raised once per block, by C4_ReadMemoryInBlocks while reading and by each queued write while
    ''' writing. It only updates progress.
    ''' </summary>
    Friend Sub BlockTransferred()
        BlocksDone += 1
        StatusLabel.Text = CStr(IIf(CurrentStage = Stage.WritingProfile, "Writing", "Reading")) & " profile: block " & BlocksDone & " of " & BlocksTotal
    End Sub

    Friend Sub TransferredAll()
        Select Case CurrentStage
            Case Stage.Pointers
                ' Idle must be set before SelectedIndex = 0 below. Otherwise the
                ' SelectedIndexChanged it raises would return without reading the first channel.
                CurrentStage = Stage.Idle
                ChannelComboBox.Items.Clear()
                Channels.Clear()
                If CurrentFeatures_C4.ProfileAlarms Then
                    For ch As Integer = 0 To 7
                        ' A non-zero big-endian pointer means the channel has profile memory.
                        If C4_Memory(624 + ch * 2) * 256 + C4_Memory(625 + ch * 2) > 0 Then
                            Channels.Add(ch)
                            ChannelComboBox.Items.Add((ch + 1) & ": " & C4_GetMeasurand(ch))
                        End If
                    Next
                End If
                If Channels.Count = 0 Then
                    StatusLabel.Text = "No channel has an alarm profile."
                Else
                    ChannelComboBox.Enabled = True
                    StatusLabel.Text = "Choose a channel."
                    ' Starts reading the first channel's profile through
                    ' ChannelComboBox_SelectedIndexChanged.
                    ChannelComboBox.SelectedIndex = 0
                End If
            Case Stage.ReadingProfile
                CurrentStage = Stage.Idle
                For n As Integer = 0 To Values.Length - 1
                    Dim a As Integer = ProfileAddress + n * BytesPerReading
                    ' Two-byte readings are signed and one-byte readings are 0 to 255, matching
                    ' the ranges ApplyButton clamps to.
                    Values(n) = IIf(BytesPerReading = 2, Word(a), C4_Memory(a))
                Next
                ' A clone, so edits to Values leave Original as the baseline that Changed, Restore
                ' and the block writes compare against.
                Original = CType(Values.Clone, Integer())
                ChannelComboBox.Enabled = True
                StatusLabel.Text = Values.Length & " readings a day. Drag across the graph to select a range."
                UpdateButtons()
                GraphPictureBox.Invalidate()
            Case Stage.WritingProfile
                CurrentStage = Stage.Idle
                ' The written values become the new baseline, so Changed is False and Restore and
                ' Write are disabled again.
                Original = CType(Values.Clone, Integer())
                ChannelComboBox.Enabled = True
                StatusLabel.Text = "Profile written to the logger."
                UpdateButtons()
                GraphPictureBox.Invalidate()
                MsgBox("Alarm profile written to the logger.", MsgBoxStyle.Information)
        End Select
    End Sub

    Private Sub ChannelComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChannelComboBox.SelectedIndexChanged
        ' This also runs when the list is refilled or while a transfer is in progress; those cases
        ' must not start a second read.
        If ChannelComboBox.SelectedIndex < 0 OrElse CurrentStage <> Stage.Idle Then Return
        Channel = Channels(ChannelComboBox.SelectedIndex)
        ' Seventeen slots (indices 0 to 16) for GetProfileMemoryAlloc to fill. Only the selected
        ' channel's entries are used.
        Dim addresses(16) As UInt16, sizes(16) As UInt16, memsizes(16) As UInt16
        GetProfileMemoryAlloc(addresses, sizes, memsizes)
        ProfileAddress = addresses(Channel)
        Select Case Scaling(Channel).ChannelType
            Case ChType.Summary_HiRes, ChType.Count, ChType.Shaft_Encoder, ChType.Frequency, ChType.Voltage_HiRes
                BytesPerReading = 2
            Case Else
                BytesPerReading = 1
        End Select
        Offset = Word(592 + Channel * 2)
        Deadband = C4_Memory(616 + Channel)
        ' Memory bytes become readings; for example, 192 bytes at 2 bytes per reading give 96
        ' readings, one per 15 minutes of the day.
        Dim readings As Integer = sizes(Channel) \ BytesPerReading
        ' Cleared before the zero-size check, so a channel without memory leaves no stale graph or
        ' enabled buttons.
        Values = Nothing
        Original = Nothing
        SelStart = -1
        UpdateButtons()
        GraphPictureBox.Invalidate()
        If readings = 0 Then
            StatusLabel.Text = "This channel's profile has no memory."
            Return
        End If
        ReDim Values(readings - 1)
        Dim v0 As Double = Scaled(0), v1 As Double = Scaled(1)
        With ValueNUD
            .DecimalPlaces = Scaling(Channel).Decimals
            ' A logger value is the stored value plus Offset. For example, one-byte storage with
            ' Offset 100 spans 100 to 355, scaled into channel units.
            Dim lowraw As Integer = IIf(BytesPerReading = 2, -32768, 0) + Offset
            Dim highraw As Integer = IIf(BytesPerReading = 2, 32767, 255) + Offset
            ' Min and Max are taken because a scaling with a negative slope reverses the order of
            ' the ends.
            .Minimum = CDec(Math.Min(Scaled(lowraw), Scaled(highraw)))
            .Maximum = CDec(Math.Max(Scaled(lowraw), Scaled(highraw)))
            ' One stored step in channel units, but never less than one unit of the last decimal
            ' place shown.
            .Increment = CDec(Math.Max(Math.Abs(v1 - v0), 10 ^ -.DecimalPlaces))
        End With
        UnitsLabel.Text = Scaling(Channel).Unit
        CurrentStage = Stage.ReadingProfile
        ChannelComboBox.Enabled = False
        BlocksDone = 0
        ' C4_ReadMemoryInBlocks returns its block count, which is used for the progress text.
        BlocksTotal = C4_ReadMemoryInBlocks(ProfileAddress, readings * BytesPerReading, CommsEvent.C4_APBlockTransferred)
        ' Queued after the block reads, so TransferredAll runs in the ReadingProfile stage with
        ' every block in C4_Memory.
        CommsQueue_AddCommand(Nothing, CommsEvent.C4_APTransferredAll, 1)
    End Sub

    ''' <summary>The channel value for a logger value (stored profile value plus offset).</summary>
    Private Function Scaled(ByVal raw As Double) As Double
        Return ScaledValue(Scaling(Channel), raw, 1, True)
    End Function

    ''' <summary>Inverse of Scaled; the scaling is linear.</summary>
    Private Function RawValue(ByVal value As Double) As Integer
        ' Takes the slope from two points, 1000 logger units apart, to keep it precise. For
        ' example, if Scaled(0) = 0 and Scaled(1000) = 50, then 12.5 gives 250. A flat scaling
        ' returns 0.
        Dim v0 As Double = Scaled(0), v1 As Double = Scaled(1000)
        If v1 = v0 Then Return 0
        Return CInt(Math.Round((value - v0) * 1000 / (v1 - v0)))
    End Function

    Private Function Changed() As Boolean
        ' Compares the arrays element by element, so it is False before any profile is read.
        Return Original IsNot Nothing AndAlso Not Values.SequenceEqual(Original)
    End Function

    Private Sub UpdateButtons()
        Dim ready As Boolean = Original IsNot Nothing AndAlso CurrentStage = Stage.Idle
        ApplyButton.Enabled = ready AndAlso SelStart >= 0
        RestoreButton.Enabled = ready AndAlso Changed()
        ' Writing also needs the logger to be attached. Apply needs only a selection.
        WriteButton.Enabled = ready AndAlso LoggerAttached AndAlso Changed()
    End Sub

    Private Function SlotAtX(ByVal x As Integer) As Integer
        ' Clamped, so a point left or right of the plot gives the first or last slot. For example,
        ' 100 px into a 480 px plot with 96 readings gives slot 20.
        Return Math.Max(0, Math.Min(Values.Length - 1, CInt(Math.Floor((x - PlotArea.Left) * Values.Length / PlotArea.Width))))
    End Function

    Private Function XOfSlot(ByVal slot As Integer) As Single
        ' XOfSlot(Values.Length) gives the plot's right edge, which the step drawing and the
        ' selection fill use for the last slot's end.
        Return CSng(PlotArea.Left + slot * PlotArea.Width / Values.Length)
    End Function

    Private Function TimeText(ByVal slot As Integer) As String
        ' Slots divide the 1440 minutes of a day evenly. For example, slot 20 of 96 gives 300
        ' minutes, shown as "05:00".
        Dim minutes As Integer = slot * 1440 \ Values.Length
        Return (minutes \ 60).ToString("00") & ":" & (minutes Mod 60).ToString("00")
    End Function

    Private Function ValueText(ByVal value As Double) As String
        Return value.ToString("F" & Scaling(Channel).Decimals) & " " & Scaling(Channel).Unit
    End Function

    Private Sub GraphPictureBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GraphPictureBox.Paint
        ' The 64 px left margin is for the value labels and the space below is for the hour
        ' labels. It is recomputed every paint, so resizing is followed.
        PlotArea = New Rectangle(64, 8, GraphPictureBox.ClientSize.Width - 74, GraphPictureBox.ClientSize.Height - 30)
        If Original Is Nothing OrElse PlotArea.Width < 10 OrElse PlotArea.Height < 10 Then Return
        Dim g As Graphics = e.Graphics
        ' The deadband is a count of logger units, so its width in channel units is
        ' Scaled(Deadband) - Scaled(0) for a linear scaling.
        Dim band As Double = Math.Abs(Scaled(Deadband) - Scaled(0))
        ' The range covers both the edited and the original curve, so neither is clipped, plus the
        ' deadband on each side.
        Dim all As IEnumerable(Of Double) = Values.Concat(Original).Select(Function(v) Scaled(v + Offset))
        Dim top As Double = all.Max + band, bottom As Double = all.Min - band
        ' Keeps top - bottom from being zero, which would divide by zero in y for a flat profile.
        If top - bottom < 10 ^ -Scaling(Channel).Decimals Then top = bottom + 1
        Dim y As Func(Of Double, Single) = Function(v) CSng(PlotArea.Bottom - (v - bottom) * PlotArea.Height / (top - bottom))
        If SelStart >= 0 Then
            Dim s1 As Integer = Math.Min(SelStart, SelEnd), s2 As Integer = Math.Max(SelStart, SelEnd)
            ' s2 + 1 makes the fill include the last selected slot.
            g.FillRectangle(Brushes.LightYellow, XOfSlot(s1), PlotArea.Top, XOfSlot(s2 + 1) - XOfSlot(s1), PlotArea.Height)
        End If
        g.DrawRectangle(Pens.Black, PlotArea)
        For i As Integer = 0 To 4
            Dim v As Double = bottom + (top - bottom) * i / 4
            g.DrawString(ValueText(v), Font, Brushes.Black, 0, y(v) - 7)
        Next
        For h As Integer = 0 To 21 Step 3
            ' Gridlines every three hours, at the slot where each hour starts.
            Dim x As Single = XOfSlot(h * Values.Length \ 24)
            g.DrawLine(Pens.LightGray, x, PlotArea.Top, x, PlotArea.Bottom)
            g.DrawString(h.ToString("00") & ":00", Font, Brushes.Black, x, PlotArea.Bottom + 3)
        Next
        ' Draws a step curve: each reading is held flat across its slot, from XOfSlot(s) to
        ' XOfSlot(s + 1).
        Dim draw As Action(Of Integer(), Pen, Double) =
            Sub(vals As Integer(), p As Pen, shift As Double)
                Dim pts As New List(Of PointF)
                For s As Integer = 0 To vals.Length - 1
                    Dim py As Single = y(Scaled(vals(s) + Offset) + shift)
                    pts.Add(New PointF(XOfSlot(s), py))
                    pts.Add(New PointF(XOfSlot(s + 1), py))
                Next
                g.DrawLines(p, pts.ToArray)
            End Sub
        Using p As New Pen(Color.LightSteelBlue)
            p.DashStyle = Drawing2D.DashStyle.Dash
            ' A dashed line one deadband above and one below the edited profile.
            draw(Values, p, band)
            draw(Values, p, -band)
        End Using
        ' The original is drawn only when it differs, underneath the thicker edited curve.
        If Changed() Then draw(Original, Pens.DarkGray, 0)
        Using p As New Pen(Color.Blue, 2)
            draw(Values, p, 0)
        End Using
    End Sub

    Private Sub GraphPictureBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GraphPictureBox.MouseDown
        If Original Is Nothing OrElse e.Button <> MouseButtons.Left Then Return
        Selecting = True
        SelStart = SlotAtX(e.X)
        SelEnd = SelStart
        ' Starts the entry box at the clicked reading's value. It is clamped to the box's range
        ' because NumericUpDown throws on an out-of-range Value.
        ValueNUD.Value = Math.Max(ValueNUD.Minimum, Math.Min(ValueNUD.Maximum, CDec(Scaled(Values(SelStart) + Offset))))
        UpdateButtons()
        GraphPictureBox.Invalidate()
    End Sub

    Private Sub GraphPictureBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GraphPictureBox.MouseMove
        If Original Is Nothing OrElse PlotArea.Width < 10 Then Return
        Dim s As Integer = SlotAtX(e.X)
        PositionLabel.Text = TimeText(s) & ":  " & ValueText(Scaled(Values(s) + Offset))
        ' Repaints only when the end slot changes, not on every mouse move.
        If Selecting AndAlso s <> SelEnd Then
            SelEnd = s
            GraphPictureBox.Invalidate()
        End If
    End Sub

    Private Sub GraphPictureBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GraphPictureBox.MouseUp
        Selecting = False
        If SelStart >= 0 AndAlso Original IsNot Nothing Then
            ' The end time is the start of the slot after the last selected one. For example,
            ' slots 20 to 23 of 96 show "05:00 to 06:00".
            PositionLabel.Text = "Selected " & TimeText(Math.Min(SelStart, SelEnd)) & " to " & TimeText(Math.Max(SelStart, SelEnd) + 1)
        End If
    End Sub

    Private Sub ApplyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        ' Converts the entered value to a logger value, subtracts Offset to get the stored value,
        ' then clamps it to what one or two bytes can hold.
        Dim stored As Integer = RawValue(ValueNUD.Value) - Offset
        stored = Math.Max(IIf(BytesPerReading = 2, -32768, 0), Math.Min(IIf(BytesPerReading = 2, 32767, 255), stored))
        For s As Integer = Math.Min(SelStart, SelEnd) To Math.Max(SelStart, SelEnd)
            Values(s) = stored
        Next
        UpdateButtons()
        GraphPictureBox.Invalidate()
    End Sub

    Private Sub RestoreButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RestoreButton.Click
        ' A clone, so later edits do not alter Original.
        Values = CType(Original.Clone, Integer())
        UpdateButtons()
        GraphPictureBox.Invalidate()
    End Sub

    Private Sub WriteButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WriteButton.Click
        For n As Integer = 0 To Values.Length - 1
            Dim a As Integer = ProfileAddress + n * BytesPerReading
            If BytesPerReading = 2 Then
                ' Shifting and masking a negative value gives its two's-complement bytes; for
                ' example, -200 is stored as &HFF &H38.
                C4_Memory(a) = CByte((Values(n) >> 8) And &HFF)
                C4_Memory(a + 1) = CByte(Values(n) And &HFF)
            Else
                C4_Memory(a) = CByte(Values(n))
            End If
        Next
        CurrentStage = Stage.WritingProfile
        ChannelComboBox.Enabled = False
        BlocksDone = 0
        BlocksTotal = 0
        ' The number of readings in one data block. Writes are aligned to these blocks from the
        ' start of the profile.
        Dim perblock As Integer = C4_DataBlockSize \ BytesPerReading
        CommsQueue_AddCommand(Nothing, CommsEvent.CriticalBegin7, 1)
        ' A whole block is rewritten when any reading in it differs from Original; unchanged
        ' blocks are skipped. For example, with 32 readings per block, changing slot 40 writes
        ' readings 32 to 63 only.
        For first As Integer = 0 To Values.Length - 1 Step perblock
            Dim count As Integer = Math.Min(perblock, Values.Length - first)
            For n As Integer = first To first + count - 1
                If Values(n) <> Original(n) Then
                    C4_CQAddWrite(ProfileAddress + first * BytesPerReading, count * BytesPerReading, CommsEvent.C4_APBlockTransferred, 1)
                    ' Counts only the blocks actually queued, so the progress text matches the
                    ' write events.
                    BlocksTotal += 1
                    Exit For
                End If
            Next
        Next
        CommsQueue_AddCommand(Nothing, CommsEvent.CriticalEnd7, 1)
        ' Queued last, so TransferredAll runs in the WritingProfile stage after every queued
        ' write.
        CommsQueue_AddCommand(Nothing, CommsEvent.C4_APTransferredAll, 1)
        StatusLabel.Text = "Writing profile..."
        UpdateButtons()
    End Sub

    Private Sub CloseButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton1.Click
        Close()
    End Sub

    Private Sub AlarmProfilesForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clears the reference only if it still points to this instance, so one that has replaced
        ' it is not dropped.
        If Form1a.AlarmProfilesObj Is Me Then Form1a.AlarmProfilesObj = Nothing
    End Sub

End Class
