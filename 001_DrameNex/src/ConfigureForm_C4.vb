Imports System.IO

''' <summary>
''' Picks a C4 configuration file (.CFG, an LGR file) and writes it to the logger block by block:
''' the configuration memory (64 to 663), the modem, SMS, advanced-alarm and snapshot areas the
''' file and the logger both have, the control profiles, the hardware map (and the hardware
''' configuration when the file was saved from this same logger), then the notepad. The CRCs of
''' the hardware blocks are written by the engine (C4_HWCFGWR / C4_HWMAPWR), which clears
''' ReadingHWCFG / ReadingHWMAP.
''' </summary>
Partial Class ConfigureForm_C4

    ''' <summary>
    ''' Holds either a .cfg file, whose folder is then listed with that file selected, or a folder
    ''' to list with nothing selected.
    ''' </summary>
    Friend PathAndFileName As String
    ''' <summary>
    ''' Set by LoadButton_Click when a hardware block was queued with its CRC event. FinishedConfig
    ''' warns if either flag is still set when the last queued item arrives.
    ''' </summary>
    Friend ReadingHWCFG As Boolean
    Friend ReadingHWMAP As Boolean

    ' The channel configuration area, as in ConfigureEditForm.
    Private Const CONFIGMEMORYSTART As Integer = 64
    Private Const CONFIGMEMORYEND As Integer = 663

    Private Folder As String
    Private Config As LGRFile
    Private ConfigFile As String
    ''' <summary>
    ''' Counted while queueing (one per block, plus one per notepad line) and used as the progress
    ''' bar's maximum. BlocksWritten counts WrittenConfigBlock calls against it.
    ''' </summary>
    Private BlocksToWrite As Integer
    Private BlocksWritten As Integer
    ''' <summary>
    ''' True from the confirmed Load until FinishedConfig or CommsTerminated. It gates those
    ''' callbacks and keeps the form from closing.
    ''' </summary>
    Private Writing As Boolean

    Private Sub ConfigureForm_C4_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim selected As String = ""
        If File.Exists(PathAndFileName) Then
            Folder = Path.GetDirectoryName(PathAndFileName)
            selected = Path.GetFileName(PathAndFileName)
        Else
            Folder = PathAndFileName
        End If
        ListFiles(selected)
        If Comms.Logging Then StatusLabel.Text = "The logger is logging: it may refuse the new configuration."
    End Sub

    Private Sub ListFiles(ByVal selected As String)
        FilesLabel.Text = Folder
        ListFolderFiles(FilesListBox, Folder, "*.cfg", selected)
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseButton.Click
        Using dlg As New OpenFileDialog
            dlg.Filter = "Configuration files (*.cfg)|*.cfg|All files (*.*)|*.*"
            dlg.InitialDirectory = Folder
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Folder = Path.GetDirectoryName(dlg.FileName)
                ListFiles(Path.GetFileName(dlg.FileName))
            End If
        End Using
    End Sub

    Private Sub FilesListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FilesListBox.SelectedIndexChanged
        If FilesListBox.SelectedIndex < 0 Then Exit Sub
        ConfigFile = Path.Combine(Folder, CStr(FilesListBox.SelectedItem))
        Config = New LGRFile
        LoadButton.Enabled = False
        ' A file that fails to parse, or has no strategy-2 record (the configuration memory
        ' written first on Load), is rejected and the Load button stays disabled.
        If Not Config.ReadFromFile(ConfigFile) OrElse Config.NextTableOffsetFromStrategy(0, 2) = 0 Then
            InfoTextBox.Text = "Not a configuration file."
            Exit Sub
        End If
        Dim sb As New System.Text.StringBuilder
        sb.AppendLine("Site: " & CStr(Config.SiteName))
        With Config.LGRFeatures
            ' Version is held in hundredths, so 412 shows as 4.12 and 405 as 4.05 (the "00" format
            ' keeps the leading zero).
            sb.AppendLine("Logger: " & .Name & " " & CStr(.Version \ 100) & "." & (.Version Mod 100).ToString("00"))
            ' Only a file with valid features whose type and name match the connected logger
            ' enables Load. The notepad lines are listed either way.
            If Not .IsValid OrElse .Type <> CurrentFeatures_C4.Type OrElse .Name <> CurrentFeatures_C4.Name Then
                sb.AppendLine("This file is for another type of logger (" & .Type & ") and cannot be loaded into a " & CurrentFeatures_C4.Name & ".")
            Else
                LoadButton.Enabled = True
            End If
        End With
        sb.AppendLine()
        For i As Integer = 1 To Config.Notepad.Count
            sb.AppendLine(Config.Notepad.Lines(i))
        Next
        InfoTextBox.Text = sb.ToString
    End Sub

    Private Sub LoadButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LoadButton.Click
        If MsgBox("Write the configuration in " & Path.GetFileName(ConfigFile) & " to the logger?", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Exit Sub
        Writing = True
        FilesListBox.Enabled = False
        BrowseButton.Enabled = False
        LoadButton.Enabled = False
        Cancel_Button.Enabled = False
        BlocksWritten = 0
        BlocksToWrite = 0
        StatusLabel.Text = "Writing configuration..."

        ' Queued before anything else so that every later address write lands in the default
        ' memory bank. It is skipped when that bank is already selected.
        If C4_MemoryBank <> DEFAULTMEMORYBANK Then CommsQueue_AddCommand(New Byte() {CByte(C4_Cmd.SetBank), DEFAULTMEMORYBANK}, EventHandlerTypes.CommsEvent.None, 1)
        ' This marker is closed by CriticalEnd3 after the notepad, so every write queued below
        ' sits between the two in the queue.
        CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.CriticalBegin3, 1)
        Dim p As UInteger
        With CurrentFeatures_C4
            ' The configuration memory goes back to the addresses it came from: record offset 64
            ' to address 64, 663 - 64 + 1 = 600 bytes.
            WriteFromTable(2, CONFIGMEMORYSTART, CONFIGMEMORYSTART, CONFIGMEMORYEND - CONFIGMEMORYSTART + 1)
            If .GSMModem Then
                WriteFromTable(17, 0, 960, 80)
                WriteFromTable(20, 0, 1040, 1264)
            End If
            If .AdvancedAlarms Then WriteFromTable(22, 0, 2432, 128)
            If .SnapshotIndex Or .FullHardwareOptions Then WriteFromTable(24, 0, 2560, 1024)
            ' Record offset n goes to address 64000 + n. Bytes 240-255 of the first page
            ' (64240-64255) are not written, and the second page goes as 240 + 16 bytes.
            If .PressureControl And Not .IsRegulo Then
                WriteFromTable(5, 0, 64000, 240)
                WriteFromTable(5, 256, 64256, 240)
                WriteFromTable(5, 496, 64496, 16)
                WriteFromTable(5, 512, 64512, 256)
            ElseIf .IsRegulo Then
                ' Each Regulo profile record carries its address and length (low byte first).
                p = Config.NextTableOffsetFromStrategy(0, 18)
                While p > 0
                    ' Example: bytes 00 and FA at p+10 and p+11 give 0 + 250 * 256 = 64000. The
                    ' profile's data starts at p+14 and is copied into C4_Memory before being
                    ' queued.
                    Dim address As Integer = Config.Tables(p + 10) + Config.Tables(p + 11) * 256
                    Dim length As Integer = Config.Tables(p + 12) + Config.Tables(p + 13) * 256
                    Buffer.BlockCopy(Config.Tables, p + 14, C4_Memory, address, length)
                    WriteBlocks(address, length, EventHandlerTypes.CommsEvent.C4_WrittenConfigBlock)
                    p = Config.NextTableOffsetFromStrategy(p, 18)
                End While
            End If
            ' The strategy-25 record holds the hardware area laid out as in memory from HWCFG,
            ' after the usual 7 bytes, so the map lies HWMAP - HWCFG bytes further in.
            p = Config.NextTableOffsetFromStrategy(0, 25)
            If .FullHardwareOptions And p > 0 Then
                ReadingHWMAP = WriteHardwareBlock(p + 7 + (HWMAP - HWCFG), HWMAP, HWMAP_Maxlength, EventHandlerTypes.CommsEvent.C4_HWMAPWR)
                ' The hardware configuration holds the factory build, so it is only restored
                ' into the logger it was saved from (same serial number bytes).
                Dim samelogger As Boolean = True
                For i As Integer = 4 To 7
                    If Config.Tables(p + 7 + i) <> C4_Memory(HWCFG + i) Then samelogger = False
                Next
                ' Without a match, the logger's hardware configuration is not written at all.
                If samelogger Then ReadingHWCFG = WriteHardwareBlock(p + 7, HWCFG, HWCFG_MaxLength, EventHandlerTypes.CommsEvent.C4_HWCFGWR)
            End If
        End With

        If Config.Notepad.Count > 0 Then
            ' The engine writes the following lines as each one is acknowledged.
            Config.Notepad.CopyTo(C4_LoggerNotepad)
            Dim cmd As Byte() = New Byte() {CByte(C4_Cmd.WriteNotepad), 0}
            ' The command is WriteNotepad, 0, then the first line's text in the system's default
            ' encoding, ending in a carriage return.
            cmd = cmd.Concat(System.Text.Encoding.Default.GetBytes(C4_LoggerNotepad.Lines(1) & vbCr)).ToArray
            CommsQueue_AddCommand(cmd, EventHandlerTypes.CommsEvent.C4_WrittenConfigBlock, 1)
            ' Every notepad line counts as one block for the progress bar, not only the first one
            ' sent here.
            BlocksToWrite += C4_LoggerNotepad.Count
        End If
        CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.CriticalEnd3, 1)
        ' Queued last, so FinishedConfig runs after the items ahead of it in the queue.
        CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.C4_FinishedConfig, 1)
        ' At least 1, so the bar has a range even when nothing was queued.
        WriteProgressBar.Maximum = Math.Max(BlocksToWrite, 1)
    End Sub

    ''' <summary>Copies length bytes from offset in the file's strategy record to address and writes them.</summary>
    Private Sub WriteFromTable(ByVal strategy As Short, ByVal offset As Integer, ByVal address As Integer, ByVal length As Integer)
        Dim p As UInteger = Config.NextTableOffsetFromStrategy(0, strategy)
        ' Nothing is written when the file has no record of that strategy, or the record is too
        ' short for the requested bytes.
        If p = 0 OrElse p + 7 + offset + length > Config.Tables.Length Then Exit Sub
        Buffer.BlockCopy(Config.Tables, p + 7 + offset, C4_Memory, address, length)
        WriteBlocks(address, length, EventHandlerTypes.CommsEvent.C4_WrittenConfigBlock)
    End Sub

    Private Sub WriteBlocks(ByVal address As Integer, ByVal length As Integer, ByVal lastevent As EventHandlerTypes.CommsEvent)
        Dim a As Integer = address
        ' Splits the range into blocks of at most C4_DataBlockSize. Only the last block carries
        ' lastevent, so a 2-byte length write with a CRC event is one block carrying that event.
        While a < address + length
            Dim count As Integer = Math.Min(C4_DataBlockSize, address + length - a)
            C4_CQAddWrite(CUShort(a), CShort(count), If(a + count = address + length, lastevent, EventHandlerTypes.CommsEvent.C4_WrittenConfigBlock), 1)
            a += count
            BlocksToWrite += 1
        End While
    End Sub

    ''' <summary>
    ''' A hardware block: length (2 bytes, low first), CRC (2 bytes), data. The data goes first,
    ''' then the length bytes with the event on which the engine writes the CRC. True when queued.
    ''' </summary>
    Private Function WriteHardwareBlock(ByVal fileoffset As UInteger, ByVal address As Integer, ByVal maxlength As Integer, ByVal crcevent As EventHandlerTypes.CommsEvent) As Boolean
        ' The first two bytes are the block's length, low byte first. It counts the 4-byte header
        ' too, so a length of 4 or less has no data.
        Dim length As Integer = Config.Tables(fileoffset) + Config.Tables(fileoffset + 1) * 256
        If length <= 4 Or length > maxlength Then Return False
        ' The whole block, header included, goes into C4_Memory. The data from +4 is queued before
        ' the length bytes, so the CRC event comes after the data; the CRC bytes at +2 and +3 are
        ' not queued here.
        Buffer.BlockCopy(Config.Tables, fileoffset, C4_Memory, address, length)
        WriteBlocks(address + 4, length - 4, EventHandlerTypes.CommsEvent.C4_WrittenConfigBlock)
        WriteBlocks(address, 2, crcevent)
        Return True
    End Function

    Friend Sub WrittenConfigBlock()
        If Not Writing Then Exit Sub
        BlocksWritten += 1
        ' Clamped because setting ProgressBar.Value above Maximum throws.
        WriteProgressBar.Value = Math.Min(BlocksWritten, WriteProgressBar.Maximum)
    End Sub

    Friend Sub FinishedConfig()
        If Not Writing Then Exit Sub
        Writing = False
        If ReadingHWCFG Or ReadingHWMAP Then
            ' When both flags are still set, the message names the configuration.
            MsgBox("The check value of the logger's hardware " & CStr(IIf(ReadingHWCFG, "configuration", "map")) & " was not written.", MsgBoxStyle.Exclamation)
        End If
        WriteProgressBar.Value = WriteProgressBar.Maximum
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Friend Sub CommsTerminated()
        If Not Writing Then Exit Sub
        Writing = False
        ' Writing is cleared first, so a later FinishedConfig does nothing.
        MsgBox("Communication with the logger ended before the configuration was written." & vbCr & "The logger may need to be configured again.", MsgBoxStyle.Critical)
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ConfigureForm_C4_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' The dialog stays open until the logger has taken the whole configuration.
        If Writing Then e.Cancel = True
    End Sub

End Class
