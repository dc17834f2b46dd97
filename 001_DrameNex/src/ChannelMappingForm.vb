''' <summary>
''' Channels tab "Advanced": shows for each channel the input it samples (source byte 184+ch,
''' input hardware from the mapping table 196+input) and the pull-up / debounce of that input
''' (bits of bytes 194 / 195). With the licensed option "Channels tab > Advanced: right-click
''' options" (Options2.ChAdvRClk) the right-click menu changes them in the logger.
''' </summary>
Public Class ChannelMappingForm

    Private Sub ChannelMappingForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With MappingListView.Columns
            .Add("Ch", 30)
            .Add("Measurand", 140)
            .Add("Type", 100)
            .Add("Input", 140)
            .Add("Pull-up", 55)
            .Add("Debounce", 65)
        End With
        ' Each of the eight rows is created here with five empty sub-items and its channel index
        ' in Tag, because ShowMapping only overwrites sub-items 1 to 5 by position and expects all
        ' eight rows to exist.
        For i As Integer = 0 To 7
            Dim item As New ListViewItem(CStr(i + 1))
            item.SubItems.AddRange(New String() {"", "", "", "", ""})
            item.Tag = i
            MappingListView.Items.Add(item)
        Next
        ' The input menu captions are read from the mapping table once, at load; ShowMapping
        ' refreshes the list but does not rebuild these captions.
        For slot As Integer = 0 To 7
            Dim mi As New ToolStripMenuItem(InputText(slot))
            mi.Tag = slot
            AddHandler mi.Click, AddressOf InputMenuItem_Click
            SourceToolStripMenuItem.DropDownItems.Add(mi)
        Next
        ShowMapping()
    End Sub

    Private Function InputText(ByVal slot As Integer) As String
        ' A hardware byte that is not a MapHW member comes out of ToString as its plain number.
        Return "Input " & CStr(slot) & " (" & CType(C4_Memory(196 + slot), Logger_C4_Protocol.MapHW).ToString() & ")"
    End Function

    Private Function ChannelSlot(ByVal channel As Integer) As Integer
        ' Only the low nibble is kept, so the slot ranges 0 to 15; slots 8 to 15 are not among the
        ' eight inputs offered in the menu.
        Return C4_Memory(184 + channel) And &HF
    End Function

    Private Sub ShowMapping()
        For i As Integer = 0 To 7
            ' The mask keeps bits 0 to 5: the low nibble is the input slot and bits 4 and 5 a
            ' variant shown after "/". For example, a byte of &H93 gives source &H13 = 19, slot 3,
            ' shown as "Input 3 (...) /1".
            Dim source As Integer = C4_Memory(184 + i) And &H3F
            Dim slot As Integer = source And &HF
            With MappingListView.Items(i)
                .SubItems(1).Text = C4_GetMeasurand(CShort(i))
                .SubItems(2).Text = GetRawDataType(CShort(i))
                ' Bytes 194 and 195 hold one bit per input, so only slots 0 to 7 have a pull-up or
                ' debounce to show; any other source is shown as its raw number.
                If slot < 8 Then
                    .SubItems(3).Text = InputText(slot) & IIf(source > 15, " /" & CStr(source >> 4), "")
                    .SubItems(4).Text = IIf((C4_Memory(194) And (1 << slot)) <> 0, "On", "Off")
                    .SubItems(5).Text = IIf((C4_Memory(195) And (1 << slot)) <> 0, "On", "Off")
                Else
                    .SubItems(3).Text = "Source " & CStr(source)
                    .SubItems(4).Text = ""
                    .SubItems(5).Text = ""
                End If
            End With
        Next
    End Sub

    Private Function SelectedChannel() As Integer
        ' Only the first selected row is used, and its index is the channel because the rows were
        ' added in order 0 to 7.
        If MappingListView.SelectedIndices.Count = 0 Then Return -1
        Return MappingListView.SelectedIndices(0)
    End Function

    Private Sub MappingContextMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MappingContextMenuStrip.Opening
        Dim ch As Integer = SelectedChannel()
        ' The menu does not open without the licensed option or a selected row, or while the
        ' logger is logging.
        If (Options.CurrentOptions.OptionsList2 And Options.Options2.ChAdvRClk) = 0 Or ch < 0 Or Comms.Logging Then
            e.Cancel = True
            Exit Sub
        End If
        Dim slot As Integer = ChannelSlot(ch)
        For Each mi As ToolStripMenuItem In SourceToolStripMenuItem.DropDownItems
            ' Ticks the input the channel samples now; for a slot of 8 or more no item is ticked.
            mi.Checked = CInt(mi.Tag) = slot
        Next
        PullUpToolStripMenuItem.Enabled = slot < 8
        DebounceToolStripMenuItem.Enabled = slot < 8
        PullUpToolStripMenuItem.Checked = slot < 8 AndAlso (C4_Memory(194) And (1 << slot)) <> 0
        DebounceToolStripMenuItem.Checked = slot < 8 AndAlso (C4_Memory(195) And (1 << slot)) <> 0
    End Sub

    Private Sub InputMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ch As Integer = SelectedChannel()
        If ch < 0 Then Exit Sub
        ' Bits 6-7 of the source byte are kept; the input (and its variant) is replaced.
        C4_Memory(184 + ch) = CByte((C4_Memory(184 + ch) And &HC0) Or CInt(CType(sender, ToolStripMenuItem).Tag))
        ' Only the one source byte is queued for writing, and the local copy is already changed,
        ' so ShowMapping shows the new input before the write completes.
        C4_CQAddWrite(CUShort(184 + ch), 1, EventHandlerTypes.CommsEvent.None, 1)
        ShowMapping()
    End Sub

    Private Sub PullUpDebounce_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PullUpToolStripMenuItem.Click, DebounceToolStripMenuItem.Click
        Dim ch As Integer = SelectedChannel()
        If ch < 0 Then Exit Sub
        ' The slot selects the bit, so slot 5 gives &H20.
        Dim bit As Byte = CByte(1 << ChannelSlot(ch))
        Dim address As Integer = IIf(sender Is PullUpToolStripMenuItem, 194, 195)
        ' Xor flips just that input's bit and leaves the other seven as they were.
        C4_Memory(address) = C4_Memory(address) Xor bit
        ' Pull-up and debounce go out together, as the other editors write them.
        C4_CQAddWrite(194, 2, EventHandlerTypes.CommsEvent.None, 1)
        ShowMapping()
    End Sub

End Class
