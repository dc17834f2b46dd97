Imports System.IO

''' <summary>
''' Diagnostics > Save Logger Info. Reads every memory area that C4_DumpMemory writes (or, for an
''' N4 logger, the tables N4_DumpTables writes), one read per ReadMemoryNext event, then the
''' firmware size and digest, and saves a Logger Info file that Simulator_C4.LoadLoggerInfoFile
''' can load back.
''' </summary>
Public Class SaveLoggerInfoForm

    ''' <summary>
    ''' Each entry is a complete command that ReadMemoryNext sends unchanged, in order. Bank
    ''' switches sit between the reads they apply to.
    ''' </summary>
    Private Steps As New List(Of Byte())
    ''' <summary>
    ''' Starts at -1 so the first call to ReadMemoryNext moves to step 0.
    ''' </summary>
    Private StepIndex As Integer
    ' True while a bank other than DEFAULTMEMORYBANK has been selected and not yet restored.
    Private BankSelected As Boolean
    ''' <summary>
    ''' Stays "n/a" unless a C4 logger reports its firmware size and digest.
    ''' </summary>
    Private FWSizeText As String = "n/a"
    Private FWDigestText As String = "n/a"

    Private Sub SaveLoggerInfoForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = My.Application.Info.ProductName & " - Save Logger Info"
        If CurrentProtocol = LoggerProtocol.C4 Then
            AddC4Steps()
        Else
            AddN4Steps()
        End If
        ' Two extra steps for the firmware size and for the finish.
        ReadProgressBar.Maximum = Steps.Count + 2
        StatusLabel.Text = "Reading logger memory..."
        StepIndex = -1
        ' Each queued read raises ReadMemoryNext when it is done, which queues the next one, so
        ' only one step is in the queue at a time.
        ReadMemoryNext()
    End Sub

    Private Sub AddC4Reads(ByVal startaddress As Integer, ByVal endaddress As Integer)
        Dim address As Integer = startaddress
        ' The end address is inclusive. Each read takes at most C4_DataBlockSize bytes, and the
        ' last read takes whatever remains.
        Do While address <= endaddress
            Dim count As Integer = Math.Min(C4_DataBlockSize, endaddress - address + 1)
            ' The address is sent high byte first, so 8192 becomes 0x20 0x00.
            Steps.Add(New Byte() {C4_Cmd.Read, CByte(address >> 8), CByte(address And &HFF), CByte(count)})
            address += count
        Loop
    End Sub

    ''' <summary>The same areas, in the same order, as C4_DumpMemory.</summary>
    Private Sub AddC4Steps()
        With CurrentFeatures_C4
            ' IIf returns Object; the end of the range depends on whether a GSM modem is present.
            AddC4Reads(64, IIf(.GSMModem, 2895, 815))
            If .WITS Or .FullHardwareOptions Then AddC4Reads(8192, IIf(.FullHardwareOptions, 9471, 8703))
            AddC4Reads(12288, 13311)
            If .BasicHardwareOptions Then AddC4Reads(HWCFG, HWCFG + IIf(.FullHardwareOptions, 127, 31))
            If .FullHardwareOptions Then
                AddC4Reads(HWMAP, HWMAP + HWMAP_Maxlength - 1)
                AddC4Reads(HWLI, HWLI + 79)
                AddC4Reads(HWALK, HWALK + 79)
            End If
            ' The default start of the top area; loggers with pressure control start lower.
            Dim startaddress As UInt16 = 64768
            If .PressureControl Then
                startaddress = 64000
                If .IsRegulo Then
                    ' The low seven bits give the level count; bit 7 selects the larger profile
                    ' area.
                    Dim maxlevel As Byte = C4_Memory(PROFTB) And &H7F
                    If maxlevel > 0 Then
                        If (C4_Memory(PROFTB) And 128) > 0 Then
                            ' For example, a level count of 4 with bit 7 set gives 64512 - 2520 =
                            ' 61992, which the mask below rounds down to 61984.
                            startaddress = 64512 - 10080 / maxlevel
                        ElseIf maxlevel < 6 Then
                            ' Without bit 7, only counts below 6 move the start; larger counts
                            ' keep 64000.
                            startaddress = 64512 - 2880 / maxlevel
                        End If
                        ' Rounds down to a multiple of 16; 64000 is already one.
                        startaddress = startaddress And &HFFF0US
                    End If
                End If
            End If
            AddC4Reads(startaddress, IIf(.GSMModem, 65535, 65023))
            If .LastGSMNonRegister Or .FullHardwareOptions Or .SystemLog Then
                ' The areas read next are in bank 1. The same condition further down restores the
                ' default bank.
                Steps.Add(New Byte() {C4_Cmd.SetBank, 1})
                AddC4Reads(IIf(.SystemLog, 64512, IIf(.FullHardwareOptions, 65024, 65280)), 65535)
            End If
            If .FullHardwareOptions Then
                Steps.Add(New Byte() {C4_Cmd.SetBank, 2})
                AddC4Reads(IIf(.SensorLog, 64256, 64768), 65535)
            End If
            ' The same condition as the bank 1 switch. It also covers the bank 2 case, since
            ' FullHardwareOptions is part of it.
            If .LastGSMNonRegister Or .FullHardwareOptions Or .SystemLog Then
                Steps.Add(New Byte() {C4_Cmd.SetBank, DEFAULTMEMORYBANK})
            End If
        End With
    End Sub

    Private Sub AddN4Reads(ByVal table As Byte, ByVal startaddress As Integer, ByVal length As Integer)
        Dim address As Integer = startaddress
        ' Here the end is exclusive: the reads cover startaddress up to startaddress + length - 1.
        Do While address < startaddress + length
            ' At most 128 bytes per read; a length of 300 gives reads of 128, 128 and 44.
            Dim count As Integer = Math.Min(&H80, startaddress + length - address)
            ' The table number comes first, then the address high byte first, then the count.
            Steps.Add(New Byte() {N4_Cmd.Read, table, CByte(address >> 8), CByte(address And &HFF), CByte(count)})
            address += count
        Loop
    End Sub

    ''' <summary>The tables N4_DumpTables needs beyond those the table scan has read.</summary>
    Private Sub AddN4Steps()
        ' Memory and non-volatile memory are read only for a Tellano logger whose MRT has been
        ' read. The second non-volatile range is read only from Mark III on.
        If N4_Tables(N4_Table.Logger_MRT) IsNot Nothing AndAlso CurrentFeatures_N4.IsTellano Then
            AddN4Reads(N4_Table.Logger_Memory, N4_Logger_Memory.Start1, N4_Logger_Memory.Length1)
            AddN4Reads(N4_Table.Logger_NVMemory, N4_Logger_NVMemory.Start1, N4_Logger_NVMemory.Length1)
            If CurrentFeatures_N4.Logger_MkIII_OrLater Then
                AddN4Reads(N4_Table.Logger_NVMemory, N4_Logger_NVMemory.Start2, N4_Logger_NVMemory.Length2)
            End If
        End If
        If N4_Tables(N4_Table.EM_Settings) IsNot Nothing Then
            ' The identity table is read only when the EM settings table is present.
            AddN4Reads(N4_Table.EM_Identity, 0, N4_EM_Identity_Length)
        End If
    End Sub

    ''' <summary>Queues the next read; after the last one, the firmware size (C4) or the end marker.</summary>
    Friend Sub ReadMemoryNext()
        StepIndex += 1
        ' Step k fills k + 1 of Steps.Count + 2, and Math.Min keeps the bar from going past its
        ' maximum.
        ReadProgressBar.Value = Math.Min(StepIndex + 1, ReadProgressBar.Maximum)
        If StepIndex < Steps.Count Then
            Dim cmd As Byte() = Steps(StepIndex)
            If CurrentProtocol = LoggerProtocol.C4 AndAlso cmd(0) = C4_Cmd.SetBank Then
                ' Records whether a non-default bank is active, so that closing in the middle of a
                ' read can restore the default.
                BankSelected = (cmd(1) <> DEFAULTMEMORYBANK)
                StatusLabel.Text = CStr(IIf(BankSelected, "Reading logger memory bank " & cmd(1) & "...", "Reading logger memory..."))
            End If
            CommsQueue_AddCommand(cmd, CommsEvent.ReadMemoryNext, 1)
        ElseIf CurrentProtocol = LoggerProtocol.C4 AndAlso CurrentFeatures_C4.FWSizeAndDigest Then
            StatusLabel.Text = "Reading firmware size and digest..."
            ' C4_FWSize then calls ReadFWSize, which asks for the digest.
            CommsQueue_AddCommand(New Byte() {C4_Cmd.Firmware, 67}, CommsEvent.C4_FWSize, 1)
        Else
            ' There is no firmware information to read, so the done event is raised directly.
            CommsQueue_AddCommand(Nothing, CommsEvent.C4_ReadInfoDone, 1)
        End If
    End Sub

    ''' <summary>
    ''' The size has arrived in FirmwareSize. The digest request carries the range it covers: start
    ''' 0 and the size, each as 3 big-endian bytes.
    ''' </summary>
    Friend Sub ReadFWSize()
        ' Val reads this back as KiB (Simulator_C4.LoadLoggerInfoFile).
        FWSizeText = (FirmwareSize / 1024).ToString("0.###", Globalization.CultureInfo.InvariantCulture) & " KiB"
        ' For example, a size of 131072 bytes (0x020000) gives the range bytes 0x02 0x00 0x00 and
        ' the text "128 KiB".
        Dim cmd As Byte() = {C4_Cmd.Firmware, 68, C4_Cmd.Firmware, 0, 0, 0,
                             CByte((FirmwareSize >> 16) And &HFF), CByte((FirmwareSize >> 8) And &HFF), CByte(FirmwareSize And &HFF)}
        ' The digest reply raises C4_ReadInfoDone, which reads FirmwareDigest.
        CommsQueue_AddCommand(cmd, CommsEvent.C4_ReadInfoDone, 1)
    End Sub

    Friend Sub ReadInfoDone()
        If CurrentProtocol = LoggerProtocol.C4 AndAlso CurrentFeatures_C4.FWSizeAndDigest Then
            ' Each digest byte becomes two hex digits, separated by spaces.
            FWDigestText = String.Join(" ", FirmwareDigest.Select(Function(b) b.ToString("X2")).ToArray)
        End If
        ReadProgressBar.Value = ReadProgressBar.Maximum
        StatusLabel.Text = "Logger info read."
        ' The file dialog is shown after the comms event handler has returned, so keep-awake goes on
        ' while it is open.
        BeginInvoke(New MethodInvoker(AddressOf SaveFile))
    End Sub

    Private Function DefaultFileName() As String
        Dim name As String
        If CurrentProtocol = LoggerProtocol.C4 Then
            ' The serial number is trimmed. C4 and N4 loggers take the name from different
            ' controls of the main window.
            name = CurrentFeatures_C4.Name & "_" & Trim(Form1a.MyForm1.C4_SerialNumberTextBox.Text)
        Else
            name = CurrentFeatures_N4.Logger_Name & "_" & Form1a.MyForm1.N4_LoggerUnitID_NUD.Value
        End If
        ' Characters not allowed in a file name become underscores, so "A/B" becomes "A_B".
        For Each c As Char In Path.GetInvalidFileNameChars
            name = name.Replace(c, "_"c)
        Next
        Return name & "_" & Date.Now.ToString("yyyyMMdd_HHmmss") & ".txt"
    End Function

    Private Sub SaveFile()
        Dim dlg As New SaveFileDialog
        dlg.Title = "Save Logger Info"
        dlg.Filter = "Logger Info files (*.txt)|*.txt|All files (*.*)|*.*"
        dlg.InitialDirectory = Options.CurrentOptions.LoggerInfoFileDir
        dlg.FileName = DefaultFileName()
        If dlg.ShowDialog(Me) = DialogResult.OK Then
            Try
                Using tw As New StreamWriter(dlg.FileName, False, System.Text.Encoding.Default)
                    ' LoadLoggerInfoFile accepts only "DrameNex" followed by this exact title.
                    tw.WriteLine("DrameNex Logger Info")
                    tw.WriteLine()
                    If CurrentProtocol = LoggerProtocol.C4 Then
                        C4_DumpLoggerHeader(tw, Form1a.MyForm1.C4_SerialNumberTextBox.Text, FWSizeText, FWDigestText)
                        C4_DumpNotepad(tw)
                        C4_DumpMemory(tw)
                    Else
                        N4_DumpLoggerAndEMHeaders(tw)
                        N4_DumpTables(tw)
                    End If
                End Using
                MsgBox("Logger info saved to" & vbCrLf & dlg.FileName, MsgBoxStyle.Information)
            Catch ex As Exception
                MsgBox(ex.Message & vbCrLf & dlg.FileName, MsgBoxStyle.Exclamation)
            End Try
        End If
        dlg.Dispose()
        ' Returns OK and closes whether the file was saved, the dialog was cancelled, or the save
        ' failed; a failure has already been shown.
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub SaveLoggerInfoForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A cancelled read may have left an extended bank selected: give the logger its default back.
        If BankSelected AndAlso LoggerAttached Then
            CommsQueue_AddCommand(New Byte() {C4_Cmd.SetBank, DEFAULTMEMORYBANK}, CommsEvent.None, 1)
            BankSelected = False
        End If
    End Sub

    Private Sub CancelButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton1.Click
        Close()
    End Sub

End Class
