Imports System.IO

''' <summary>
''' Logger > Firmware Update (N4 EM): picks a firmware file from the session firmware folder and
''' writes it into the EM firmware table (83): the image after the table header, then its length and
''' MD5 (N4_EM_Firmware), one block per WrittenFwBlock. It then asks the EM to check and install it
''' (EM_Settings Functions + Validate_FW_And_Update); the EM's answer comes in FWUpdateResult
''' (FinishedFWWrite). While the EM restarts the EM tables are scanned again
''' (N4_FirstPacketAfterFWUpdate, with more retries), and FWUpdating reports the new version.
''' The firmware the EM already holds is read first (Firmware_Exists).
''' </summary>
Public Class FirmwareUpdateForm_N4

    ''' <summary>
    ''' Status byte of the EM's answer to the install request, read as an N4_Error by
    ''' FinishedFWWrite. It must be set before that method is called.
    ''' </summary>
    Friend FWUpdateResult As Byte

    ''' <summary>
    ''' Offset where the image starts in table 83. The reads from 0 of this length fetch exactly the
    ''' header: status, length and MD5.
    ''' </summary>
    Private Const FW_DATA As Integer = N4_EM_Firmware.MD5 + N4_EM_Firmware.MD5_Size     'the image follows the header
    Private Const BLOCKSIZE As Integer = &H80

    ''' <summary>
    ''' The stage runs Idle, Checking, Writing, Installing, Restarting and back to Idle. Checking
    ''' may skip straight to Installing. Each comms callback returns early unless its stage matches.
    ''' </summary>
    Private Enum Stage
        Idle
        Checking
        Writing
        Installing
        Restarting
    End Enum

    Private CurrentStage As Stage = Stage.Idle
    Private Folder As String
    Private FWImage() As Byte
    Private FWImageMD5() As Byte
    Private BlocksToWrite As Integer
    Private BlocksWritten As Integer

    Private Sub FirmwareUpdateForm_N4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts in the folder of the last firmware file if that file still exists, with it
        ' preselected; otherwise in the session folder.
        Folder = SessionFirmwareFileDir
        Dim selected As String = ""
        If LastFirmwareFileName <> "" AndAlso File.Exists(LastFirmwareFileName) Then
            Folder = Path.GetDirectoryName(LastFirmwareFileName)
            selected = Path.GetFileName(LastFirmwareFileName)
        End If
        ListFiles(selected)
        EMInfoLabel.Text = "Reading the firmware held by the EM..."
        ' Stage is Idle here, so Firmware_Exists only displays what the EM holds and starts
        ' nothing.
        N4_CQAddRead(N4_Table.EM_Firmware, 0, FW_DATA, CommsEvent.N4_EM_Firmware, 1)
    End Sub

    Private Sub ListFiles(ByVal selected As String)
        FolderLabel.Text = Folder
        ListFolderFiles(FilesListBox, Folder, "*", selected)
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        Using dlg As New OpenFileDialog
            dlg.Filter = "Firmware files (*.bin)|*.bin|All files (*.*)|*.*"
            dlg.InitialDirectory = Folder
            If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                Folder = Path.GetDirectoryName(dlg.FileName)
                ListFiles(Path.GetFileName(dlg.FileName))
            End If
        End Using
    End Sub

    Private Sub FilesListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilesListBox.SelectedIndexChanged
        ' Cleared first, so a file that fails to read or is rejected leaves nothing to write and
        ' Update disabled.
        FWImage = Nothing
        FWImageMD5 = Nothing
        UpdateButton.Enabled = False
        If FilesListBox.SelectedIndex < 0 Then Exit Sub
        Dim filename As String = Path.Combine(Folder, CStr(FilesListBox.SelectedItem))
        Try
            FWImage = File.ReadAllBytes(filename)
        Catch ex As Exception
            FileInfoLabel.Text = ex.Message
            Exit Sub
        End Try
        ' The image must be non-empty and fit into the table after the header.
        If FWImage.Length = 0 OrElse FWImage.Length > N4_Table_EM_Firmware_Length - FW_DATA Then
            FileInfoLabel.Text = "Not a firmware image: " & FWImage.Length & " bytes (at most " & (N4_Table_EM_Firmware_Length - FW_DATA) & ")."
            FWImage = Nothing
            Exit Sub
        End If
        Using md5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
            FWImageMD5 = md5.ComputeHash(FWImage)
        End Using
        FileInfoLabel.Text = "File: " & FWImage.Length & " bytes, MD5 " & ToHex(FWImageMD5, 0, FWImageMD5.Length)
        LastFirmwareFileName = filename
        ' Enabled only while idle, so a new selection cannot start a second update.
        UpdateButton.Enabled = (CurrentStage = Stage.Idle)
    End Sub

    Private Shared Function ToHex(ByVal arr() As Byte, ByVal start As Integer, ByVal count As Integer) As String
        Return BitConverter.ToString(arr, start, count).Replace("-", "")
    End Function

    ''' <summary>The EM firmware table header has been read: show what the EM holds.</summary>
    Friend Sub Firmware_Exists()
        Dim fw() As Byte = N4_Tables(N4_Table.EM_Firmware)
        If fw Is Nothing Then Exit Sub
        Dim status As N4_Error = CType(fw(N4_EM_Firmware.Status), N4_Error)
        ' The length is two bytes, high byte first. For example, bytes &H12, &H34 give 4660.
        Dim length As Integer = CInt(fw(N4_EM_Firmware.FWLength)) * 256 + fw(N4_EM_Firmware.FWLength + 1)
        Dim held As String = ToHex(fw, N4_EM_Firmware.MD5, N4_EM_Firmware.MD5_Size)
        If length = 0 Then
            EMInfoLabel.Text = "EM: no firmware loaded"
        Else
            EMInfoLabel.Text = "EM: " & length & " bytes, MD5 " & held
        End If
        If status <> N4_Error.OK Then EMInfoLabel.Text &= " (" & N4_ErrorToString(status) & ")"

        If CurrentStage = Stage.Checking Then
            ' Counts as the same firmware only with OK status, equal length and an equal MD5 hex
            ' string.
            If status = N4_Error.OK AndAlso length = FWImage.Length AndAlso held = ToHex(FWImageMD5, 0, FWImageMD5.Length) Then
                Select Case MsgBox("The EM already holds this firmware." & vbCr & "Install it without writing it again?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
                    Case MsgBoxResult.Yes
                        StartInstall()
                    Case MsgBoxResult.No
                        StartWrite()
                    Case Else
                        SetIdle("")
                End Select
            Else
                StartWrite()
            End If
        End If
    End Sub

    Private Sub UpdateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateButton.Click
        If FWImage Is Nothing Then Exit Sub
        If MsgBox("Write " & CStr(FilesListBox.SelectedItem) & " to the EM and install it?" & vbCr & "The EM restarts when the firmware is installed.", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Exit Sub
        ' Selection, browsing, Update and Close stay disabled until SetIdle. Close is enabled
        ' again once the EM starts restarting.
        CurrentStage = Stage.Checking
        FilesListBox.Enabled = False
        BrowseButton.Enabled = False
        UpdateButton.Enabled = False
        Close_Button.Enabled = False
        StatusLabel.Text = "Checking the EM firmware..."
        ' The same header read as at Load, but in the Checking stage Firmware_Exists now decides
        ' between writing and installing.
        N4_CQAddRead(N4_Table.EM_Firmware, 0, FW_DATA, CommsEvent.N4_EM_Firmware, 1)
    End Sub

    Private Sub StartWrite()
        CurrentStage = Stage.Writing
        StatusLabel.Text = "Writing the firmware..."
        Dim fw() As Byte = N4_Tables(N4_Table.EM_Firmware)
        ' Puts the image, its length and its MD5 into the in-memory table at the offsets the
        ' queued writes below cover.
        Buffer.BlockCopy(FWImage, 0, fw, FW_DATA, FWImage.Length)
        ' High byte first, matching how Firmware_Exists reads the length.
        fw(N4_EM_Firmware.FWLength) = CByte(FWImage.Length >> 8)
        fw(N4_EM_Firmware.FWLength + 1) = CByte(FWImage.Length And &HFF)
        Buffer.BlockCopy(FWImageMD5, 0, fw, N4_EM_Firmware.MD5, N4_EM_Firmware.MD5_Size)
        BlocksToWrite = 0
        BlocksWritten = 0
        Dim address As Integer = FW_DATA
        ' For example, a 300-byte image queues blocks of 128, 128 and 44 bytes, and then the
        ' header write, so BlocksToWrite is 4.
        While address < FW_DATA + FWImage.Length
            Dim count As Integer = Math.Min(BLOCKSIZE, FW_DATA + FWImage.Length - address)
            N4_CQAddWrite(N4_Table.EM_Firmware, CUShort(address), CByte(count), CommsEvent.N4_WrittenFWBlock, 1)
            address += count
            BlocksToWrite += 1
        End While
        ' Length and MD5 last, so the EM never sees a digest for a half-written image.
        N4_CQAddWrite(N4_Table.EM_Firmware, N4_EM_Firmware.FWLength, CByte(FW_DATA - N4_EM_Firmware.FWLength), CommsEvent.N4_WrittenFWBlock, 1)
        BlocksToWrite += 1
        ' Progress counts every queued write, including the final header write.
        WriteProgressBar.Maximum = BlocksToWrite
        WriteProgressBar.Value = 0
    End Sub

    Friend Sub WrittenFwBlock()
        If CurrentStage <> Stage.Writing Then Exit Sub
        ' Counts each acknowledged write. The install starts only after the last one, the header.
        BlocksWritten += 1
        WriteProgressBar.Value = Math.Min(BlocksWritten, WriteProgressBar.Maximum)
        If BlocksWritten >= BlocksToWrite Then StartInstall()
    End Sub

    Private Sub StartInstall()
        CurrentStage = Stage.Installing
        StatusLabel.Text = "Asking the EM to check and install the firmware..."
        ' The EM restarts at its default rate, so go back to the initial rate first (as a reset does).
        N4_RestoreInitialBaudRate(1)
        Dim settings() As Byte = N4_Tables(N4_Table.EM_Settings)
        ' Adds Validate_FW_And_Update to the current Functions byte, keeping only the low 8 bits
        ' so the result fits in a byte.
        Dim functions As Byte = CByte((CInt(settings(N4_EM_Settings.Functions)) + EM_Settings_Functions.Validate_FW_And_Update) And &HFF)
        Dim command() As Byte = {N4_Cmd.Write, N4_Table.EM_Settings, 0, N4_EM_Settings.Functions, functions}
        ' A raw write of the single new Functions byte to EM_Settings. Its answer raises
        ' N4_FinishedFWWrite.
        CommsQueue_AddCommand(command, CommsEvent.N4_FinishedFWWrite, 1)
    End Sub

    ''' <summary>The EM has answered the install request; its status is in FWUpdateResult.</summary>
    Friend Sub FinishedFWWrite()
        If CurrentStage <> Stage.Installing Then Exit Sub
        Select Case CType(FWUpdateResult, N4_Error)
            ' FirmwareUpdating is accepted as success as well as OK.
            Case N4_Error.OK, N4_Error.FirmwareUpdating
                CurrentStage = Stage.Restarting
                StatusLabel.Text = "The EM is installing the firmware and restarting..."
                Close_Button.Enabled = True
                ' Selecting EM_Settings again raises N4_FirstPacketAfterFWUpdate. It is followed
                ' by a command with no bytes whose event is N4_FWUpdating, which is what completes
                ' the Restarting stage.
                N4_CQAddSelectTable(N4_Table.EM_Settings, CommsEvent.N4_FirstPacketAfterFWUpdate, 1)
                CommsQueue_AddCommand(Nothing, CommsEvent.N4_FWUpdating, 1)
            Case Else
                SetIdle("The EM did not install the firmware: " & N4_ErrorToString(CType(FWUpdateResult, N4_Error)))
        End Select
    End Sub

    ''' <summary>The EM answers again and its tables have been read again.</summary>
    Friend Sub FWUpdating()
        If CurrentStage <> Stage.Restarting Then Exit Sub
        ' The version is shown with two decimals. For example, EM_Version 123 shows as 1.23.
        SetIdle("Firmware installed: " & CurrentFeatures_N4.EM_Name & " " & FormatNumber(CurrentFeatures_N4.EM_Version / 100, 2))
        ' Reads the header again so the label shows the new firmware. The stage is already Idle,
        ' so nothing else is started.
        N4_CQAddRead(N4_Table.EM_Firmware, 0, FW_DATA, CommsEvent.N4_EM_Firmware, 1)
    End Sub

    Private Sub SetIdle(ByVal status As String)
        CurrentStage = Stage.Idle
        StatusLabel.Text = status
        FilesListBox.Enabled = True
        BrowseButton.Enabled = True
        ' Update becomes available again only if a readable, size-checked image is still selected.
        UpdateButton.Enabled = FWImage IsNot Nothing
        Close_Button.Enabled = True
    End Sub

    Private Sub FirmwareUpdateForm_N4_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Once comms have ended nothing more will arrive, so the dialog may close.
        If LoggerAttached AndAlso (CurrentStage = Stage.Checking Or CurrentStage = Stage.Writing Or CurrentStage = Stage.Installing) Then e.Cancel = True
    End Sub

End Class
