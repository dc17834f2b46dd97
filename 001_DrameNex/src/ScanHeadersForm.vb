''' <summary>
''' Diagnostics > Scan Data Headers. Walks each recording channel's chain of data headers in the
''' logger's data memory: every header starts with 0xFF and the address of the next one (0xFFFF
''' ends the chain), then the date, time and channel settings it was written with. The chain is
''' followed on the receive thread (RxThread_C4_HeaderRead1/2, the second for the part of a
''' header that wraps round to the start of the channel's memory); PresentHeaders lists them.
''' </summary>
Public Class ScanHeadersForm

    ''' <summary>
    ''' Applies per channel, because HeaderNumber is reset for each area; this stops a chain that
    ''' points back on itself from being read for ever.
    ''' </summary>
    Private Const MAXHEADERS As Integer = 2000

    ''' <summary>
    ''' Begin and Limit bound a channel's ring of memory, with Limit exclusive. Start is the
    ''' channel's first header and Finish is where its data ends.
    ''' </summary>
    Private Structure ChannelArea
        Dim Channel, Bank, Begin, Limit, Start, Finish As Integer
    End Structure

    Private Structure HeaderInfo
        Dim Channel, Number, Address, NextAddress, DataBytes As Integer
        Dim Bytes() As Byte
    End Structure

    ''' <summary>
    ''' Guards the scan state that the receive-thread handlers and PresentHeaders share.
    ''' </summary>
    Private ScanLock As New Object
    Private Areas As New List(Of ChannelArea)
    Private Headers As New List(Of HeaderInfo)
    Private HeaderLength As Integer
    Private Scanning As Boolean
    Private AreaIndex As Integer
    Private HeaderAddress As Integer
    Private HeaderNumber As Integer
    Private Part1Length As Integer
    ''' <summary>
    ''' Sized for the longer 22-byte header; an 18-byte header uses only its first part.
    ''' </summary>
    Private HeaderBuffer(21) As Byte
    Private Problem As String = ""

    Private Sub ScanHeadersForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = My.Application.Info.ProductName & " - Scan Data Headers"
        ' Headers are four bytes longer when the logger has max/min headers.
        HeaderLength = IIf(CurrentFeatures_C4.MaxMinHeaders, 22, 18)
        ' Fresh channel pointers first; the first PresentHeaders call then starts the scan.
        C4_CQAddRead(&H190, &H42, CommsEvent.None, 1)
        ' The end marker reaches PresentHeaders before anything has been scanned, and
        ' PresentHeaders then calls BeginScan.
        CommsQueue_AddCommand(Nothing, CommsEvent.C4_HeaderReadEnd, 1)
    End Sub

    ''' <summary>
    ''' A big-endian 16-bit pointer.
    ''' </summary>
    Private Function Pointer(ByVal address As Integer) As Integer
        Return C4_Memory(address) * 256 + C4_Memory(address + 1)
    End Function

    Private Sub BeginScan()
        Dim previouslimit As Integer = 0
        For ch As Integer = 0 To 7
            Dim area As New ChannelArea
            area.Channel = ch
            area.Bank = IIf(CurrentFeatures_C4.ExtendedMemory, C4_Memory(&H1C0 + ch * 2), 0)
            ' Channels share memory in order: each channel begins at the previous channel's limit.
            area.Begin = IIf(ch = 0, 0, previouslimit)
            ' With extended memory, a channel in a different bank from the previous channel starts
            ' at address 0 of its bank.
            If ch > 0 AndAlso CurrentFeatures_C4.ExtendedMemory AndAlso area.Bank <> C4_Memory(&H1BE + ch * 2) Then area.Begin = 0
            area.Limit = Pointer(&H1B0 + ch * 2)
            area.Start = Pointer(&H190 + ch * 2)
            area.Finish = Pointer(&H1A0 + ch * 2)
            previouslimit = area.Limit
            ' Only channels that are in use, hold data, and have Start inside [Begin, Limit) are
            ' scanned.
            If (C4_Memory(80 + ch * 2) And &H8F) <> ChType.Unused AndAlso area.Start <> area.Finish AndAlso
               area.Limit > area.Begin AndAlso area.Start >= area.Begin AndAlso area.Start < area.Limit Then
                Areas.Add(area)
            End If
        Next
        If Areas.Count = 0 Then
            StatusLabel.Text = "No recorded data in the logger."
            ' Scanning stays False, so no header read is queued.
            Return
        End If
        Scanning = True
        StatusLabel.Text = "Scanning data headers..."
        AreaIndex = 0
        StartArea()
    End Sub

    Private Sub StartArea()
        HeaderNumber = 0
        ' The channel's bank is selected before its header reads are queued.
        CommsQueue_AddCommand(New Byte() {C4_Cmd.SetBank, CByte(Areas(AreaIndex).Bank)}, CommsEvent.None, 1)
        ReadHeader(Areas(AreaIndex).Start)
    End Sub

    ''' <summary>Queues the read of one header, in two parts when it runs past the channel's limit.</summary>
    Private Sub ReadHeader(ByVal address As Integer)
        Dim area As ChannelArea = Areas(AreaIndex)
        HeaderAddress = address
        ' For example, a 22-byte header at 0x7FF8 with Limit 0x8000 is read as 8 bytes here and
        ' the other 14 from Begin.
        Part1Length = Math.Min(HeaderLength, area.Limit - address)
        ' Read1 completes the header only when it holds all of it; otherwise Read2 completes it.
        C4_CQAddRead(address, Part1Length, CommsEvent.C4_HeaderRead1, 1)
        If Part1Length < HeaderLength Then
            C4_CQAddRead(area.Begin, HeaderLength - Part1Length, CommsEvent.C4_HeaderRead2, 1)
        End If
    End Sub

    Private Function ReplyLength() As Integer
        Return RxPacketLength - 3
    End Function

    Friend Sub RxThread_C4_HeaderRead1()
        SyncLock ScanLock
            If Not Scanning Then Return
            Dim count As Integer = Math.Min(ReplyLength(), Part1Length)
            ' Reply data starts at RxBuffer index 2; a negative count copies nothing.
            Buffer.BlockCopy(RxBuffer, 2, HeaderBuffer, 0, Math.Max(count, 0))
            If count < Part1Length Then
                ' A short reply ends this channel, and the reason goes into Problem.
                NextArea("short reply at " & HeaderAddress.ToString("X4"))
            ElseIf Part1Length = HeaderLength Then
                HeaderComplete()
            End If
        End SyncLock
    End Sub

    Friend Sub RxThread_C4_HeaderRead2()
        SyncLock ScanLock
            ' HeaderAddress is -1 once the last area has ended, so a second-part reply still in
            ' the queue then changes nothing.
            If Not Scanning OrElse AreaIndex >= Areas.Count OrElse HeaderAddress < 0 Then Return
            Dim count As Integer = Math.Min(ReplyLength(), HeaderLength - Part1Length)
            Buffer.BlockCopy(RxBuffer, 2, HeaderBuffer, Part1Length, Math.Max(count, 0))
            If count < HeaderLength - Part1Length Then
                NextArea("short reply at " & Areas(AreaIndex).Begin.ToString("X4"))
            Else
                HeaderComplete()
            End If
        End SyncLock
    End Sub

    Private Function RingDistance(ByVal area As ChannelArea, ByVal fromaddress As Integer, ByVal toaddress As Integer) As Integer
        Dim d As Integer = toaddress - fromaddress
        ' For example, with Begin 0x1000 and Limit 0x2000, going from 0x1F00 to 0x1100 gives d =
        ' -0xE00 + 0x1000 = 0x200.
        If d < 0 Then d += area.Limit - area.Begin
        Return d
    End Function

    Private Sub HeaderComplete()
        Dim area As ChannelArea = Areas(AreaIndex)
        ' Every header starts with 0xFF.
        If HeaderBuffer(0) <> &HFF Then
            NextArea("no header at " & HeaderAddress.ToString("X4"))
            Return
        End If
        Dim h As New HeaderInfo
        h.Channel = area.Channel
        h.Number = HeaderNumber + 1
        h.Address = HeaderAddress
        h.NextAddress = HeaderBuffer(1) * 256 + HeaderBuffer(2)
        ' Copied, because HeaderBuffer is reused for the next header.
        h.Bytes = CType(HeaderBuffer.Clone, Byte())
        ' The chain ends at 0xFFFF, or at a pointer outside this channel's ring.
        Dim last As Boolean = (h.NextAddress = &HFFFF OrElse h.NextAddress < area.Begin OrElse h.NextAddress >= area.Limit)
        ' The bytes up to the next header, or up to Finish for the last one, less the header
        ' itself.
        h.DataBytes = RingDistance(area, HeaderAddress, IIf(last, area.Finish, h.NextAddress)) - HeaderLength
        Headers.Add(h)
        HeaderNumber += 1
        If h.NextAddress = &HFFFF Then
            ' The normal end of a chain, so no problem is recorded.
            NextArea("")
        ElseIf last Then
            NextArea("header " & h.Number & " points outside the channel's memory")
        ElseIf HeaderNumber >= MAXHEADERS Then
            NextArea("stopped after " & MAXHEADERS & " headers")
        Else
            ReadHeader(h.NextAddress)
        End If
    End Sub

    Private Sub NextArea(ByVal reason As String)
        ' Problems from all channels build up for the status line.
        If reason <> "" Then Problem &= "Channel " & (Areas(AreaIndex).Channel + 1) & ": " & reason & ". "
        HeaderAddress = -1
        AreaIndex += 1
        If AreaIndex < Areas.Count Then
            StartArea()
        Else
            ' Restores the default bank, then the end marker makes PresentHeaders show the result.
            CommsQueue_AddCommand(New Byte() {C4_Cmd.SetBank, DEFAULTMEMORYBANK}, CommsEvent.None, 1)
            CommsQueue_AddCommand(Nothing, CommsEvent.C4_HeaderReadEnd, 1)
        End If
    End Sub

    Friend Sub PresentHeaders()
        SyncLock ScanLock
            If Not Scanning Then
                ' Only the first call starts a scan; a later call with nothing scanned does
                ' nothing.
                If Areas.Count = 0 AndAlso Headers.Count = 0 Then BeginScan()
                Return
            End If
            ' Cleared under the lock, so the receive-thread handlers stop before the list is read.
            Scanning = False
        End SyncLock
        ' The date and settings sit at the same distance from the end of the header: offset 7 for
        ' 22-byte headers and 3 for 18-byte ones.
        Dim off As Integer = HeaderLength - 15
        HeadersListView.BeginUpdate()
        HeadersListView.Items.Clear()
        For Each h As HeaderInfo In Headers
            Dim b() As Byte = h.Bytes
            Dim item As New ListViewItem(CStr(h.Channel + 1))
            item.SubItems.Add(CStr(h.Number))
            item.SubItems.Add(h.Address.ToString("X4"))
            Dim t As String
            Try
                ' The year counts from 2000, then come month and day; hour, minute and second are
                ' stored in reverse order. Out-of-range values throw and are shown as hex instead.
                t = New Date(2000 + b(off), b(off + 1), b(off + 2), b(off + 5), b(off + 4), b(off + 3)).ToString("dd/MM/yyyy HH:mm:ss")
            Catch ex As ArgumentException
                t = "invalid " & b(off).ToString("X2") & b(off + 1).ToString("X2") & b(off + 2).ToString("X2")
            End Try
            item.SubItems.Add(t)
            ' A unit byte of 0 gives seconds, 1 minutes and 2 hours; 3 or more counts as seconds.
            Dim unit As Integer = Choose(Math.Min(CInt(b(off + 7)), 3) + 1, 1, 60, 3600, 1)
            ' For example, bytes of 1 and 15 with unit byte 1 give 1 × 15 × 60 = 900 seconds; a 0
            ' at off + 8 shows "-".
            item.SubItems.Add(CStr(IIf(b(off + 8) = 0, "-", SimplestRate(b(off + 8) * b(off + 6) * unit))))
            Dim chtype As ChType = CType(b(off + 12) And &H8F, ChType)
            ' Types outside the enum are shown as the raw byte value.
            item.SubItems.Add(CStr(IIf([Enum].IsDefined(GetType(ChType), chtype), chtype.ToString, CStr(b(off + 12)))))
            item.SubItems.Add(CStr(h.DataBytes))
            HeadersListView.Items.Add(item)
        Next
        HeadersListView.EndUpdate()
        StatusLabel.Text = Headers.Count & " headers in " & Areas.Count & " channel(s). " & Problem
    End Sub

End Class
