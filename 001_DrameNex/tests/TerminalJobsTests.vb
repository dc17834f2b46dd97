Imports System.IO
Imports System.Text

''' <summary>
''' Tools > Terminal jobs (J32 = T1..T19) against the logger-and-modem stand-in on a pty pair, and the Logger >
''' Modem jobs J13, J15, J16 that end a simulator session and open the terminal to interpret modem comms.
''' </summary>
Public Class TerminalJobsTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own directory, named with eight hex digits of a new GUID, so
    ''' runs never share pty links.
    ''' </summary>
    Private ReadOnly TempDir As String = Path.Combine(Path.GetTempPath(), "tterm-" & Guid.NewGuid().ToString("N").Substring(0, 8))
    ''' <summary>
    ''' Both processes are killed in Dispose, which xUnit calls after each test.
    ''' </summary>
    Private SocatProc, StubProc As Process
    ''' <summary>
    ''' Filled from the script's stderr on another thread and read by the tests, so every access
    ''' goes through SyncLock on it.
    ''' </summary>
    Private ReadOnly StubLog As New StringBuilder
    ''' <summary>
    ''' Set only by OpenTerminal; CloseAll restores the port only when this is set.
    ''' </summary>
    Private SavedPort As String

    ''' <summary>socat pty pair plus the stand-in on its device end; the terminal is to use TempDir/pc.</summary>
    Private Sub StartStandIn(ParamArray args As String())
        Directory.CreateDirectory(TempDir)
        ' socat links two ptys: TempDir/pc for the terminal and TempDir/dev for the script. Both
        ' are raw with echo off, so bytes pass unchanged in both directions.
        SocatProc = Process.Start(New ProcessStartInfo("socat", String.Format("pty,raw,echo=0,link={0}/pc pty,raw,echo=0,link={0}/dev", TempDir)) With {.UseShellExecute = False})
        ' The links appear only once socat has made the pair, and the script must not open dev
        ' before that.
        PumpUntil(Function() File.Exists(TempDir & "/pc") AndAlso File.Exists(TempDir & "/dev"), "pty pair")
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        ' Walks up from the base directory until an ancestor holds the script. TrimEnd matters
        ' because GetDirectoryName of a path ending in "/" returns that same directory, so the
        ' loop would not move up.
        Do Until File.Exists(Path.Combine(dir, "stubs/LoggerModem/loggermodem.py"))
            dir = Path.GetDirectoryName(dir.TrimEnd("/"c))
        Loop
        ' Extra arguments are joined with spaces, so "--set model=X" reaches the script as two
        ' separate words.
        Dim psi As New ProcessStartInfo("python3", String.Format("{0}/stubs/LoggerModem/loggermodem.py {1}/dev --pc {1}/pc {2}", dir, TempDir, String.Join(" ", args))) With {
            .UseShellExecute = False, .RedirectStandardError = True}
        StubProc = New Process With {.StartInfo = psi}
        ' The handler is attached before Start, and BeginErrorReadLine is called after Start,
        ' since asynchronous reading needs a started process with stderr redirected.
        AddHandler StubProc.ErrorDataReceived, Sub(s, e)
                                                   SyncLock StubLog
                                                       StubLog.AppendLine(e.Data)
                                                   End SyncLock
                                               End Sub
        StubProc.Start()
        StubProc.BeginErrorReadLine()
        ' The script announces itself on stderr with "loggermodem:". Waiting for it keeps the test
        ' from writing to a port nobody reads yet.
        PumpUntil(Function() StubText().Contains("loggermodem:"), "stand-in ready")
    End Sub

    ''' <summary>
    ''' Returns a snapshot of everything logged so far; tests search it, or take the part after an
    ''' earlier length.
    ''' </summary>
    Private Function StubText() As String
        SyncLock StubLog
            Return StubLog.ToString
        End SyncLock
    End Function

    ''' <summary>Points the port option at the pty and opens Tools > Terminal.</summary>
    Private Function OpenTerminal(f As Form1) As TerminalForm
        ' The old port is kept before switching, so CloseAll can restore it.
        SavedPort = Options.CurrentOptions.PortName
        Options.CurrentOptions.PortName = TempDir & "/pc"
        ' The new port name is taken up asynchronously. The menu item is clicked only after the
        ' serial port shows that name and Terminal is enabled.
        PumpUntil(Function() Comms.SerialPort1.PortName = TempDir & "/pc" AndAlso f.TerminalToolStripMenuItem.Enabled, "port chosen")
        f.TerminalToolStripMenuItem.PerformClick()
        PumpUntil(Function() Form1a.TerminalObj IsNot Nothing AndAlso Form1a.TerminalObj.Visible, "terminal shown")
        Return Form1a.TerminalObj
    End Function

    Private Sub CloseAll(f As Form1)
        ' Closing the terminal first and pumping lets its close handling run before the port
        ' option and the main window are touched.
        If Form1a.TerminalObj IsNot Nothing Then
            Form1a.TerminalObj.Close()
            Pump(5)
        End If
        If SavedPort IsNot Nothing Then Options.CurrentOptions.PortName = SavedPort
        CloseMainWindow(f)
    End Sub

    ''' <summary>Runs a modem job whose report ends in the continuous cell-info loop; aborts it once scanning.</summary>
    Private Sub RunUntilScanning(t As TerminalForm, item As ToolStripMenuItem)
        ' The timer ticks on the UI thread while the modem job runs inside PerformClick. That lets
        ' it watch the text box and set AbortModemComms, which makes the otherwise endless
        ' cell-info loop return.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                ' Stops on "Scanning", or on any "**" marker other than the PIN
                                ' prompt, so an error report also ends the job.
                                If t.CharTextBox.Text.Contains("Scanning") OrElse t.CharTextBox.Text.Replace("** Enter PIN", "").Contains("**") Then
                                    tm.Stop()
                                    t.AbortModemComms = True
                                End If
                            End Sub
        tm.Start()
        item.PerformClick()
        ' Disposed once the click returns, whether or not the timer stopped itself.
        tm.Dispose()
    End Sub

    Private Shared Sub RaiseEv(c As Control, name As String, args As EventArgs)
        ' Looks up the protected On-method by name and by the exact runtime type of args, such as
        ' OnKeyPress with KeyPressEventArgs, then invokes it as if the control had raised the
        ' event.
        GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(c, {args})
    End Sub

    ''' <summary>Types the characters into the terminal's text box as key presses.</summary>
    Private Shared Sub TypeKeys(t As TerminalForm, s As String)
        For Each ch As Char In s
            Dim e As New KeyPressEventArgs(ch)
            RaiseEv(t.CharTextBox, "OnKeyPress", e)
            ' What the text box itself does with a key its handler leaves: it shows it at the caret.
            If Not e.Handled AndAlso e.KeyChar >= " "c Then
                ' The caret is moved to the end first, so a printable key is always added after
                ' the existing text; control characters such as CR and ESC reach only the handler.
                t.CharTextBox.Select(t.CharTextBox.TextLength, 0)
                t.CharTextBox.SelectedText = e.KeyChar
            End If
        Next
    End Sub

    ''' <summary>Answers the next prompt box (password, PIN, WITS key) with text and Enter.</summary>
    Private Shared Sub WhenBoxShows(box As TextBox, text As String)
        ' Polls every 50 ms. It must be started before the menu click that opens the box, since
        ' that click does not return until the job ends.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                If box.Visible Then
                                    ' Stopped and disposed on the first tick that finds the box
                                    ' visible, so it answers only one prompt.
                                    tm.Stop()
                                    tm.Dispose()
                                    box.Text = text
                                    ' ChrW(13) is Enter, which submits the text.
                                    RaiseEv(box, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                                End If
                            End Sub
        tm.Start()
    End Sub

    Private Sub WakeModem(t As TerminalForm)
        RunUntilScanning(t, t.WakeModemToolStripMenuItem)
        Assert.Contains("modem...OK", t.CharTextBox.Text)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The script is stopped before socat. Errors from a process that has already ended are
        ' ignored, and each wait is capped at two seconds.
        For Each p In {StubProc, SocatProc}
            If p IsNot Nothing Then
                Try
                    If Not p.HasExited Then p.Kill()
                    p.WaitForExit(2000)
                Catch
                End Try
                p.Dispose()
            End If
        Next
        ' The recursive delete removes the pty links and any files a test wrote.
        If Directory.Exists(TempDir) Then Directory.Delete(TempDir, True)
    End Sub

    <Fact>
    Public Sub T4_WakeModemReportsModemSimAndNetworkFromTheStandIn()
        StartStandIn()
        Dim f = StartMainWindow()
        Try
            Dim t = OpenTerminal(f)
            RunUntilScanning(t, t.WakeModemToolStripMenuItem)
            Dim s = t.CharTextBox.Text
            ' These texts are what the script reports for the modem, the SIM and the network.
            Assert.Contains("ME910C1-WW", s)
            Assert.Contains("354876110234561", s)
            Assert.Contains("23415 0123456789", s)
        Finally
            CloseAll(f)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first visible open form of type T, or Nothing if none is shown; hidden instances
    ''' are skipped.
    ''' </summary>
    Private Shared Function OpenDialog(Of T As Form)() As T
        For Each fm As Form In Application.OpenForms
            If TypeOf fm Is T AndAlso fm.Visible Then Return DirectCast(fm, T)
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub T1_DumbTerminalSendsKeysShowsRepliesWithTimeStampsAndEscCloses()
        StartStandIn()
        Dim f = StartMainWindow()
        ' Saved and restored in the Finally, since the menu ticks below may change it.
        Dim opts = Options.CurrentOptions.OptionsList1
        Try
            Dim t = OpenTerminal(f)
            ' Time stamps prefix received text; the pattern below checks two-digit date and time
            ' fields with tenths of a second.
            t.TimeStampToolStripMenuItem.PerformClick()
            ' Sends CR then C; the logger's reply contains C440.
            TypeKeys(t, vbCr & "C")
            PumpUntil(Function() t.CharTextBox.Text.Contains("C440"), "the logger's answer shown")
            Assert.Matches("\d\d/\d\d/\d\d \d\d:\d\d:\d\d\.\d C440", t.CharTextBox.Text)
            ' The item toggles, so it is clicked only when unchecked, leaving ESC set to close the
            ' window.
            If Not t.ESCClosesWindowToolStripMenuItem.Checked Then t.ESCClosesWindowToolStripMenuItem.PerformClick()
            TypeKeys(t, ChrW(27))
            ' Closing clears TerminalObj and shows the main window again.
            PumpUntil(Function() Form1a.TerminalObj Is Nothing AndAlso f.Visible, "terminal closed and main window back")
        Finally
            Options.CurrentOptions.OptionsList1 = opts
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub T1_OnTheSimulatorABadAddressAnswersEhAndAnEpSessionCanStartWithTheNotepad()
        Dim f = StartMainWindow()
        Try
            ' The built-in simulator answers here instead of the script.
            f.SimulatorRunToolStripMenuItem.PerformClick()
            PumpUntil(Function() f.TerminalToolStripMenuItem.Enabled, "terminal offered")
            f.TerminalToolStripMenuItem.PerformClick()
            PumpUntil(Function() Form1a.TerminalObj IsNot Nothing AndAlso Form1a.TerminalObj.Visible, "terminal shown")
            Dim t = Form1a.TerminalObj
            TypeKeys(t, vbCr)
            ' An empty receive buffer means the simulator has consumed the bytes typed.
            PumpUntil(Function() Simulator_C4.Simu_RxBufferCount = 0, "the logger woken")
            TypeKeys(t, "T")
            ' "]" marks the monitor prompt that follows T.
            PumpUntil(Function() t.CharTextBox.Text.Contains("]"), "the logger's monitor prompt")
            ' the dump and modify commands with an address that is not hex
            For Each cmd In {"DZZ", "MZZ"}
                ' Clearing before each command makes the "EH?" check see only that command's
                ' answer.
                t.Edit_ClearAllToolStripMenuItem.PerformClick()
                TypeKeys(t, cmd & vbCr)
                PumpUntil(Function() t.CharTextBox.Text.Contains("EH?"), cmd & " refused")
            Next
            ' the notepad's first line, written at the monitor
            TypeKeys(t, "W" & vbCr)
            ' W at the monitor prompts for the notepad, and the next line typed becomes its first
            ' line.
            PumpUntil(Function() t.CharTextBox.Text.Contains("NOTEPAD"), "notepad prompt")
            TypeKeys(t, "Site A" & vbCr)
            PumpUntil(Function() t.CharTextBox.Text.Contains("Site A"), "the line echoed")
            TypeKeys(t, "Q" & vbCr)
            ' Waits until the bits &H4A of &H60 are clear and the receive buffer is empty.
            PumpUntil(Function() (Simulator_C4.Simu_Memory(&H60) And &H4A) = 0 AndAlso Simulator_C4.Simu_RxBufferCount = 0, "the logger asleep")
            ' an EP session whose first packet reads the notepad from its start (sequence 0), its reply seen in the comms window
            t.ShowCommsToolStripMenuItem.PerformClick()
            PumpUntil(Function() Form1a.ShowCommsObj IsNot Nothing AndAlso Form1a.ShowCommsObj.Visible, "comms window")
            TypeKeys(t, vbCr)
            PumpUntil(Function() Simulator_C4.Simu_RxBufferCount = 0, "the logger woken again")
            TypeKeys(t, "L")
            PumpUntil(Function() Simulator_C4.Simu_RxBufferCount = 0, "EP mode")
            ' Five bytes: 4, the byte the simulator holds at &H6A, "P", sequence 0, and a slot for
            ' the checksum of the first four.
            Dim packet As Byte() = {4, Simulator_C4.Simu_Memory(&H6A), AscW("P"c), 0, 0}
            ' Only the low byte of CalculateChecksum is kept.
            packet(4) = CByte(CalculateChecksum(packet, 4) And &HFF)
            Comms.LoggedSerialBufferWrite(packet, 0, packet.Length)
            ' The reply carries the notepad line written at the monitor above.
            PumpUntil(Function() Form1a.ShowCommsObj.CommsRichTextBox.Text.Contains("Site A"), "the notepad's first line")
            Form1a.ShowCommsObj.Close()
        Finally
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub T2_PortSettingsSetTheRateAndControlLines()
        StartStandIn()
        Dim f = StartMainWindow()
        Try
            Dim t = OpenTerminal(f)
            ' The terminal is set to 9600 while the script's logger runs at 1200.
            t.R9600ToolStripMenuItem.PerformClick()
            Assert.Equal("9600 bps", t.RateToolStripStatusLabel.Text)
            TypeKeys(t, vbCr & "C")
            ' At the wrong rate the script logs the bytes as lost, the C among them.
            PumpUntil(Function() Text.RegularExpressions.Regex.IsMatch(StubText(), "lost .*C"), "the 1200 bps logger loses 9600 bps bytes")
            t.R1200ToolStripMenuItem.PerformClick()
            TypeKeys(t, vbCr & "C")
            PumpUntil(Function() t.CharTextBox.Text.Contains("C440"), "the logger answers at 1200 bps")
            t.RTSToolStripMenuItem.PerformClick()
            ' Each item toggles its line, leaving RTS on and DTR off; the status label shows off
            ' with an en dash.
            Assert.True(Comms.SerialPort1.RtsEnable)
            Assert.Equal("RTS+", t.RTSToolStripStatusLabel.Text)
            t.DTRToolStripMenuItem.PerformClick()
            Assert.False(Comms.SerialPort1.DtrEnable)
            Assert.Equal("DTR–", t.DTRToolStripStatusLabel.Text)
        Finally
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub T3_FunctionKeyStringDefinedThenSentWithCtrlF1()
        StartStandIn()
        Dim f = StartMainWindow()
        Dim page = Options.CurrentOptions.FnKeyCurrentPageIndex
        Dim old As String = Nothing
        Try
            Dim t = OpenTerminal(f)
            t.FunctionKeysToollStripMenuItem.PerformClick()
            PumpUntil(Function() Form1a.FunctionKeysObj IsNot Nothing AndAlso Form1a.FunctionKeysObj.Visible, "function keys window")
            ' The page is read once the window is open, and used both for editing and for
            ' restoring slot 0.
            page = Options.CurrentOptions.FnKeyCurrentPageIndex
            old = Options.CurrentOptions.FnKeyString(page, 0)
            ' Cell (1, 0) holds F1's string. "$0D" becomes CR and "$24" a dollar sign, so the key
            ' sends CR, C and $, as the log check below shows.
            Form1a.FunctionKeysObj.KeysTableLayoutPanel.GetControlFromPosition(1, 0).Text = "$0DC$24"   ' $24 is a "$" to send
            Form1a.FunctionKeysObj.CloseButton.PerformClick()
            Pump(5)
            ' Ctrl+F1 goes through the form's OnKeyDown, which sends F1's string from the current
            ' page.
            RaiseEv(t, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.F1))
            PumpUntil(Function() t.CharTextBox.Text.Contains("C440"), "the logger answers the key's string")
            Assert.Contains("PC>  '\rC$'", StubText())
        Finally
            ' The old string is restored only if it was read.
            If old IsNot Nothing Then Options.CurrentOptions.FnKeyString(page, 0) = old
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub T5_SignalInformationShowsServingCellAndSupply()
        StartStandIn()
        Dim f = StartMainWindow(Options.Options1.SimuMenu Or Options.Options1.BattVolt)   ' the supply monitor option
        Try
            Dim t = OpenTerminal(f)
            ' The modem is woken first, so the signal query finds it answering.
            WakeModem(t)
            t.ClearAllToolStripMenuItem.PerformClick()
            ' Signal information also ends in the cell-info loop, so it is aborted the same way.
            RunUntilScanning(t, t.SignalInformationToolStripMenuItem)
            Dim s = t.CharTextBox.Text
            Assert.Contains("Serving cell: Vodafone UK  RSRP -95", s)
            Assert.Contains("3.8", s)
        Finally
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub T6_ModemOffSendsTheEscapeAndTheModemStopsAnswering()
        StartStandIn()
        Dim f = StartMainWindow()
        Try
            Dim t = OpenTerminal(f)
            WakeModem(t)
            t.ModemOffToolStripMenuItem.PerformClick()
            ' The script logs what the PC sends after "PC>", writing CR as \r. Here +++ between
            ' CRs is the modem escape.
            PumpUntil(Function() StubText().Contains("PC>  '\r+++\r'"), "modem off sent")
            TypeKeys(t, "AT" & vbCr)
            ' After the escape, an AT typed at the terminal's rate is logged as lost, showing the
            ' modem no longer answers.
            PumpUntil(Function() Text.RegularExpressions.Regex.IsMatch(StubText(), "\+\+\+[\s\S]*lost  'A"), "the modem is off: AT at 9600 is lost")
        Finally
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub T7_InterpretModemCommsDecodesTheLoggersTrafficAndRecallsIt()
        StartStandIn()
        Dim f = StartMainWindow()
        Try
            Dim t = OpenTerminal(f)
            t.InterpretModemCommsToolStripMenuItem.PerformClick()
            Assert.Equal("Interpreting Modem Comms", t.IMToolStripStatusLabel.Text)
            ' The logger's own exchange with its modem, as it passes on the line.
            Using w As New FileStream(TempDir & "/dev", FileMode.Open, FileAccess.Write)
                ' Writing to the dev end makes the bytes arrive at the terminal as if the logger
                ' and its modem had exchanged them on the line.
                Dim b = Encoding.ASCII.GetBytes("AT+CREG?" & vbCr & vbCrLf & "+CREG: 0,5" & vbCrLf & vbCrLf & "OK" & vbCrLf &
                                                "AT+COPS?" & vbCr & vbCrLf & "+COPS: 0,2,""23410"",0" & vbCrLf & vbCrLf & "OK" & vbCrLf)
                w.Write(b, 0, b.Length)
            End Using
            PumpUntil(Function() t.CharTextBox.Text.Contains("23410"), "decoded lines")
            ' "+CREG: 0,5" is decoded as registered, roaming, and the COPS numeric code is shown
            ' with its network name.
            Assert.Contains("CSD+SMS register: Registered, roaming", t.CharTextBox.Text)
            Assert.Contains("O2", t.CharTextBox.Text)
            t.RecallLowLevelCommsToolStripMenuItem.PerformClick()
            ' Recall replays the raw lines between the RECALLED and END markers.
            Assert.Matches("RECALLED LOW LEVEL COMMS[\s\S]*\+CREG: 0,5[\s\S]*END OF LOW LEVEL COMMS", t.CharTextBox.Text)
        Finally
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub T8_NetworksAndRegistrationShowsStatusAndNetworksInRange()
        StartStandIn()
        Dim f = StartMainWindow()
        Try
            Dim t = OpenTerminal(f)
            WakeModem(t)
            Dim status As String = Nothing
            Dim names As New List(Of String)
            ' The dialog opens modally from the menu click, so its work is queued with WhenTrue
            ' before the click. It waits for a status and an enabled Search, records the status,
            ' searches, waits for results, and collects two subitems per row. It then closes the
            ' dialog so PerformClick returns.
            WhenTrue(Function()
                         Dim d = OpenDialog(Of NetworksAndRegistrationForm)()
                         Return d IsNot Nothing AndAlso d.SearchButton.Enabled AndAlso d.StatusTextBox.Text.Contains("Network:")
                     End Function,
                     Sub()
                         Dim d = OpenDialog(Of NetworksAndRegistrationForm)()
                         status = d.StatusTextBox.Text
                         d.SearchButton.PerformClick()
                         WhenTrue(Function() d.NetworksListView.Items.Count > 0 AndAlso d.SearchButton.Enabled,
                                  Sub()
                                      For Each it As ListViewItem In d.NetworksListView.Items
                                          names.Add(it.SubItems(1).Text & "|" & it.SubItems(2).Text)
                                      Next
                                      d.CloseButton.PerformClick()
                                  End Sub)
                     End Sub)
            t.NetworksAndRegistrationToolStripMenuItem.PerformClick()
            Assert.Contains("23415", status)
            ' One or more spaces, then a non-blank status.
            Assert.Matches("CREG register: +\S", status)
            Assert.Contains(names, Function(n) n.Contains("23410"))
            Assert.Contains(names, Function(n) n.Contains("23415"))
        Finally
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub T9_AccessTechnologyAndBandsShowsAndWritesTheBands()
        StartStandIn()
        Dim f = StartMainWindow()
        Try
            Dim t = OpenTerminal(f)
            WakeModem(t)
            Dim bands As New List(Of String)
            WhenDialogOpens(Of AccessTechnologyAndBandsForm)(Sub(d)
                                                                 For Each c In d.Bands4GCheckedListBox.CheckedItems
                                                                     bands.Add(c.ToString)
                                                                 Next
                                                                 ' Unticks the last 4G band. No is registered before
                                                                 ' OK because OK opens the restart question.
                                                                 d.Bands4GCheckedListBox.SetItemChecked(d.Bands4GCheckedListBox.Items.Count - 1, False)
                                                                 WhenMessageBoxOpens(DialogResult.No) ' "Restart now?"
                                                                 d.OK_Button.PerformClick()
                                                             End Sub)
            t.AccessTechnologyAndBandsToolStripMenuItem.PerformClick()
            Assert.Contains("B20", bands)
            Assert.Contains("B85", bands)
            ' Band 85 is bit 20 of the extended mask: 1048642 - 2^20 = 66.
            PumpUntil(Function() StubText().Contains("AT#BND=5,0,185473183,0,66"), "bands written")
        Finally
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub T10_ConfigureModemFromTheLoggerWakeSendsTheSettings()
        StartStandIn()
        Dim f = StartMainWindow()
        Try
            Dim t = OpenTerminal(f)
            Dim seen As String = Nothing
            WhenMessageBoxOpens(DialogResult.No, Sub(m) seen = m)
            t.ConfigureModemToolStripMenuItem.PerformClick()
            Assert.Contains("Configuration complete", seen)
            Assert.Contains("PC>  'AT&W", StubText())
            Assert.DoesNotContain("ERROR", t.CharTextBox.Text)
        Finally
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub T11_DWLTransferSendsTheFileByXmodem()
        StartStandIn("--set model=Q24PL")   ' DWL is a Sierra modem's download mode
        Dim f = StartMainWindow()
        ' Both the folder option and the last file name are restored in the Finally.
        Dim dir = Options.CurrentOptions.DWLFileDir, last = Options.LastDWLFileName
        Try
            Dim data(299) As Byte
            ' 300 bytes of i*7 modulo 256: 0, 7, 14 and so on, wrapping after 255.
            For i = 0 To 299 : data(i) = CByte((i * 7) And 255) : Next
            File.WriteAllBytes(TempDir & "/fw.dwl", data)
            Options.CurrentOptions.DWLFileDir = TempDir
            Options.LastDWLFileName = "fw.dwl"
            Dim t = OpenTerminal(f)
            WhenFileDialogOpens(TempDir & "/fw.dwl")
            Dim seen As String = Nothing
            ' The message box handler is registered only once "Transferring" shows, so it answers
            ' the box that ends the transfer and not an earlier one.
            WhenTrue(Function() t.CharTextBox.Text.Contains("Transferring"), Sub() WhenMessageBoxOpens(DialogResult.No, Sub(m) seen = m))
            t.DWLTransferToolStripMenuItem.PerformClick()
            Assert.Contains("Transfer complete", seen)
            ' 3 blocks of 128: the file then SUB (26) padding.
            Dim sum = data.Sum(Function(b) CInt(b)) + 84 * 26
            ' 384 - 300 = 84 bytes of 26 pad the last block. The total is kept to 16 bits and
            ' printed as four hex digits.
            PumpUntil(Function() StubText().Contains("DWL received 384 bytes, sum " & (sum And &HFFFF).ToString("X4")), "stand-in got the file")
        Finally
            Options.CurrentOptions.DWLFileDir = dir
            Options.LastDWLFileName = last
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub T12_RequestOwnNumberBySmsShowsTheReply()
        StartStandIn()
        Dim f = StartMainWindow()
        Try
            Dim t = OpenTerminal(f)
            WakeModem(t)
            t.RequestOwnNumberSMSToolStripMenuItem.PerformClick()
            Assert.Contains("Your number is: +447700900456", t.CharTextBox.Text)
        Finally
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub T13_SendMessageToLoggerSendsAnSms()
        StartStandIn()
        Dim f = StartMainWindow()
        Dim o2 = Options.CurrentOptions.OptionsList2, lic = Options.CurrentOptions.LicensedOptions
        Try
            ' The menu needs both the licensed bit and the option bit; both are restored
            ' afterwards.
            Options.CurrentOptions.LicensedOptions = Options.CurrentOptions.LicensedOptions Or CULng(Options.Options2.SendMsg)
            Options.CurrentOptions.OptionsList2 = Options.CurrentOptions.OptionsList2 Or CULng(Options.Options2.SendMsg)
            Dim t = OpenTerminal(f)
            WakeModem(t)
            t.SendMsgToolStripMenuItem.PerformClick()
            PumpUntil(Function() t.SendMsgObj IsNot Nothing AndAlso t.SendMsgObj.Visible, "send message window")
            t.SendMsgObj.NumberTextBox.Text = "+447700900456"
            t.SendMsgObj.MessageTextBox.Text = "Hello logger"
            t.SendMsgObj.SendButton.PerformClick()
            ' The send completes within the click, so the status is checked straight away.
            Assert.Equal("Sent OK", t.SendMsgObj.StatusLabel.Text)
            Assert.Contains("+CMGS: 1", StubText())
        Finally
            Options.CurrentOptions.OptionsList2 = o2
            Options.CurrentOptions.LicensedOptions = lic
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub T14_ProgramThenVerifyWitsKey()
        StartStandIn("--set model=Q24PL")   ' WITS runs on a Sierra modem's Open AT application
        Dim f = StartMainWindow()
        Try
            Dim t = OpenTerminal(f)
            WakeModem(t)
            Const KEY As String = "0123456789ABCDEF0123456789ABCDEF"
            ' Each WhenBoxShows is set up before its menu click, because the click waits for the
            ' key to be entered.
            WhenBoxShows(t.WITSkey_TextBox, KEY)
            t.ProgramWITSKeyToolStripMenuItem.PerformClick()
            Assert.EndsWith("Programmed OK", t.CharTextBox.Text.TrimEnd())
            WhenBoxShows(t.WITSkey_TextBox, KEY)
            t.VerifyWITSKeyToolStripMenuItem.PerformClick()
            Assert.EndsWith("Verified OK", t.CharTextBox.Text.TrimEnd())
            ' Turning every 0 into 1 gives a different key of the same length, which the script
            ' reports as a mismatch.
            WhenBoxShows(t.WITSkey_TextBox, KEY.Replace("0", "1"))
            t.VerifyWITSKeyToolStripMenuItem.PerformClick()
            Assert.EndsWith("** MISMATCH **", t.CharTextBox.Text.TrimEnd())
        Finally
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub T15_Newlog4TerminalListsTheLoggersTables()
        StartStandIn("--set logger=N4")
        Dim f = StartMainWindow()
        Dim o2 = Options.CurrentOptions.OptionsList2, lic = Options.CurrentOptions.LicensedOptions
        Try
            ' Newlog4 needs both bits, like Send message above.
            Options.CurrentOptions.LicensedOptions = Options.CurrentOptions.LicensedOptions Or CULng(Options.Options2.Newlog4)
            Options.CurrentOptions.OptionsList2 = Options.CurrentOptions.OptionsList2 Or CULng(Options.Options2.Newlog4)
            Dim t = OpenTerminal(f)
            Assert.True(t.Newlog4ToolStripMenuItem.Visible)
            t.Newlog4TerminalToolStripMenuItem.PerformClick()
            TypeKeys(t, "T" & vbCr)
            ' The tables listed run up to 10h: 0Fh is present and 11h absent.
            PumpUntil(Function() t.CharTextBox.Text.Contains("10h"), "table list")
            Assert.Contains("0Fh", t.CharTextBox.Text)
            Assert.DoesNotContain("11h", t.CharTextBox.Text)
        Finally
            Options.CurrentOptions.OptionsList2 = o2
            Options.CurrentOptions.LicensedOptions = lic
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub T16_ShowCommsWindowShowsTheTerminalsTraffic()
        StartStandIn()
        Dim f = StartMainWindow()
        Try
            Dim t = OpenTerminal(f)
            t.ShowCommsToolStripMenuItem.PerformClick()
            PumpUntil(Function() Form1a.ShowCommsObj IsNot Nothing AndAlso Form1a.ShowCommsObj.Visible, "comms window")
            ' The comms window's title names the port path.
            Assert.Contains(TempDir & "/pc", Form1a.ShowCommsObj.Text)
            TypeKeys(t, vbCr & "C")
            ' Received bytes are shown with CR as <0D>; sent ones are marked TX.
            PumpUntil(Function() Form1a.ShowCommsObj.CommsRichTextBox.Text.Contains("RX <0D>C440"), "received line shown")
            Assert.Contains(" TX C", Form1a.ShowCommsObj.CommsRichTextBox.Text)
            Form1a.ShowCommsObj.Close()
        Finally
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub T17_EditPasteSendsSelectAllCopiesClearEmpties()
        StartStandIn()
        Dim f = StartMainWindow()
        Try
            Dim t = OpenTerminal(f)
            ' Paste sends the clipboard's CR and C to the port, as typing them would.
            Clipboard.SetText(vbCr & "C")
            t.Edit_PasteToolStripMenuItem.PerformClick()
            PumpUntil(Function() t.CharTextBox.Text.Contains("C440"), "pasted text sent")
            t.Edit_SelectAllToolStripMenuItem.PerformClick()
            Assert.Equal(t.CharTextBox.TextLength, t.CharTextBox.SelectionLength)
            t.Edit_CopyToolStripMenuItem.PerformClick()
            Assert.Contains("C440", Clipboard.GetText())
            t.Edit_ClearAllToolStripMenuItem.PerformClick()
            Assert.Equal("", t.CharTextBox.Text)
            ' Decode selection: an IMSI selected with the mouse is explained in a tooltip that can be copied.
            t.CharTextBox.AppendText("234150123456789")
            t.CharTextBox.SelectAll()
            ' A left mouse-up over the selection makes the terminal decode it into a tooltip,
            ' which Copy tooltip puts on the clipboard.
            RaiseEv(t.CharTextBox, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            t.Edit_CopyToolTipToolStripMenuItem.PerformClick()
            Assert.Contains("Vodafone", Clipboard.GetText())
        Finally
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub T18_SnapshotReportIssueAndAbout()
        StartStandIn()
        Dim f = StartMainWindow()
        Try
            Dim t = OpenTerminal(f)
            Dim snap As Boolean, issue As Boolean, about As String = Nothing
            ' Each handler is registered before the click that opens its modal dialog. The results
            ' go into locals and are checked after all three.
            WhenDialogOpens(Of ReportForm)(Sub(d)
                                               snap = d.SnapshotPictureBox.Image IsNot Nothing
                                               d.Close()
                                           End Sub)
            t.SnapshotToolStripMenuItem.PerformClick()
            WhenDialogOpens(Of ReportForm)(Sub(d)
                                               issue = d.IssuePanel.Visible
                                               d.Close()
                                           End Sub)
            t.ReportIssueToolStripMenuItem.PerformClick()
            WhenDialogOpens(Of AboutBox)(Sub(d)
                                            about = d.LabelProductName.Text
                                            d.OKButton.PerformClick()
                                        End Sub)
            t.AboutToolStripMenuItem.PerformClick()
            Assert.True(snap)
            Assert.True(issue)
            Assert.False(String.IsNullOrEmpty(about))
        Finally
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub T19_PasswordAndPinPromptsWhileTheModemIsKeptAwake()
        ' The script is made to ask for a password, need a PIN, and report the given model.
        StartStandIn("--password secret", "--set pin=1234", "--set model=SL8082")
        Dim f = StartMainWindow()
        Try
            Dim t = OpenTerminal(f)
            ' Answers the password prompt; the PIN is handled separately below.
            WhenBoxShows(t.Password_TextBox, "secret")
            Dim awake As Boolean
            ' The PIN box waits with the keep-awake timer: a CR reaches the modem before the PIN is typed.
            WhenTrue(Function() t.PIN_TextBox.Visible,
                     Sub()
                         ' n marks how much was logged when the PIN box appeared, so only a CR
                         ' sent after that counts.
                         Dim n = StubText().Length
                         WhenTrue(Function() StubText().Substring(n).Contains("PC>  '\r'"),
                                  Sub()
                                      awake = True
                                      t.PIN_TextBox.Text = "1234"
                                      RaiseEv(t.PIN_TextBox, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                                  End Sub)
                     End Sub)
            ' awake becomes True only if a CR arrived while the PIN box was waiting.
            RunUntilScanning(t, t.WakeModemToolStripMenuItem)
            Assert.True(awake)
            Assert.Contains("modem...OK", t.CharTextBox.Text)
            Assert.Contains("SIM IMSI: 23415 0123456789", t.CharTextBox.Text)
        Finally
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub J13_SendLatestDataEndsTheSessionAndTerminalInterpretsModemComms()
        Dim f = StartMainWindow()
        Try
            ConnectToSimulator(f)
            ' Byte 691 is cleared so the change made by Send latest data can be seen.
            Simulator_C4.Simu_Memory(691) = 0
            f.SendLatestDataToolStripMenuItem.PerformClick()
            PumpUntil(Function() Form1a.TerminalObj IsNot Nothing AndAlso Form1a.TerminalObj.Visible, "terminal opened")
            ' The test expects &HFF there once the job has run.
            Assert.Equal(&HFF, CInt(Simulator_C4.Simu_Memory(691)))
            Assert.Contains("Waiting for modem to start sending latest data...", Form1a.TerminalObj.CharTextBox.Text)
            Assert.True(Form1a.TerminalObj.InterpretModemCommsToolStripMenuItem.Checked)
            ' The main window is hidden while the terminal is shown.
            Assert.False(f.Visible)
        Finally
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub J15_ListenForMessagesEndsTheSessionAndTerminalInterpretsModemComms()
        Dim f = StartMainWindow()
        Try
            ConnectToSimulator(f)
            ' Cleared so the job's write, expected to be &H80, can be seen.
            Simulator_C4.Simu_Memory(690) = 0
            f.ListenForMessagesToolStripMenuItem.PerformClick()
            PumpUntil(Function() Form1a.TerminalObj IsNot Nothing AndAlso Form1a.TerminalObj.Visible, "terminal opened")
            Assert.Equal(&H80, CInt(Simulator_C4.Simu_Memory(690)))
            Assert.Contains("Waiting for modem to start listening for messages...", Form1a.TerminalObj.CharTextBox.Text)
            Assert.True(Form1a.TerminalObj.InterpretModemCommsToolStripMenuItem.Checked)
        Finally
            CloseAll(f)
        End Try
    End Sub

    <Fact>
    Public Sub J16_ContactWitsMasterEndsTheSessionAndTerminalInterpretsModemComms()
        Dim f = StartMainWindow()
        ' The simulator settings changed below are saved here and restored in the Finally.
        Dim gprs = Options.CurrentOptions.SimuModemGPRS, wits = Options.CurrentOptions.SimuModemWITS
        Dim version = Options.CurrentOptions.SimuVersion
        Try
            ' Simulator settings: a C440 (GSM, WITS) with a GPRS modem with WITS; then the Remote comms tab
            ' puts the logger in WITS mode.
            Options.CurrentOptions.SimuVersion = "C440"
            Options.CurrentOptions.SimuModemGPRS = True
            Options.CurrentOptions.SimuModemWITS = True
            ConnectToSimulator(f)
            ' Selecting the mode writes it to the logger.
            f.RemoteCommsModeComboBox.SelectedItem = "TCP"   ' the name the tab gives the WITS mode
            ' The write is done once the request queue is empty and the WITS menu item is enabled.
            PumpUntil(Function() Queues.CQRequests.Count = 0 AndAlso f.ContactWITSMasterToolStripMenuItem.Enabled, "WITS mode written")
            Dim before = Simulator_C4.Simu_Memory(&H200)
            f.ContactWITSMasterToolStripMenuItem.PerformClick()
            PumpUntil(Function() Form1a.TerminalObj IsNot Nothing AndAlso Form1a.TerminalObj.Visible, "terminal opened")
            ' Contact WITS master changes bit 6 (&H40) of byte &H200.
            Assert.NotEqual(before And &H40, Simulator_C4.Simu_Memory(&H200) And &H40)
            Assert.Contains("Waiting to contact WITS Master...", Form1a.TerminalObj.CharTextBox.Text)
            Assert.True(Form1a.TerminalObj.InterpretModemCommsToolStripMenuItem.Checked)
        Finally
            Options.CurrentOptions.SimuModemGPRS = gprs
            Options.CurrentOptions.SimuModemWITS = wits
            Options.CurrentOptions.SimuVersion = version
            CloseAll(f)
        End Try
    End Sub
End Class
