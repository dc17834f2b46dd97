Imports System.IO

''' <summary>
''' Picks an N4 configuration file (.N4C: an LGR file whose records are the N4 tables as
''' LGRFile.PopulateFromLogger_N4 stores them) and writes its settings into the logger's tables of
''' the same number and strategy: each data channel's rate, range, units, thresholds, offset and
''' alarm enables, the MRT alarm enables and dial-out numbers, and the scratchpad.
''' </summary>
Partial Class ConfigureForm_N4

    Friend PathAndFileName As String

    Private Folder As String
    Private ConfigFile As String
    ''' <summary>
    ''' One entry per table record in the selected file, starting at the file's byte p+3. Filled on
    ''' selection and written by LoadButton_Click.
    ''' </summary>
    Private Records As New List(Of Byte())
    Private BlocksToWrite As Integer
    Private BlocksWritten As Integer
    Private Writing As Boolean

    Private Sub ConfigureForm_N4_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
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
        ListFolderFiles(FilesListBox, Folder, "*.n4c", selected)
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseButton.Click
        Using dlg As New OpenFileDialog
            dlg.Filter = "N4 configuration files (*.n4c)|*.n4c|All files (*.*)|*.*"
            dlg.InitialDirectory = Folder
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Folder = Path.GetDirectoryName(dlg.FileName)
                ListFiles(Path.GetFileName(dlg.FileName))
            End If
        End Using
    End Sub

    ''' <summary>
    ''' LGRFile.ReadFromFile refuses N4 files (protocol byte 0), so the records are walked here:
    ''' size (2 bytes, low first) counting from +2, then the N4 table bytes from +3.
    ''' </summary>
    Private Sub FilesListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FilesListBox.SelectedIndexChanged
        If FilesListBox.SelectedIndex < 0 Then Exit Sub
        ConfigFile = Path.Combine(Folder, CStr(FilesListBox.SelectedItem))
        Records.Clear()
        LoadButton.Enabled = False
        Dim tables() As Byte
        Try
            tables = File.ReadAllBytes(ConfigFile)
        Catch ex As Exception
            InfoTextBox.Text = ex.Message
            Exit Sub
        End Try
        ' A file shorter than 67 bytes, or whose first byte has any of bits 0-6 set, is refused;
        ' bit 7 is ignored.
        If tables.Length < 67 OrElse (tables(0) And &H7F) <> 0 Then
            InfoTextBox.Text = "Not an N4 configuration file."
            Exit Sub
        End If
        ' Records start at byte 60. Example: size 10 at p = 60 spans bytes 62-71; the record keeps
        ' 63-71 (9 bytes, skipping 62) and the next record starts at 72.
        Dim p As Integer = 60
        While p + 7 < tables.Length
            Dim size As Integer = tables(p) + 256 * tables(p + 1)
            ' A zero size or a record running past the end stops the walk, and the records read so
            ' far are kept.
            If size = 0 OrElse p + 2 + size > tables.Length Then Exit While
            Dim rec(size - 2) As Byte
            Buffer.BlockCopy(tables, p + 3, rec, 0, size - 1)
            Records.Add(rec)
            p += size + 2
        End While

        Dim sb As New System.Text.StringBuilder
        sb.AppendLine("Unit: " & ArrayToString(tables, 2, 29, False))
        sb.AppendLine()
        Dim usable As Integer = 0
        For Each rec As Byte() In Records
            ' A non-matching record is still listed, marked as not in this logger; Load is enabled
            ' by at least one match.
            Dim matches As Boolean = TableMatches(rec)
            If matches Then usable += 1
            sb.AppendLine("Table " & CStr(rec(N4_TableHeader.Number)) & ": strategy " & CStr(rec(N4_TableHeader.Strategy)) & _
                          CStr(IIf(IsStrategyData(rec(N4_TableHeader.Strategy)), " (" & CStr(N4_DataStrategyToString(rec(N4_TableHeader.Strategy))) & ")", "")) & _
                          CStr(IIf(matches, "", " - not in this logger")))
        Next
        If usable = 0 Then sb.AppendLine("Nothing in this file matches the logger's tables.")
        InfoTextBox.Text = sb.ToString
        LoadButton.Enabled = usable > 0
    End Sub

    Private Function TableMatches(ByVal rec() As Byte) As Boolean
        ' Matches only when the record is longer than its header, its table number is within the
        ' working tables, the logger has that table loaded, and both carry the same strategy byte.
        Dim t As Byte = rec(N4_TableHeader.Number)
        Return rec.Length > N4_TableHeader.Payload AndAlso t <= N4_MaxWorkingTable AndAlso N4_Tables(t) IsNot Nothing AndAlso _
               N4_Tables(t)(N4_TableHeader.Strategy) = rec(N4_TableHeader.Strategy)
    End Function

    Private Sub LoadButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LoadButton.Click
        If MsgBox("Write the configuration in " & Path.GetFileName(ConfigFile) & " to the logger?", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Exit Sub
        Writing = True
        FilesListBox.Enabled = False
        BrowseButton.Enabled = False
        LoadButton.Enabled = False
        Cancel_Button.Enabled = False
        BlocksToWrite = 0
        BlocksWritten = 0
        StatusLabel.Text = "Writing configuration..."
        ' Each record is checked again here. A matching record of any other strategy writes
        ' nothing, though it counted as usable.
        For Each rec As Byte() In Records
            If TableMatches(rec) Then
                Dim strategy As Byte = rec(N4_TableHeader.Strategy)
                If IsStrategyData(strategy) Then
                    ' Data channels: everything from Rate up to NumOfRecords, then the low
                    ' threshold (2 bytes), the offset and the alarm enables. Bytes outside these
                    ' ranges keep the logger's values.
                    WriteRange(rec, N4_AnalogData.Rate, N4_AnalogData.NumOfRecords - N4_AnalogData.Rate)
                    WriteRange(rec, N4_AnalogData.AlarmLowThreshold, 2)
                    WriteRange(rec, N4_AnalogData.Offset, 1)
                    WriteRange(rec, N4_AnalogData.AlarmEnable, 2)
                ElseIf strategy = N4_Strategy.MRT Then
                    WriteRange(rec, N4_MRT.AlarmEnable, 2)
                    ' MRT tables: the alarm enables, and everything from the first dial-out number
                    ' up to, but not including, RTC.
                    WriteRange(rec, N4_MRT.DialOutNo1, N4_MRT.RTC - N4_MRT.DialOutNo1)
                ElseIf strategy = N4_Strategy.Scratchpad Then
                    WriteRange(rec, N4_TableHeader.Payload, rec.Length - N4_TableHeader.Payload)
                End If
            End If
        Next
        ' Unlike the C4 path, there is no bank change or critical marker; the finish event simply
        ' follows all the queued writes.
        CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.N4_FinishedConfig, 1)
        WriteProgressBar.Maximum = Math.Max(BlocksToWrite, 1)
    End Sub

    ''' <summary>Copies the record's bytes into the logger's table copy and writes them in blocks.</summary>
    Private Sub WriteRange(ByVal rec() As Byte, ByVal address As Integer, ByVal length As Integer)
        Dim table As Byte = rec(N4_TableHeader.Number)
        ' Clipped to the shorter of the record and the logger's table. Example: address 20, length
        ' 300, a 200-byte record and a 250-byte table give min(300, 180) = 180 bytes, sent as 128
        ' then 52.
        length = Math.Min(length, Math.Min(rec.Length, N4_Tables(table).Length) - address)
        If length <= 0 Then Exit Sub
        ' The logger's table copy is updated before queueing, so it holds what is being sent.
        Buffer.BlockCopy(rec, address, N4_Tables(table), address, length)
        Dim a As Integer = address
        While a < address + length
            Dim count As Integer = Math.Min(&H80, address + length - a)
            N4_CQAddWrite(table, CUShort(a), CByte(count), EventHandlerTypes.CommsEvent.N4_WrittenConfigBlock, 1)
            a += count
            BlocksToWrite += 1
        End While
    End Sub

    Friend Sub WrittenConfigBlock()
        If Not Writing Then Exit Sub
        BlocksWritten += 1
        ' Clamped because setting ProgressBar.Value above Maximum throws.
        WriteProgressBar.Value = Math.Min(BlocksWritten, WriteProgressBar.Maximum)
    End Sub

    Friend Sub FinishedConfig()
        If Not Writing Then Exit Sub
        Writing = False
        WriteProgressBar.Value = WriteProgressBar.Maximum
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Friend Sub CommsTerminated()
        If Not Writing Then Exit Sub
        Writing = False
        MsgBox("Communication with the logger ended before the configuration was written." & vbCr & "The logger may need to be configured again.", MsgBoxStyle.Critical)
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ConfigureForm_N4_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Writing Then e.Cancel = True
    End Sub

End Class
