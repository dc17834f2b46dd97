Imports System.IO

''' <summary>
''' Reads the logged data of the chosen C4 channels with the 'B' command, block by block, then the
''' logger parameters (the LGR part), and saves the data files in the session data folder.
''' Options DataFileFormat: 0 = one .dat file per channel holding the channel's data as the
''' logger sends it (size, "000", data); any other value = one .nwl file (LGRFile: the logger's
''' parameter tables followed by one DATASTRATEGY record per channel). Options DataFileNaming:
''' 0 = PMAC ID, 1 = site name (the logger serial or unit number when the field is empty), then
''' the PC date and time.
''' </summary>
Partial Class ReadDataForm_C4

    Friend SelectedChannels(7) As Boolean

    ''' <summary>Strategy of a channel data record in a data LGR file: channel number, then data.</summary>
    Friend Const DATASTRATEGY As Byte = &HD0
    Private Const MAXRECORDDATA As Integer = 65000

    Private ListChannels As New List(Of Short)
    Private ReadOrder As New List(Of Short)
    Private ReadIndex As Integer
    ' Written on the receive thread, read on the UI thread once the channel's event arrives.
    Private ChannelData(7) As List(Of Byte)
    Private ExpectedSize As Integer
    Private BlockSeq As Byte
    Private Reading As Boolean
    Private SavedFiles As New List(Of String)

    Private Sub ReadDataForm_C4_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        For i As Short = 0 To 7
            If Scaling(i).IsLogged Then
                ListChannels.Add(i)
                Dim name As String = C4_GetMeasurand(i)
                ' A measurand without a name of its own already starts with "Ch.N: ".
                ChannelsCheckedListBox.Items.Add(If(name.StartsWith("Ch."), "", "Ch." & CStr(i + 1) & ": ") & name, SelectedChannels(i))
            End If
        Next
        FolderLabel.Text = "Data files are saved in " & SessionDataFileDir & " as " & _
                           CStr(IIf(CurrentOptions.DataFileFormat = 0, "one .dat file per channel.", "one .nwl file."))
        If ListChannels.Count = 0 Then
            StatusLabel.Text = "No channel is logged."
            ReadButton.Enabled = False
        End If
    End Sub

    Private Sub ReadButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReadButton.Click
        ReadOrder.Clear()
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
        ReadIndex = 0
        StartChannel()
    End Sub

    Private Sub StartChannel()
        Dim channel As Short = ReadOrder(ReadIndex)
        ChannelData(channel) = New List(Of Byte)
        ExpectedSize = -1
        BlockSeq = 0
        ReadProgressBar.Value = 0
        StatusLabel.Text = "Reading " & C4_GetMeasurand(channel) & " (" & CStr(ReadIndex + 1) & " of " & CStr(ReadOrder.Count) & ")..."
        CommsQueue_AddCommand(New Byte() {CByte(C4_Cmd.ReadData), 0, CByte(channel + 1)}, EventHandlerTypes.CommsEvent.ReceivedDataBlock, 1)
    End Sub

    ''' <summary>
    ''' Receive thread. The first block starts with the size (high byte first, counting the "000"
    ''' after it); each block asks for the next with the following sequence number (0 only starts
    ''' a read, so 255 is followed by 1) until the data is complete or a block comes back empty.
    ''' </summary>
    Friend Sub RxThread_ReceivedDataBlock()
        If Not Reading Then Exit Sub
        Dim channel As Short = ReadOrder(ReadIndex)
        Dim start As Integer = 2
        Dim count As Integer = RxPacketLength - 3
        If BlockSeq = 0 Then
            If count >= 5 Then
                ExpectedSize = RxBuffer(2) * 256 + RxBuffer(3) - 3
                start = 7
                count -= 5
            Else
                ExpectedSize = 0
                count = 0
            End If
        End If
        For i As Integer = start To start + count - 1
            ChannelData(channel).Add(RxBuffer(i))
        Next
        If count > 0 AndAlso ChannelData(channel).Count < ExpectedSize Then
            BlockSeq = CByte(IIf(BlockSeq = 255, 1, BlockSeq + 1))
            CommsQueue_AddCommand(New Byte() {CByte(C4_Cmd.ReadData), BlockSeq, CByte(channel + 1)}, EventHandlerTypes.CommsEvent.ReceivedDataBlock, 3)
        Else
            CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.ReceivedChannel, 3)
        End If
    End Sub

    Friend Sub ReceivedDataBlock()
        If Not Reading Then Exit Sub
        Dim channel As Short = ReadOrder(ReadIndex)
        If ExpectedSize > 0 Then
            ReadProgressBar.Maximum = ExpectedSize
            ReadProgressBar.Value = Math.Min(ChannelData(channel).Count, ExpectedSize)
        End If
    End Sub

    Friend Sub ReceivedChannel()
        If Not Reading Then Exit Sub
        ReadIndex += 1
        If ReadIndex < ReadOrder.Count Then
            StartChannel()
        ElseIf CurrentOptions.DataFileFormat = 0 Then
            SaveFiles()
        Else
            ' The logger parameters for the LGR part. C4_RequestAllCP adds the control profiles
            ' and then queues LGRparams itself.
            StatusLabel.Text = "Reading logger parameters..."
            If C4_MemoryBank <> DEFAULTMEMORYBANK Then CommsQueue_AddCommand(New Byte() {CByte(C4_Cmd.SetBank), DEFAULTMEMORYBANK}, EventHandlerTypes.CommsEvent.None, 1)
            C4_ReadMemoryInBlocks(0, 1040, EventHandlerTypes.CommsEvent.None)
            C4_ReadMemoryInBlocks(64768, 256, EventHandlerTypes.CommsEvent.None)
            With CurrentFeatures_C4
                If .GSMModem Then C4_ReadMemoryInBlocks(1040, 1264, EventHandlerTypes.CommsEvent.None)
                If .AdvancedAlarms Then C4_ReadMemoryInBlocks(2432, 128, EventHandlerTypes.CommsEvent.None)
                If .SnapshotIndex Or .FullHardwareOptions Then C4_ReadMemoryInBlocks(2560, 1024, EventHandlerTypes.CommsEvent.None)
                If .FullHardwareOptions Then C4_ReadMemoryInBlocks(20480, 768, EventHandlerTypes.CommsEvent.None)
                If .PressureControl Then
                    CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.C4_RequestAllCP, 1)
                Else
                    CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.LGRparams, 1)
                End If
            End With
        End If
    End Sub

    Friend Sub LGRparams()
        If Reading Then SaveFiles()
    End Sub

    Friend Sub CommsTerminated()
        If Reading Then
            Reading = False
            StatusLabel.Text = "Communication with the logger ended before the read was complete. No file was saved."
            CloseButton.Text = "Close"
        End If
    End Sub

    Private Sub SaveFiles()
        Reading = False
        Dim basename As String = DataFileBaseName()
        If CurrentOptions.DataFileFormat = 0 Then
            For Each channel As Short In ReadOrder
                Dim file As String = Path.Combine(SessionDataFileDir, basename & "_Ch" & CStr(channel + 1) & ".dat")
                If WriteDataFile(file, ChannelData(channel).ToArray) Then SavedFiles.Add(file)
            Next
        Else
            Dim lgr As New LGRFile
            lgr.PopulateFromLogger_C4(NotepadText(C4_LoggerNotepad.SiteNameField))
            For Each channel As Short In ReadOrder
                AddDataRecords(lgr, -1, channel, ChannelData(channel).ToArray)
            Next
            Dim file As String = Path.Combine(SessionDataFileDir, basename & ".nwl")
            If lgr.SaveToFile(file, False) Then SavedFiles.Add(file)
        End If
        ShowSaved(SavedFiles, StatusLabel, ShowFilesButton, ReadProgressBar, CloseButton)
    End Sub

    Private Function DataFileBaseName() As String
        Dim id As String
        With C4_LoggerNotepad
            id = NotepadText(If(CurrentOptions.DataFileNaming = 1, .SiteNameField, .PMACIDField))
        End With
        If id = "" Then id = CStr(C4_SerialNumber)
        Return MakeFileBaseName(id)
    End Function

    Private Function NotepadText(ByVal f As NotepadClass.Field) As String
        If Not f.Valid Then Return ""
        Return Trim(C4_LoggerNotepad.GetValueText(f))
    End Function

    ''' <summary>id with the characters a file name cannot hold replaced, then the PC date and time.</summary>
    Friend Shared Function MakeFileBaseName(ByVal id As String) As String
        For Each c As Char In Path.GetInvalidFileNameChars
            id = id.Replace(c, "_"c)
        Next
        Return Trim(id) & "_" & Date.Now.ToString("yyyyMMdd_HHmm")
    End Function

    ''' <summary>
    ''' Appends the channel's data as DATASTRATEGY records (more than one when it is too long for
    ''' one record). table = -1 numbers them as C4 tables, otherwise they get that table number.
    ''' </summary>
    Friend Shared Sub AddDataRecords(ByVal lgr As LGRFile, ByVal table As Short, ByVal channel As Short, ByVal data() As Byte)
        Dim done As Integer = 0
        Do
            Dim len As Integer = Math.Min(data.Length - done, MAXRECORDDATA)
            Dim p As UInteger
            If table < 0 Then
                p = lgr.AddC4Table(DATASTRATEGY, CUShort(len + 6), CUShort(len + 5))
            Else
                p = lgr.AddTable(table, DATASTRATEGY, CUShort(len + 6), CUShort(len + 5))
            End If
            lgr.Tables(p + 7) = CByte(channel)
            Buffer.BlockCopy(data, done, lgr.Tables, p + 8, len)
            done += len
        Loop While done < data.Length
    End Sub

    ''' <summary>Writes a file, asking before replacing one. False when nothing was written.</summary>
    Friend Shared Function WriteDataFile(ByVal file As String, ByVal data() As Byte) As Boolean
        If IO.File.Exists(file) AndAlso MsgBox(Path.GetFileName(file) & " already exists." & vbCrLf & "Do you want to replace it?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Return False
        Try
            IO.File.WriteAllBytes(file, data)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message & vbCr & file, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Friend Shared Sub ShowSaved(ByVal files As List(Of String), ByVal status As Label, ByVal showfiles As Button, ByVal progress As ProgressBar, ByVal closebutton As Button)
        If files.Count = 0 Then
            status.Text = "No data file was saved."
        Else
            status.Text = "Saved " & String.Join(", ", files.ConvertAll(Function(f) Path.GetFileName(f)).ToArray)
            showfiles.Enabled = True
        End If
        progress.Value = 0
        closebutton.Text = "Close"
    End Sub

    Private Sub ReadDataForm_C4_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' A read left unfinished asks for no further block.
        Reading = False
    End Sub

    Private Sub ShowFilesButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShowFilesButton.Click
        ShowFilesInExplorer(SavedFiles)
    End Sub

    ''' <summary>Opens the data folder in Explorer with the saved files selected.</summary>
    Friend Shared Sub ShowFilesInExplorer(ByVal files As List(Of String))
        Try
            If ExplorerSelectItems.SetFolder(SessionDataFileDir) Then
                For Each file As String In files
                    ExplorerSelectItems.AddFile(Path.GetFileName(file))
                Next
                ExplorerSelectItems.Commit()
                Exit Sub
            End If
        Catch ex As Exception
        End Try
        OpenOnDesktop(SessionDataFileDir)
    End Sub

End Class
