Imports System.IO

''' <summary>
''' Picks an NWL file (an LGR file of a C4 logger) and writes the logger settings it holds into
''' the logger: DataMemory is the file's memory image (LGRFile.LMemory), which the engine copies
''' into each WriteFromNWL packet; the configuration area and, for a modem logger, the modem and
''' SMS areas are written.
''' </summary>
Partial Class LoadNWLFileForm

    ''' <summary>
    ''' Sized and filled only in LoadButton_Click, just before the write commands are queued, so it
    ''' holds the chosen file's image while those commands run.
    ''' </summary>
    Friend DataMemory() As Byte

    ''' <summary>
    ''' Both bounds are inclusive: 663 - 64 + 1 = 600 bytes of configuration area are written.
    ''' </summary>
    Private Const CONFIGMEMORYSTART As Integer = 64
    Private Const CONFIGMEMORYEND As Integer = 663

    ''' <summary>
    ''' Starts at the session data folder and then follows the folder last picked with Browse.
    ''' </summary>
    Private Folder As String = SessionDataFileDir
    Private NWL As LGRFile
    Private NWLFile As String
    Private BlocksToWrite As Integer
    Private BlocksWritten As Integer
    Private Writing As Boolean

    Private Sub LoadNWLFileForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ListFiles("")
    End Sub

    Private Sub ListFiles(ByVal selected As String)
        FilesLabel.Text = Folder
        ListFolderFiles(FilesListBox, Folder, "*.nwl", selected)
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseButton.Click
        Using dlg As New OpenFileDialog
            dlg.Filter = "NWL files (*.nwl)|*.nwl|All files (*.*)|*.*"
            dlg.InitialDirectory = Folder
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Folder = Path.GetDirectoryName(dlg.FileName)
                ListFiles(Path.GetFileName(dlg.FileName))
            End If
        End Using
    End Sub

    Private Sub FilesListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FilesListBox.SelectedIndexChanged
        If FilesListBox.SelectedIndex < 0 Then Exit Sub
        NWLFile = Path.Combine(Folder, CStr(FilesListBox.SelectedItem))
        NWL = New LGRFile
        LoadButton.Enabled = False
        ' LoadButton was disabled just above, so an unreadable file, or one where
        ' NextTableOffsetFromStrategy(0, 2) returns 0, can never be loaded.
        If Not NWL.ReadFromFile(NWLFile) OrElse NWL.NextTableOffsetFromStrategy(0, 2) = 0 Then
            InfoTextBox.Text = "Not an NWL file of a C4 logger."
            Exit Sub
        End If
        Dim sb As New System.Text.StringBuilder
        sb.AppendLine("Site: " & CStr(NWL.SiteName))
        With NWL.LGRFeatures
            ' Version is shown as major.minor with a two-digit minor: 123 gives "1.23" and 205
            ' gives "2.05".
            sb.AppendLine("Logger: " & .Name & " " & CStr(.Version \ 100) & "." & (.Version Mod 100).ToString("00"))
            ' Only a file whose features are valid and match the attached logger's type and name
            ' enables loading; its notepad is listed either way.
            If Not .IsValid OrElse .Type <> CurrentFeatures_C4.Type OrElse .Name <> CurrentFeatures_C4.Name Then
                sb.AppendLine("This file is from another type of logger and cannot be loaded into a " & CurrentFeatures_C4.Name & ".")
            Else
                LoadButton.Enabled = True
            End If
        End With
        sb.AppendLine()
        ' Notepad lines are indexed from 1 to Count.
        For i As Integer = 1 To NWL.Notepad.Count
            sb.AppendLine(NWL.Notepad.Lines(i))
        Next
        InfoTextBox.Text = sb.ToString
    End Sub

    Private Sub LoadButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LoadButton.Click
        If MsgBox("Write the logger settings in " & Path.GetFileName(NWLFile) & " to the logger?", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Exit Sub
        ' 65536 bytes cover the whole 16-bit address space; LMemory is indexed by UShort, so each
        ' address is converted.
        ReDim DataMemory(65535)
        For a As Integer = 0 To 65535
            DataMemory(a) = NWL.LMemory(CUShort(a))
        Next
        ' Writing is set before anything is queued so block events are counted and FormClosing
        ' holds the form open while the logger is attached.
        Writing = True
        FilesListBox.Enabled = False
        BrowseButton.Enabled = False
        LoadButton.Enabled = False
        Cancel_Button.Enabled = False
        BlocksToWrite = 0
        BlocksWritten = 0
        StatusLabel.Text = "Writing..."
        ' The configuration area is always written; a modem logger also gets 960..1039 (80 bytes)
        ' and 1040..2303 (1264 bytes), each only when the file has the matching table.
        WriteBlocks(CONFIGMEMORYSTART, CONFIGMEMORYEND - CONFIGMEMORYSTART + 1)
        If CurrentFeatures_C4.GSMModem Then
            If NWL.NextTableOffsetFromStrategy(0, 17) > 0 Then WriteBlocks(960, 80)
            If NWL.NextTableOffsetFromStrategy(0, 20) > 0 Then WriteBlocks(1040, 1264)
        End If
        ' Queued after every block, so FinishedLGRFile runs only once all block commands have been
        ' handled.
        CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.C4_FinishedLGRFile, 1)
        ' Set after queuing because WriteBlocks counts BlocksToWrite; the minimum of 1 keeps the
        ' bar valid.
        WriteProgressBar.Maximum = Math.Max(BlocksToWrite, 1)
    End Sub

    ''' <summary>
    ''' Splits the range into commands of at most C4_DataBlockSize bytes, each carrying address high
    ''' byte, low byte and count. Were that size 64, the 600-byte configuration area would go as
    ''' nine 64-byte commands plus one of 24 bytes at address 640.
    ''' </summary>
    Private Sub WriteBlocks(ByVal address As Integer, ByVal length As Integer)
        Dim a As Integer = address
        While a < address + length
            Dim count As Integer = Math.Min(C4_DataBlockSize, address + length - a)
            CommsQueue_AddCommand(New Byte() {CByte(C4_Cmd.WriteFromNWL), CByte(a >> 8), CByte(a And &HFF), CByte(count)}, EventHandlerTypes.CommsEvent.C4_WrittenLGRFileBlock, 1)
            a += count
            BlocksToWrite += 1
        End While
    End Sub

    ''' <summary>
    ''' Events arriving when no write is running are ignored; the value is clamped so it never
    ''' exceeds Maximum.
    ''' </summary>
    Friend Sub WrittenLGRFileBlock()
        If Not Writing Then Exit Sub
        BlocksWritten += 1
        WriteProgressBar.Value = Math.Min(BlocksWritten, WriteProgressBar.Maximum)
    End Sub

    Friend Sub FinishedLGRFile()
        If Not Writing Then Exit Sub
        ' Cleared before the message box so FormClosing no longer cancels; setting DialogResult
        ' then closes the dialog.
        Writing = False
        MsgBox("The settings in " & Path.GetFileName(NWLFile) & " have been written to the logger.", MsgBoxStyle.Information)
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub LoadNWLFileForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Writing stops being True when the last block is done, or when the logger detaches.
        If Writing AndAlso Comms.LoggerAttached Then e.Cancel = True
    End Sub

End Class
