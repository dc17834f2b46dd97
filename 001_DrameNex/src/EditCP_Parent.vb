''' <summary>
''' Tools > Edit Control Profile (modeless). Reads the C4 pressure-control profiles (Daily 1 and 2,
''' or Weekly in the Regulo weekly format, and the flow profile) with ReadCP once the pressure
''' control settings are known (InfoAvailable), draws them against Vmax/Vmin and the live outlet
''' pressure, lets the user set a dragged range to a pressure, and writes the changed blocks back
''' (BlockTransferred per block, TransferredAll at the end of a read or a write).
''' </summary>
Public Class EditCP_Parent

    ''' <summary>
    ''' Keeps one ProfileArea per C4 profile, each a pair of byte buffers copied to and from
    ''' C4_Memory at a fixed address, and draws the selected one on the picture box. Load either
    ''' starts InfoAvailable at once or first queues the pressure-control reads with a
    ''' CPInfoAvailable marker behind them. InfoAvailable sizes the areas from the step byte and
    ''' queues ReadCP followed by a C4_CPTransferredAll marker. BlockTransferred then runs once per
    ''' transferred block and TransferredAll once at the end, with the Reading and Writing flags
    ''' choosing what TransferredAll does. Mouse drags and Apply edit Values only, and nothing
    ''' reaches the logger until WriteButton queues the changed blocks.
    ''' </summary>
    Public Structure GraphColours
        Public CurrentProfile, OriginalProfile, VmaxVmin, FmaxFmin, PmaxPmin, OverlayData, LiveOutlet, InsetRegions As Color
    End Structure

    ''' <summary>
    ''' Address is the offset of the area in C4_Memory. Values is the edited copy and Original the
    ''' copy as last read or written. Original stays Nothing until the first read completes, and
    ''' painting, the mouse handlers and Changed all treat that as "not loaded yet".
    ''' </summary>
    Private Class ProfileArea
        Public Type As Subroutines.ProfileType
        Public Address As Integer
        Public Values() As Byte
        Public Original() As Byte
    End Class

    ''' <summary>
    ''' The flow profile is 256 bytes starting at 64512, but index 0 is never shown, so the flow
    ''' graph has 255 slots.
    ''' </summary>
    Private Const FLOWENTRIES As Integer = 256

    ''' <summary>
    ''' Can be set through ShowProfile before the read finishes; TransferredAll then selects the
    ''' matching area.
    ''' </summary>
    Friend FocusProfile As Subroutines.ProfileType
    Private Areas As New List(Of ProfileArea)
    Private Shown As ProfileArea
    Private Colours As GraphColours
    ''' <summary>
    ''' Minutes per profile entry, taken from the low 7 bits of PROFTB and kept at least 1 so the
    ''' divisions in InfoAvailable and LiveX cannot divide by zero.
    ''' </summary>
    Private StepMinutes As Integer
    ''' <summary>
    ''' Tells TransferredAll whether the completion marker ends a read or a write; when both are
    ''' False the marker is ignored.
    ''' </summary>
    Private Reading, Writing As Boolean
    Private BlocksDone, BlocksTotal As Integer
    ''' <summary>
    ''' Slot numbers, not array indices (they differ for the flow profile), in either order; -1
    ''' means no selection.
    ''' </summary>
    Private SelStart As Integer = -1, SelEnd As Integer = -1
    Private Selecting As Boolean
    Private LiveValid As Boolean
    ''' <summary>
    ''' Latest live reading: minutes into the week, flow and scaled outlet pressure.
    ''' </summary>
    Private LiveMinutes As Short
    Private LiveFlow, LiveOutlet As Single
    ''' <summary>
    ''' Each entry is {minsinweek, flow, outlet}, and one is added per valid live reading.
    ''' </summary>
    Private Overlay As New List(Of Single())
    ''' <summary>
    ''' Recomputed on every paint; the mouse handlers use the geometry of the last paint.
    ''' </summary>
    Private PlotArea As Rectangle

    Friend Shared Function GetDefaultEditCPColours() As GraphColours
        Dim c As GraphColours
        c.CurrentProfile = Color.Blue
        c.OriginalProfile = Color.DarkGray
        c.VmaxVmin = Color.Red
        c.FmaxFmin = Color.DarkOrange
        c.PmaxPmin = Color.Green
        c.OverlayData = Color.MediumPurple
        c.LiveOutlet = Color.Magenta
        c.InsetRegions = Color.LightYellow
        Return c
    End Function

    ''' <summary>
    ''' When the settings are not yet read, the CPInfoAvailable marker has no command and is queued
    ''' behind the parameter reads, so its event comes after them.
    ''' </summary>
    Private Sub EditCP_Parent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = My.Application.Info.ProductName & " - Edit Control Profile"
        Colours = Options.CurrentOptions.EditCPcolours
        If Not LoggerAttached Then
            StatusLabel.Text = "Waiting for a logger."
        ElseIf PressureControlTabRead = TabState.Available Then
            InfoAvailable()
        Else
            StatusLabel.Text = "Reading pressure control settings..."
            Form1a.MyForm1.ReadParametersForTab(RPFT.PressureControlTab)
            CommsQueue_AddCommand(Nothing, CommsEvent.CPInfoAvailable, 1)
        End If
    End Sub

    Private Sub EditCP_Parent_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clears the main form's reference to this editor.
        Form1a.EditCP_ParentObj = Nothing
    End Sub

    Private Sub CloseButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton1.Click
        Close()
    End Sub

    Friend Sub UpdateColours()
        Colours = Options.CurrentOptions.EditCPcolours
        GraphPictureBox.Invalidate()
    End Sub

    ''' <summary>The pressure control settings are known: work out where the profiles are and read them.</summary>
    Friend Sub InfoAvailable()
        If CurrentProtocol <> LoggerProtocol.C4 OrElse Not CurrentFeatures_C4.PressureControl Then
            StatusLabel.Text = "This logger has no C4 pressure control profiles."
            Return
        End If
        ' Example: PROFTB &H8F gives 15-minute steps with bit 7 set, which means weekly on a
        ' Regulo: 10080\15 = 672 entries at 64512-672 = 63840, ending where the flow area starts.
        StepMinutes = Math.Max(1, C4_Memory(PROFTB) And &H7F)
        Dim weekly As Boolean = CurrentFeatures_C4.IsRegulo AndAlso (C4_Memory(PROFTB) And &H80) > 0
        Areas.Clear()
        If weekly Then
            AddArea(Subroutines.ProfileType.Weekly, 64512 - 10080 \ StepMinutes, 10080 \ StepMinutes)
        Else
            ' Daily with 5-minute steps gives 288 entries each: Daily1 at 64512-576 = 63936 and
            ' Daily2 at 64224. From 6-minute steps up (240 entries or fewer) the fixed addresses
            ' 64000 and 64256 are used instead.
            AddArea(Subroutines.ProfileType.Daily1, IIf(StepMinutes >= 6, 64000, 64512 - 2880 \ StepMinutes), 1440 \ StepMinutes)
            AddArea(Subroutines.ProfileType.Daily2, IIf(StepMinutes >= 6, 64256, 64512 - 1440 \ StepMinutes), 1440 \ StepMinutes)
        End If
        AddArea(Subroutines.ProfileType.Flow, 64512, FLOWENTRIES)
        ' The box covers raw 0 to 254 in scaled units. It steps by one raw count, or by one unit
        ' of the last shown decimal if that is larger.
        With ValueNUD
            .DecimalPlaces = Scaling(0).Decimals
            .Minimum = CDec(ScaledPressureValue(Scaling(0), 0))
            .Maximum = CDec(ScaledPressureValue(Scaling(0), 254))
            .Increment = CDec(Math.Max(ScaledPressureValue(Scaling(0), 1) - ScaledPressureValue(Scaling(0), 0), 10 ^ -.DecimalPlaces))
        End With
        UnitsLabel.Text = Scaling(0).Unit
        Reading = True
        BlocksDone = 0
        ' ReadCP's result is taken as the block count for the progress text. The marker queued
        ' after it raises TransferredAll once every read has run.
        BlocksTotal = ReadCP(True, Not weekly, Not weekly, weekly)
        StatusLabel.Text = "Reading profiles..."
        CommsQueue_AddCommand(Nothing, CommsEvent.C4_CPTransferredAll, 1)
    End Sub

    Private Sub AddArea(ByVal type As Subroutines.ProfileType, ByVal address As Integer, ByVal length As Integer)
        Dim a As New ProfileArea
        a.Type = type
        a.Address = address
        ' Original is left Nothing here, marking the area as not yet read.
        ReDim a.Values(length - 1)
        Areas.Add(a)
    End Sub

    Friend Sub BlockTransferred()
        ' Serves reads and writes alike; BlocksTotal is set before the queued blocks complete.
        BlocksDone += 1
        StatusLabel.Text = CStr(IIf(Writing, "Writing", "Reading")) & " profiles: block " & BlocksDone & " of " & BlocksTotal
    End Sub

    Friend Sub TransferredAll()
        If Reading Then
            Reading = False
            For Each a As ProfileArea In Areas
                ' C4_Memory now holds the bytes just read. Original is a separate clone, so
                ' editing Values leaves it intact.
                Buffer.BlockCopy(C4_Memory, a.Address, a.Values, 0, a.Values.Length)
                a.Original = CType(a.Values.Clone, Byte())
            Next
            ProfileComboBox.Items.Clear()
            For Each a As ProfileArea In Areas
                ProfileComboBox.Items.Add(ProfileTypeText(a.Type))
            Next
            ProfileComboBox.Enabled = True
            StatusLabel.Text = "Drag across the graph to select a range, then set it to a pressure."
            ' Selects the area matching FocusProfile; if none matches, Shown stays Nothing and the
            ' first profile is chosen.
            ShowProfile(FocusProfile)
            If Shown Is Nothing Then ProfileComboBox.SelectedIndex = 0
        ElseIf Writing Then
            Writing = False
            For Each a As ProfileArea In Areas
                ' Re-basing Original on what was written makes Changed False everywhere, which
                ' disables Write and Restore.
                a.Original = CType(a.Values.Clone, Byte())
            Next
            StatusLabel.Text = "Profiles written to the logger."
            UpdateButtons()
            GraphPictureBox.Invalidate()
            MsgBox("Control profiles written to the logger.", MsgBoxStyle.Information)
        End If
    End Sub

    Friend Sub CommsTerminated()
        ' The loaded profiles stay; UpdateButtons then leaves Write disabled because idle needs
        ' LoggerAttached.
        Reading = False
        Writing = False
        StatusLabel.Text = "Logger disconnected."
        UpdateButtons()
    End Sub

    Friend Sub ShowProfile(ByVal profile As Subroutines.ProfileType)
        FocusProfile = profile
        For i As Integer = 0 To Areas.Count - 1
            ' Setting SelectedIndex raises SelectedIndexChanged, which sets Shown. Areas not yet
            ' read are skipped, so before the read only FocusProfile is remembered.
            If Areas(i).Type = profile AndAlso Areas(i).Original IsNot Nothing Then ProfileComboBox.SelectedIndex = i
        Next
    End Sub

    Friend Sub VmaxVminChanged()
        GraphPictureBox.Invalidate()
    End Sub

    Friend Sub LiveOutletChanged(ByVal minsinweek As Short, ByVal flowmidband As Single, ByVal outlet As Single, ByVal valid As Boolean)
        LiveValid = valid
        LiveMinutes = minsinweek
        LiveFlow = flowmidband
        LiveOutlet = outlet
        ' Only valid readings go into the overlay, but the latest values and LiveValid are stored
        ' every time.
        If valid Then Overlay.Add(New Single() {minsinweek, flowmidband, outlet})
        GraphPictureBox.Invalidate()
    End Sub

    Private Sub ProfileComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProfileComboBox.SelectedIndexChanged
        If ProfileComboBox.SelectedIndex < 0 Then Return
        Shown = Areas(ProfileComboBox.SelectedIndex)
        FocusProfile = Shown.Type
        ' The old selection's slot numbers refer to the previous profile, so it is dropped.
        SelStart = -1
        SelEnd = -1
        UpdateButtons()
        GraphPictureBox.Invalidate()
    End Sub

    Private Function Changed(ByVal a As ProfileArea) As Boolean
        ' Compares byte by byte; an unread area never counts as changed.
        Return a.Original IsNot Nothing AndAlso Not a.Values.SequenceEqual(a.Original)
    End Function

    Private Sub UpdateButtons()
        Dim idle As Boolean = LoggerAttached AndAlso Not Reading AndAlso Not Writing
        ApplyButton.Enabled = Shown IsNot Nothing AndAlso SelStart >= 0
        RestoreButton.Enabled = Shown IsNot Nothing AndAlso Changed(Shown)
        ' Write needs an idle, attached logger and a change in any area, not just the shown one.
        WriteButton.Enabled = idle AndAlso Areas.Any(Function(a) Changed(a))
    End Sub

    ' ---- Graph geometry. Time profiles run left to right; the flow profile has one slot per band
    ' index 255 (lowest flow) to 1 (highest flow), index 0 being unused by the logger.

    Private ReadOnly Property IsFlow() As Boolean
        Get
            Return Shown IsNot Nothing AndAlso Shown.Type = Subroutines.ProfileType.Flow
        End Get
    End Property

    Private Function SlotCount() As Integer
        ' For flow, slots 0 to 254 map to indices 255 down to 1, so the lowest flow is on the
        ' left; time profiles map one to one.
        Return IIf(IsFlow, FLOWENTRIES - 1, Shown.Values.Length)
    End Function

    Private Function SlotToIndex(ByVal slot As Integer) As Integer
        Return IIf(IsFlow, FLOWENTRIES - 1 - slot, slot)
    End Function

    Private Function SlotAtX(ByVal x As Integer) As Integer
        ' Example: a width of 510 with 255 slots and x = Left+100 gives floor(100*255/510) = 50.
        ' The clamp keeps drags past either edge on the end slots.
        Dim s As Integer = CInt(Math.Floor((x - PlotArea.Left) * SlotCount() / PlotArea.Width))
        Return Math.Max(0, Math.Min(SlotCount() - 1, s))
    End Function

    Private Function XOfSlot(ByVal slot As Single) As Single
        ' Takes a Single so LiveX can place half slots; slot = SlotCount gives the right edge.
        Return PlotArea.Left + slot * PlotArea.Width / SlotCount()
    End Function

    Private Function TopRaw() As Integer
        ' Headroom of an eighth of the top value, at least 10 raw and capped at 255. Example: Vmax
        ' 200 and a profile max of 180 give 200+25 = 225; a top value of 40 gives 50.
        Dim m As Integer = Math.Max(C4_Memory(VMAX), CInt(Shown.Values.Max))
        Return Math.Min(255, m + Math.Max(10, m \ 8))
    End Function

    Private Function YOfRaw(ByVal raw As Single) As Single
        ' Raw 0 sits at the bottom edge and TopRaw at the top.
        Return PlotArea.Bottom - raw * PlotArea.Height / TopRaw()
    End Function

    ''' <summary>Flow at the upper edge of band index i: the band is K/(i+1) to K/i (Form1 CPLiveUpdate).</summary>
    Private Function FlowConstant() As Double
        ' A zero byte 271 gives 0, which makes SlotText show band numbers and LiveX return -1
        ' instead of dividing by zero.
        If C4_Memory(271) = 0 Then Return 0
        With Scaling(2)
            Return .OutputRange * .TimeUnitFactor * C4_Memory(270) / (0.1 * C4_Memory(271))
        End With
    End Function

    Private Function SlotText(ByVal slot As Integer) As String
        Dim index As Integer = SlotToIndex(slot)
        If IsFlow Then
            Dim k As Double = FlowConstant()
            If k = 0 Then Return "band " & index
            ' Example: K = 100 and index 4 give "20-25"; index 255 is the lowest band and starts
            ' from 0.
            Dim low As Double = IIf(index = 255, 0, k / (index + 1))
            Return low.ToString("0.###") & "-" & (k / index).ToString("0.###") & " " & Scaling(2).RateUnit
        End If
        ' Example: index 10 with 15-minute steps is 150 minutes, "02:30". For weekly profiles the
        ' abbreviated day name is counted from Monday, so 1590 minutes is Tuesday 02:30.
        Dim minutes As Integer = index * StepMinutes
        Dim t As String = ((minutes Mod 1440) \ 60).ToString("00") & ":" & (minutes Mod 60).ToString("00")
        If Shown.Type = Subroutines.ProfileType.Weekly Then t = WeekdayName(minutes \ 1440 + 1, True, FirstDayOfWeek.Monday) & " " & t
        Return t
    End Function

    Private Function PressureText(ByVal raw As Double) As String
        ' Clamped to a byte first, so a TopRaw axis step falls within the scaling range.
        Return ScaledPressureValue(Scaling(0), CUShort(Math.Max(0, Math.Min(255, raw)))).ToString("F" & Scaling(0).Decimals) & " " & Scaling(0).Unit
    End Function

    Private Sub DrawProfile(ByVal g As Graphics, ByVal values() As Byte, ByVal p As Pen)
        Dim pts As New List(Of PointF)
        For s As Integer = 0 To SlotCount() - 1
            Dim y As Single = YOfRaw(values(SlotToIndex(s)))
            pts.Add(New PointF(XOfSlot(s), y))
            ' Two points per slot, at its left and right edges, draw a flat step with vertical
            ' joins between slots.
            pts.Add(New PointF(XOfSlot(s + 1), y))
        Next
        g.DrawLines(p, pts.ToArray)
    End Sub

    Private Sub GraphPictureBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GraphPictureBox.Paint
        Dim g As Graphics = e.Graphics
        ' Margins leave 56 pixels on the left for pressure labels and 22 below for the time or
        ' flow labels.
        PlotArea = New Rectangle(56, 8, GraphPictureBox.ClientSize.Width - 66, GraphPictureBox.ClientSize.Height - 30)
        If Shown Is Nothing OrElse Shown.Original Is Nothing OrElse PlotArea.Width < 10 OrElse PlotArea.Height < 10 Then Return
        If SelStart >= 0 Then
            Using b As New SolidBrush(Colours.InsetRegions)
                Dim s1 As Integer = Math.Min(SelStart, SelEnd), s2 As Integer = Math.Max(SelStart, SelEnd)
                ' The end is s2+1 so the last selected slot is covered across its full width,
                ' whichever way the drag went.
                g.FillRectangle(b, XOfSlot(s1), PlotArea.Top, XOfSlot(s2 + 1) - XOfSlot(s1), PlotArea.Height)
            End Using
        End If
        g.DrawRectangle(Pens.Black, PlotArea)
        ' Pressure axis: five labelled steps of the raw range.
        For i As Integer = 0 To 4
            Dim raw As Single = TopRaw() * i / 4.0F
            g.DrawString(PressureText(raw), Font, Brushes.Black, 0, YOfRaw(raw) - 7)
        Next
        ' Time or flow axis.
        Dim labels As Integer = IIf(Shown.Type = Subroutines.ProfileType.Weekly, 7, IIf(IsFlow, 5, 8))
        For i As Integer = 0 To labels - 1
            Dim s As Integer = CInt(i * SlotCount() / labels)
            g.DrawLine(Pens.LightGray, XOfSlot(s), PlotArea.Top, XOfSlot(s), PlotArea.Bottom)
            Dim text As String = SlotText(s)
            ' Weekly axis labels keep only the day name, the text before the first space.
            If Not IsFlow AndAlso Shown.Type = Subroutines.ProfileType.Weekly Then text = text.Split(" "c)(0)
            g.DrawString(text, Font, Brushes.Black, XOfSlot(s), PlotArea.Bottom + 3)
        Next
        ' Vmax and Vmin, and the extent of the profile values.
        Using p As New Pen(Colours.VmaxVmin)
            p.DashStyle = Drawing2D.DashStyle.Dash
            g.DrawLine(p, PlotArea.Left, YOfRaw(C4_Memory(VMAX)), PlotArea.Right, YOfRaw(C4_Memory(VMAX)))
            g.DrawLine(p, PlotArea.Left, YOfRaw(C4_Memory(VMIN)), PlotArea.Right, YOfRaw(C4_Memory(VMIN)))
        End Using
        Using p As New Pen(Colours.PmaxPmin)
            p.DashStyle = Drawing2D.DashStyle.Dot
            ' The dotted lines mark the highest and lowest values in the edited buffer, index 0
            ' included for flow.
            g.DrawLine(p, PlotArea.Left, YOfRaw(Shown.Values.Max), PlotArea.Right, YOfRaw(Shown.Values.Max))
            g.DrawLine(p, PlotArea.Left, YOfRaw(Shown.Values.Min), PlotArea.Right, YOfRaw(Shown.Values.Min))
        End Using
        ' The original is drawn only when it differs, beneath the thicker current line.
        If Changed(Shown) Then
            Using p As New Pen(Colours.OriginalProfile)
                DrawProfile(g, Shown.Original, p)
            End Using
        End If
        Using p As New Pen(Colours.CurrentProfile, 2)
            DrawProfile(g, Shown.Values, p)
        End Using
        ' Live outlet pressure, with the readings seen since the editor opened.
        Using b As New SolidBrush(Colours.OverlayData)
            For Each o As Single() In Overlay
                Dim x As Single = LiveX(CShort(o(0)), o(1))
                ' Outlet values are stored scaled, so they are turned back into raw before placing
                ' them. Points for which LiveX returns -1 are skipped.
                If x >= 0 Then g.FillRectangle(b, x - 1, YOfRaw(BytePressureValue(Scaling(0), o(2))) - 1, 3, 3)
            Next
        End Using
        If LiveValid Then
            Dim x As Single = LiveX(LiveMinutes, LiveFlow)
            If x >= 0 Then
                Using p As New Pen(Colours.LiveOutlet, 2)
                    Dim y As Single = YOfRaw(BytePressureValue(Scaling(0), LiveOutlet))
                    g.DrawEllipse(p, x - 5, y - 5, 10, 10)
                    If IsFlow Then
                        ' The live flow band, between its low and high flow edges.
                        Using f As New Pen(Colours.FmaxFmin)
                            ' In the flow view a vertical line also marks the live band.
                            g.DrawLine(f, x, PlotArea.Top, x, PlotArea.Bottom)
                        End Using
                    End If
                End Using
            End If
        End If
    End Sub

    ''' <summary>X of a live reading on the shown profile, or -1 when it does not belong there.</summary>
    Private Function LiveX(ByVal minsinweek As Short, ByVal flow As Single) As Single
        If IsFlow Then
            Dim k As Double = FlowConstant()
            If flow <= 0 Or k = 0 Then Return -1
            ' The band index is kept fractional and clamped to 1..255, and +0.5 centres it in its
            ' slot. Example: K = 100 and flow 20 give index 5, slot 250.5.
            Dim index As Double = Math.Max(1, Math.Min(255, k / flow))
            Return XOfSlot(CSng(FLOWENTRIES - 1 - index + 0.5))
        End If
        ' Only the flow view can return -1. Daily profiles wrap the week to the day: minsinweek
        ' 1590 with 15-minute steps gives 150/15 = slot 10.
        Dim minutes As Integer = IIf(Shown.Type = Subroutines.ProfileType.Weekly, minsinweek, minsinweek Mod 1440)
        Return XOfSlot(CSng(minutes / StepMinutes))
    End Function

    Private Sub GraphPictureBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GraphPictureBox.MouseDown
        If Shown Is Nothing OrElse Shown.Original Is Nothing OrElse e.Button <> MouseButtons.Left Then Return
        Selecting = True
        SelStart = SlotAtX(e.X)
        SelEnd = SelStart
        ' Preloads the box with the clicked slot's pressure, clamped because raw 255 lies above
        ' its maximum, which is raw 254.
        ValueNUD.Value = Math.Max(ValueNUD.Minimum, Math.Min(ValueNUD.Maximum, CDec(ScaledPressureValue(Scaling(0), Shown.Values(SlotToIndex(SelStart))))))
        UpdateButtons()
        GraphPictureBox.Invalidate()
    End Sub

    Private Sub GraphPictureBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GraphPictureBox.MouseMove
        If Shown Is Nothing OrElse Shown.Original Is Nothing OrElse PlotArea.Width < 10 Then Return
        Dim s As Integer = SlotAtX(e.X)
        PositionLabel.Text = SlotText(s) & ":  " & PressureText(Shown.Values(SlotToIndex(s)))
        ' The hover readout always updates, but the selection only grows while the left button is
        ' held, and only a moved end repaints.
        If Selecting AndAlso s <> SelEnd Then
            SelEnd = s
            GraphPictureBox.Invalidate()
        End If
    End Sub

    Private Sub GraphPictureBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GraphPictureBox.MouseUp
        Selecting = False
        If SelStart >= 0 Then
            PositionLabel.Text = "Selected " & SlotText(Math.Min(SelStart, SelEnd)) & " to " & SlotText(Math.Max(SelStart, SelEnd))
        End If
    End Sub

    Private Sub ApplyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        ' Converted to raw once; the loop is inclusive, and SlotToIndex maps flow slots back to
        ' indices 255 minus the slot.
        Dim raw As Byte = BytePressureValue(Scaling(0), ValueNUD.Value)
        For s As Integer = Math.Min(SelStart, SelEnd) To Math.Max(SelStart, SelEnd)
            Shown.Values(SlotToIndex(s)) = raw
        Next
        UpdateButtons()
        GraphPictureBox.Invalidate()
    End Sub

    Private Sub RestoreButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RestoreButton.Click
        ' A clone again, so later edits cannot reach Original; only the shown area is restored.
        Shown.Values = CType(Shown.Original.Clone, Byte())
        UpdateButtons()
        GraphPictureBox.Invalidate()
    End Sub

    ''' <summary>Writes every block holding a change, as one critical sequence.</summary>
    Private Sub WriteButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WriteButton.Click
        ' Changed areas are copied whole into C4_Memory. Each block of C4_DataBlockSize is queued
        ' only if a byte in it differs from Original, and Exit For queues each block at most once.
        ' Example: with 16-byte blocks and a change at entry 20, only bytes 16 to 31 are written,
        ' at Address+16.
        Writing = True
        BlocksDone = 0
        BlocksTotal = 0
        CommsQueue_AddCommand(Nothing, CommsEvent.CriticalBegin10, 1)
        For Each a As ProfileArea In Areas
            If Changed(a) Then
                Buffer.BlockCopy(a.Values, 0, C4_Memory, a.Address, a.Values.Length)
                For start As Integer = 0 To a.Values.Length - 1 Step C4_DataBlockSize
                    Dim count As Integer = Math.Min(C4_DataBlockSize, a.Values.Length - start)
                    For n As Integer = start To start + count - 1
                        If a.Values(n) <> a.Original(n) Then
                            C4_CQAddWrite(a.Address + start, count, CommsEvent.C4_CPBlockTransferred, 1)
                            BlocksTotal += 1
                            Exit For
                        End If
                    Next
                Next
            End If
        Next
        ' The Critical markers bracket the block writes. The last marker raises TransferredAll,
        ' which re-bases Original.
        CommsQueue_AddCommand(Nothing, CommsEvent.CriticalEnd10, 1)
        CommsQueue_AddCommand(Nothing, CommsEvent.C4_CPTransferredAll, 1)
        StatusLabel.Text = "Writing profiles..."
        UpdateButtons()
    End Sub

End Class
