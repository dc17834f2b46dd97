Imports System.IO

''' <summary>
''' Reads the logged data of the chosen N4 channels from their data tables: the upload count
''' (bytes 10-11, which count the 38-byte header), the start header at Data (32) and the records
''' after it, block by block; then saves the files as ReadDataForm_C4 does (the .nwl file holds
''' the N4 tables, PopulateFromLogger_N4, and one record per channel numbered 17 + channel).
''' </summary>
Partial Class ReadDataForm_N4

    ''' <summary>
    ''' Indexed by channel number 0 to 8. On load it gives each listed channel its first check mark.
    ''' </summary>
    Friend SelectedChannels(8) As Boolean

    Private Const DATAHEADERLENGTH As Integer = 38
    ''' <summary>
    ''' The part of the header from the Data offset up to DATAHEADERLENGTH. It is read on its own
    ''' before the record blocks, which then start at DATAHEADERLENGTH.
    ''' </summary>
    Private Const STARTHEADERLENGTH As Integer = DATAHEADERLENGTH - N4_AnalogData.Data

    ''' <summary>
    ''' Holds the channel number of each list box row, in row order, so a checked index maps back to
    ''' its channel.
    ''' </summary>
    Private ListChannels As New List(Of Short)
    Private ReadOrder As New List(Of Short)
    Private ReadIndex As Integer
    ''' <summary>
    ''' For each channel, holds the start header and then the blocks, in the order the receive
    ''' thread got them. ReceivedDataBlock measures progress by its count.
    ''' </summary>
    Private ChannelData(8) As List(Of Byte)
    ''' <summary>
    ''' Bytes expected from the Data offset on, start header and records together. Zero means the
    ''' channel has nothing to read.
    ''' </summary>
    Private ExpectedSize As Integer
    ''' <summary>
    ''' Cleared by SaveFiles and on close. Every comms handler returns at once while it is False, so
    ''' late replies change nothing.
    ''' </summary>
    Private Reading As Boolean
    Private SavedFiles As New List(Of String)

    Private Sub ReadDataForm_N4_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        For c As Short = 0 To 8
            ' A channel whose data table entry is 0 is neither listed nor read.
            If N4_ChannelDataTables(c) > 0 Then
                ListChannels.Add(c)
                ChannelsCheckedListBox.Items.Add(N4_GetMeasurand(c), SelectedChannels(c))
            End If
        Next
        FolderLabel.Text = "Data files are saved in " & SessionDataFileDir & " as " & _
                           CStr(IIf(CurrentOptions.DataFileFormat = 0, "one .dat file per channel.", "one .nwl file."))
        If ListChannels.Count = 0 Then
            StatusLabel.Text = "The logger has no data channel."
            ReadButton.Enabled = False
        End If
    End Sub

    Private Sub ReadButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReadButton.Click
        ReadOrder.Clear()
        ' CheckedIndices come in row order, so channels are read in ascending channel number.
        For Each index As Integer In ChannelsCheckedListBox.CheckedIndices
            ReadOrder.Add(ListChannels(index))
        Next
        If ReadOrder.Count = 0 Then
            MsgBox("Select at least one channel to read.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Not Directory.Exists(SessionDataFileDir) Then
            Try
                Directory.CreateDirectory(SessionDataFileDir)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
                Exit Sub
            End Try
        End If
        ChannelsCheckedListBox.Enabled = False
        ReadButton.Enabled = False
        SavedFiles.Clear()
        Reading = True
        ' The position in ReadOrder that all the handlers share; ReceivedChannel advances it.
        ReadIndex = 0
        StartChannel()
    End Sub

    Private Function CurrentTable() As Byte
        Return N4_ChannelDataTables(ReadOrder(ReadIndex))
    End Function

    Private Sub StartChannel()
        Dim channel As Short = ReadOrder(ReadIndex)
        ' A fresh list for each read, so a second read of the same channel does not append to the
        ' first.
        ChannelData(channel) = New List(Of Byte)
        ExpectedSize = 0
        ReadProgressBar.Value = 0
        StatusLabel.Text = "Reading " & N4_GetMeasurand(channel) & " (" & CStr(ReadIndex + 1) & " of " & CStr(ReadOrder.Count) & ")..."
        ' Reads the two-byte upload count; its arrival raises N4_GotNumberOfRecords, handled by
        ' GotNumberOfRecords.
        N4_CQAddRead(CurrentTable, N4_AnalogData.NumOfRecords, 2, EventHandlerTypes.CommsEvent.N4_GotNumberOfRecords, 1)
    End Sub

    Friend Sub GotNumberOfRecords()
        If Not Reading Then Exit Sub
        Dim table() As Byte = N4_Tables(CurrentTable)
        ' Big-endian, and the count includes the whole header, so the Data offset is taken off.
        ' For example, with Data at 32, an upload of 1038 gives ExpectedSize 1006; an upload below
        ' 32 gives 0.
        Dim upload As Integer = table(N4_AnalogData.NumOfRecords) * 256 + table(N4_AnalogData.NumOfRecords + 1)
        ExpectedSize = Math.Max(upload - N4_AnalogData.Data, 0)
        If ExpectedSize >= STARTHEADERLENGTH Then
            N4_CQAddRead(CurrentTable, N4_AnalogData.Data, STARTHEADERLENGTH, EventHandlerTypes.CommsEvent.N4_GotStartHeader, 1)
        Else
            ExpectedSize = 0
            ' There is too little for a start header, so the channel is passed over with no data
            ' by raising ReceivedChannel straight away.
            CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.ReceivedChannel, 1)
        End If
    End Sub

    Friend Sub GotStartHeader()
        If Not Reading Then Exit Sub
        Dim channel As Short = ReadOrder(ReadIndex)
        Dim table() As Byte = N4_Tables(CurrentTable)
        ChannelData(channel).AddRange(table.Skip(N4_AnalogData.Data).Take(STARTHEADERLENGTH))
        ' Counts whole records after the start header, for the status text only. For example, 1000
        ' data bytes at 2 bytes per point give 500 records; a trailing partial record is not
        ' counted.
        Dim records As Integer = (ExpectedSize - STARTHEADERLENGTH) \ N4_BytesPerDataPoint(table(N4_TableHeader.Strategy))
        StatusLabel.Text = "Reading " & N4_GetMeasurand(channel) & ": " & CStr(records) & " records (" & CStr(ReadIndex + 1) & " of " & CStr(ReadOrder.Count) & ")..."
        ' Reads from DATAHEADERLENGTH, just past the start header, so the blocks carry on from the
        ' bytes already in ChannelData.
        N4_ReadTableInBlocks(CurrentTable, DATAHEADERLENGTH, ExpectedSize - STARTHEADERLENGTH, EventHandlerTypes.CommsEvent.ReceivedDataBlock)
        ' Queued behind the block reads, so the next channel starts only after this channel's
        ' blocks have been received.
        CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.ReceivedChannel, 1)
    End Sub

    ''' <summary>Receive thread: keeps the block (address RxBuffer 3-4, count 5, data from 6).</summary>
    Friend Sub RxThread_ReceivedDataBlock()
        ' Only WriteRx replies carry table data; other replies are ignored.
        If Not Reading OrElse RxBuffer(2) <> N4_Cmd.WriteRx Then Exit Sub
        Dim count As Integer = RxBuffer(5)
        Dim data(count - 1) As Byte
        ' Byte 5 gives how many data bytes follow the receive header, and exactly that many are
        ' appended.
        Buffer.BlockCopy(RxBuffer, N4_RxHeadLength, data, 0, count)
        ChannelData(ReadOrder(ReadIndex)).AddRange(data)
    End Sub

    Friend Sub ReceivedDataBlock()
        If Not Reading OrElse ExpectedSize = 0 Then Exit Sub
        ' The maximum is reset on each block because ExpectedSize changes per channel. Both values
        ' include the start header, so the bar is full when all blocks have arrived.
        ReadProgressBar.Maximum = ExpectedSize
        ReadProgressBar.Value = Math.Min(ChannelData(ReadOrder(ReadIndex)).Count, ExpectedSize)
    End Sub

    Friend Sub ReceivedChannel()
        If Not Reading Then Exit Sub
        ReadIndex += 1
        If ReadIndex < ReadOrder.Count Then
            StartChannel()
        ElseIf CurrentOptions.DataFileFormat = 0 Then
            SaveFiles()
        Else
            ' The N4 tables were read when the logger was scanned; the clock and status table is
            ' read again so the file holds the state at the end of the read.
            StatusLabel.Text = "Reading logger parameters..."
            ' This read raises no event. The LGRparams marker queued after it calls SaveFiles once
            ' the read has been handled.
            N4_CQAddRead(N4_Table.Logger_MRT, 0, N4_Table_MRT_Length, EventHandlerTypes.CommsEvent.None, 1)
            CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.LGRparams, 1)
        End If
    End Sub

    Friend Sub LGRparams()
        If Reading Then SaveFiles()
    End Sub

    Private Sub SaveFiles()
        ' Cleared first, so no reply still arriving can add to the data being saved.
        Reading = False
        Dim basename As String = ReadDataForm_C4.MakeFileBaseName(UnitID)
        If CurrentOptions.DataFileFormat = 0 Then
            For Each channel As Short In ReadOrder
                ' Channel files are numbered from 1, so channel 0 becomes _Ch1.dat.
                Dim file As String = Path.Combine(SessionDataFileDir, basename & "_Ch" & CStr(channel + 1) & ".dat")
                If ReadDataForm_C4.WriteDataFile(file, ChannelData(channel).ToArray) Then SavedFiles.Add(file)
            Next
        Else
            Dim lgr As New LGRFile
            lgr.PopulateFromLogger_N4(UnitID)
            For Each channel As Short In ReadOrder
                ' The record number sits just above the working tables, offset by the channel
                ' number.
                ReadDataForm_C4.AddDataRecords(lgr, CShort(N4_MaxWorkingTable + 1 + channel), channel, ChannelData(channel).ToArray)
            Next
            Dim file As String = Path.Combine(SessionDataFileDir, basename & ".nwl")
            ' Only files that were actually written are listed for ShowSaved and the Show Files
            ' button.
            If lgr.SaveToFile(file, False) Then SavedFiles.Add(file)
        End If
        ReadDataForm_C4.ShowSaved(SavedFiles, StatusLabel, ShowFilesButton, ReadProgressBar, CloseButton)
    End Sub

    ''' <summary>The unit ID from the MRT, the name the N4 data files take.</summary>
    Private Function UnitID() As String
        Dim mrt() As Byte = N4_Tables(N4_Table.Logger_MRT)
        ' When the MRT has not been read yet, the EM name is used in place of a number.
        If mrt Is Nothing Then Return CurrentFeatures_N4.EM_Name
        ' Big-endian, so the bytes 0x01 0x2C give "300".
        Return CStr(mrt(N4_MRT.UnitID) * 256 + mrt(N4_MRT.UnitID + 1))
    End Function

    Private Sub ReadDataForm_N4_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' A read left unfinished asks for no further block.
        Reading = False
    End Sub

    Private Sub ShowFilesButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShowFilesButton.Click
        ReadDataForm_C4.ShowFilesInExplorer(SavedFiles)
    End Sub

End Class
