Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' J01 start with a Logger Info argument, J38 load it from the Simulator menu, J39 save it and load it back,
''' J03 drop it on the window, J06 status strip, J33 Options, J57 PC licence, J61 Ctrl+Y, J63 Alt+F2.
''' </summary>
Public Class StartOptionsJobsTests

    ''' <summary>
    ''' The same text is written into the file's notepad and compared after loading. This proves the
    ''' notepad came from the file.
    ''' </summary>
    Private Const SITE As String = "LOADED SITE"

    ''' <summary>A Logger Info file as the program writes it: a C401 header, a notepad, the simulator's memory dump.</summary>
    Private Shared Function WriteLoggerInfoFile(name As String) As String
        ' The dump below is taken from a freshly initialised simulator memory.
        Simulator_C4.Simu_Initialise()
        ' The file goes under HOME, which points at the test's own directory.
        Dim file = Path.Combine(Environment.GetEnvironmentVariable("HOME"), name)
        Using tw As New StreamWriter(file, False, System.Text.Encoding.Default)
            tw.WriteLine("DrameNex Logger Info")
            tw.WriteLine("---------- LOGGER HEADER ----------")
            tw.WriteLine("      Logger: Cello 4.01")
            tw.WriteLine("---------- NOTEPAD ----------")
            tw.WriteLine("01 Test notepad")
            tw.WriteLine("02 Site name:\" & SITE & "\")
            tw.WriteLine("---------- MEMORY DUMP ----------")
            ' This writes rows of 16 bytes from &H40 to &H320, 47 rows, with the last ending at
            ' &H32F. The serial bytes at &H2DD fall inside this range.
            For a As Integer = &H40 To &H32F Step 16
                ' Each row is a four-digit hex address followed by 16 two-digit hex bytes.
                Dim line = a.ToString("X4")
                For i = 0 To 15
                    line &= " " & Simulator_C4.Simu_Memory(a + i).ToString("X2")
                Next
                tw.WriteLine(line)
            Next
        End Using
        Return file
    End Function

    Private Shared Sub AssertSimulatorLoadedAndLoggedOn(f As Form1)
        ' Logon is finished only once the logger is attached and the General tab has been added.
        ' Events are pumped until then.
        PumpUntil(Function() Comms.LoggerAttached AndAlso f.MainTabControl.TabPages.Contains(f.C4_GeneralTab), "logon to the loaded simulator")
        ' The first reads are done once the comms queue is empty. Only then is the notepad
        ' checked.
        PumpUntil(Function() Queues.CQRequests.Count = 0, "first reads done")
        Assert.True(Simulator_C4.Simu_Running)
        Assert.Equal(SITE, C4_LoggerNotepad.GetValueText(C4_LoggerNotepad.SiteNameField).Trim())
    End Sub

    Private Shared Sub PressKey(f As Form1, keys As Keys)
        ' OnKeyDown is protected, so it is called by reflection on the tab control. The form's key
        ' handling then runs as if the keys had been pressed.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.MainTabControl, {New KeyEventArgs(keys)})
    End Sub

    <Fact>
    Public Sub J01_LoggerInfoArgumentLoadsTheSimulatorAndLogsOn()
        Dim f = StartMainWindow()
        Try
            Dim file = WriteLoggerInfoFile("j01.TXT")
            Simulator_C4.LoadLoggerInfoFile(file, False)      ' what Form1_Load does for a .TXT argument
            AssertSimulatorLoadedAndLoggedOn(f)
            ' The status strip shows the simulator instead of a serial port name.
            Assert.Equal("SIMULATOR", f.PortToolStripStatusLabel.Text)
        Finally
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J38_SimulatorMenuLoadsALoggerInfoFile()
        Dim f = StartMainWindow()
        Try
            Dim file = WriteLoggerInfoFile("j38.txt")
            ' The answer is queued before the click because the click waits until the dialog
            ' closes.
            WhenFileDialogOpens(file)
            WhenMessageBoxOpens(DialogResult.No)              ' "View Logger Info File in text editor?"
            f.LoadLoggerInfoFileToolStripMenuItem.PerformClick()
            AssertSimulatorLoadedAndLoggedOn(f)
        Finally
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J03_DroppingALoggerInfoFileLoadsTheSimulator()
        Dim f = StartMainWindow()
        Try
            Dim file = WriteLoggerInfoFile("j03.txt")
            Dim data As New DataObject(DataFormats.FileDrop, New String() {file})
            ' The drop offers both Copy and Move.
            Dim args As New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.None)
            Dim raise = Sub(name As String) GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {args})
            raise("OnDragEnter")
            ' DragEnter picks Copy for a file drop.
            Assert.Equal(DragDropEffects.Copy, args.Effect)
            WhenMessageBoxOpens(DialogResult.No)              ' "View Logger Info File in text editor?"
            raise("OnDragDrop")
            AssertSimulatorLoadedAndLoggedOn(f)
        Finally
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J39_SaveLoggerInfoWritesAFileTheSimulatorLoadsBack()
        Dim f = StartMainWindow()
        Try
            ConnectToSimulator(f)
            ' The four bytes from &H2DD to &H2E0 are kept to compare after the round trip.
            Dim serial = Enumerable.Range(&H2DD, 4).Select(Function(a) Simulator_C4.Simu_Memory(a)).ToArray()
            Dim file = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "j39.txt")
            ' Any older file is removed so that the checks below read only what this save wrote.
            IO.File.Delete(file)
            Dim saved As String = Nothing
            WhenFileDialogOpens(file)
            WhenMessageBoxOpens(DialogResult.OK, Sub(t) saved = t)
            ' The menu item stays disabled until the notepad has been read, so it is clicked only
            ' after that.
            PumpUntil(Function() f.SaveLoggerInfoToolStripMenuItem.Enabled, "Save Logger Info enabled once the notepad is read")
            f.SaveLoggerInfoToolStripMenuItem.PerformClick()
            Assert.Contains("Logger info saved", saved)
            Dim lines = IO.File.ReadAllLines(file)
            Assert.Equal("DrameNex Logger Info", lines(0))
            Assert.Contains("      Logger: Cello 4.01", lines)
            Assert.Contains("---------- MEMORY DUMP ----------", lines)

            ' Round trip: disconnect, spoil the simulator's memory, load the saved file back.
            f.DisconnectToolStripMenuItem.PerformClick()
            PumpUntil(Function() Not Comms.LoggerAttached, "disconnect")
            ' Zeroing these bytes means only the reload can put the serial back.
            For a = &H2DD To &H2E0 : Simulator_C4.Simu_Memory(a) = 0 : Next
            Simulator_C4.LoadLoggerInfoFile(file, False)
            Assert.Equal(serial, Enumerable.Range(&H2DD, 4).Select(Function(a) Simulator_C4.Simu_Memory(a)).ToArray())
            PumpUntil(Function() Comms.LoggerAttached AndAlso f.MainTabControl.TabPages.Contains(f.C4_GeneralTab), "logon after reload")
        Finally
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J06_ChainIDLabelOpensOptionsOnCommsAndSetsTheChainID()
        Dim f = StartMainWindow()
        Try
            ' The cursor is reset so the change made on hover can be seen.
            f.StatusStrip1.Cursor = Cursors.Default
            ' OnMouseEnter is protected, so it is raised by reflection to hover the chain ID
            ' label.
            GetType(ToolStripItem).GetMethod("OnMouseEnter", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.ChainIDToolStripStatusLabel, {EventArgs.Empty})
            Assert.Equal(Cursors.Hand, f.StatusStrip1.Cursor)
            Dim onComms As Boolean
            WhenDialogOpens(Of OptionsForm)(Sub(o)
                                                onComms = o.OptionsTabControl.SelectedTab Is o.CommsTabPage
                                                o.ChainIDNumericUpDown.Value = 5
                                                o.OK_Button.PerformClick()
                                            End Sub)
            f.ChainIDToolStripStatusLabel.PerformClick()
            Assert.True(onComms)
            Assert.Equal(5, CInt(Logger_C4_Protocol.C4_ChainID))
            Assert.Equal("CID=5", f.ChainIDToolStripStatusLabel.Text)
        Finally
            ' The initial chain ID is reset so later tests start from 0.
            Logger_C4_Protocol.C4_InitialChainID = 0
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J33_OptionsOkSavesTheChangedValueToTheRegistryStore()
        Dim f = StartMainWindow()
        Try
            ' This picks a value that differs from the current one: 9, or 8 if it is already 9.
            Dim newTimeout = If(Options.CurrentOptions.CommsTimeout = 9, 8, 9)
            WhenDialogOpens(Of OptionsForm)(Sub(o)
                                                o.CommsTimeoutNumericUpDown.Value = newTimeout
                                                o.OK_Button.PerformClick()
                                            End Sub)
            f.OptionsToolStripMenuItem.PerformClick()
            Dim reread As New Options.OptionsStruct(Nothing)
            ' The value is read back from the store, not from CurrentOptions, to prove OK saved
            ' it.
            Options.LoadOptions(Options.LoadOptionsMode.CurrentUser, reread, False)
            Assert.Equal(newTimeout, reread.CommsTimeout)
        Finally
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J57_LicenceFormRefusesAKeyThatIsNotSigned()
        Dim f = StartMainWindow()
        Try
            Dim before = Options.CurrentOptions.LicenceKey
            Dim unsigned(270) As Byte
            ' i And &HFF gives 0 to 255, then 0 to 14 for the last 15 bytes. The key has the right
            ' length but no valid signature.
            For i = 0 To unsigned.Length - 1 : unsigned(i) = CByte(i And &HFF) : Next
            Dim refused As String = Nothing
            WhenDialogOpens(Of LicenceForm)(Sub(l)
                                                l.KeyTextBox.Text = Convert.ToBase64String(unsigned)
                                                ' The handler is queued inside the dialog callback
                                                ' so it answers the message shown when OK is
                                                ' pressed.
                                                WhenMessageBoxOpens(DialogResult.OK, Sub(t) refused = t)
                                                l.OK_Button.PerformClick()
                                                l.Cancel_Button.PerformClick()
                                            End Sub)
            f.LicenceToolStripMenuItem1.PerformClick()
            Assert.Contains("not a valid licence key", refused)
            ' A refused key changes nothing in memory or in the store.
            Assert.Equal(before, Options.CurrentOptions.LicenceKey)
            Assert.Equal(0UL, Options.CurrentOptions.LicensedOptions)
            Assert.Equal(0UL, Options.CurrentOptions.OptionsList2)
            Assert.Equal(before, CStr(Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\TellanoLtd\DrameNex\Misc", "LicenceKey", "")))
        Finally
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J61_CtrlYCopiesLicenceRequestInfo()
        Dim f = StartMainWindow()
        Try
            ' Known content is set first so that stale clipboard text cannot match.
            Clipboard.SetText("-")
            Dim said As String = Nothing
            WhenMessageBoxOpens(DialogResult.OK, Sub(t) said = t)
            PressKey(f, Keys.Control Or Keys.Y)
            Assert.Equal("Information copied to Clipboard", said)
            Dim lines = Clipboard.GetText().Split({vbCrLf}, StringSplitOptions.None)
            Assert.Equal(Options.CurrentOptions.LicenceKey, lines(0))
            ' The second line is the current type options in brackets, followed by ",2".
            Assert.Equal("[" & CInt(Options.CurrentTypeOptions) & ",2]", lines(1))
        Finally
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J63_AltF2DecodesTheClipboard()
        Dim f = StartMainWindow()
        Try
            ' The first number after "+CSQ:" is the one converted to dBm.
            Clipboard.SetText("+CSQ: 20,0")
            Dim said As String = Nothing
            WhenMessageBoxOpens(DialogResult.OK, Sub(t) said = t)
            PressKey(f, Keys.Alt Or Keys.F2)
            Assert.Equal("Signal: -73 dBm", said)                ' 20 * 2 - 113
            ' The decoded text also replaces the clipboard content.
            Assert.Equal("Signal: -73 dBm", Clipboard.GetText())
        Finally
            CloseMainWindow(f)
        End Try
    End Sub
End Class
