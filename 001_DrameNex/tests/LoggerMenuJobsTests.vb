Imports System.IO
Imports System.Reflection

''' <summary>
''' Logger menu jobs (J02, J05, J07-J12, J14, J18, J20, J24-J26, J28) run from the main window against the
''' built-in C4 simulator; each reads back the result the job leaves (simulator memory, files, dialogs).
''' </summary>
Public Class LoggerMenuJobsTests

    ' ---------- J02 Exit / close ----------

    <Fact>
    Public Sub ExitWithLoggerAttachedQuitsTheSessionThenCloses()
        ' The test needs a logger attached when Exit is chosen, so it points the window at a C401
        ' simulator and logs on before clicking the menu item.
        Dim f = StartMainWindow()
        Try
            UseSimulator(f, "C401")
            ConnectToSimulator(f)
            ' Cleared before the click so a value left by an earlier test cannot decide how the
            ' window closes; EndTest clears it again afterwards.
            Form1a.RequestClose = False
            f.ExitToolStripMenuItem.PerformClick()
            ' Right after the click the window is still shown and the logger still attached:
            ' closing waits until the session with the logger has ended.
            Assert.True(f.Visible AndAlso Comms.LoggerAttached, "the window waits for the session to end")
            ' Either outcome counts as closed, since the window may be hidden or disposed; EndTest
            ' then only stops the simulator if the window was disposed.
            PumpUntil(Function() f.IsDisposed OrElse Not f.Visible, "window closed after the session")
            Assert.False(Comms.LoggerAttached)
        Finally
            EndTest(f)
        End Try
    End Sub

    <Fact>
    Public Sub ExitDisconnectChoiceCancelKeepsWindowAndLogger()
        ' The Disconnect flag, combined with SimuMenu, is expected to make Exit ask what to do
        ' while a logger is attached; that question is the message box answered below.
        Dim f = StartMainWindow(Options.Options1.SimuMenu Or Options.Options1.Disconnect)
        Try
            UseSimulator(f, "C401")
            ConnectToSimulator(f)
            Form1a.RequestClose = False
            Dim seen As String = Nothing
            ' Armed before the click, so the question is answered with Cancel as soon as it opens
            ' and its text is kept for the check on "Disconnect".
            WhenMessageBoxOpens(DialogResult.Cancel, Sub(t) seen = t)
            f.ExitToolStripMenuItem.PerformClick()
            PumpUntil(Function() seen IsNot Nothing, "disconnect choice")
            ' A few more pump cycles after Cancel give the window time to act, so a late close or
            ' detach would still show up in the asserts that follow.
            Pump(30)
            Assert.Contains("Disconnect", seen)
            Assert.True(f.Visible AndAlso Comms.LoggerAttached)
            Assert.False(Form1a.RequestClose)
        Finally
            EndTest(f)
        End Try
    End Sub

    ' ---------- J05 password, J07 Esc at the password box ----------

    <Fact>
    Public Sub PasswordEnteredLogsOnToProtectedLogger()
        Dim f = StartMainWindow()
        Try
            UseSimulator(f, "C401")
            ' The setter reinitialises the simulator and then stores the password, so the logger
            ' asks for it at logon; the Finally block sets it back to empty the same way.
            SimPassword = "abc12"
            ' Stops at the password panel rather than logging on fully, so the test can answer the
            ' prompt itself.
            StartToPasswordPrompt(f)
            f.PasswordTextBox.Text = "abc12"
            ' PressKey calls OnKeyDown directly, so Enter reaches the text box's key handling
            ' without a real keyboard event.
            PressKey(f.PasswordTextBox, Keys.Enter)
            ' Logon is complete once the General tab is shown and no request is left in the queue;
            ' only then is the serial number read back.
            PumpUntil(Function() f.MainTabControl.TabPages.Contains(f.C4_GeneralTab) AndAlso Queues.CQRequests.Count = 0, "logon after the password")
            ' A non-empty serial number shows that logger memory was read after the password was
            ' accepted.
            Assert.False(String.IsNullOrEmpty(f.C4_SerialNumberTextBox.Text))
        Finally
            SimPassword = ""
            EndTest(f)
        End Try
    End Sub

    <Fact>
    Public Sub EscOrWrongPasswordEndsTheSession()
        Dim f = StartMainWindow()
        Try
            UseSimulator(f, "C401")
            SimPassword = "abc12"
            StartToPasswordPrompt(f)
            ' Esc at the prompt must end the session without logging on, so the General tab never
            ' appears.
            PressKey(f.PasswordTextBox, Keys.Escape)
            PumpUntil(Function() Not Comms.LoggerAttached, "Esc disconnects")
            Assert.False(f.MainTabControl.TabPages.Contains(f.C4_GeneralTab))
        Finally
            ' The password is not reset here, so the second window below meets the same protected
            ' logger.
            EndTest(f)
        End Try
        ' A fresh main window for the wrong-password case; the simulator settings from the first
        ' part are kept, and RunSimulator inside StartToPasswordPrompt starts the simulator only
        ' if it is not already running.
        f = StartMainWindow()
        Try
            StartToPasswordPrompt(f)
            Dim seen As String = Nothing
            ' The refusal shows a message box; it is acknowledged with OK and its text kept.
            WhenMessageBoxOpens(DialogResult.OK, Sub(t) seen = t)
            f.PasswordTextBox.Text = "wrong"
            PressKey(f.PasswordTextBox, Keys.Enter)
            ' Waits for both the message and the detach, since the refusal must end the session as
            ' well as report it.
            PumpUntil(Function() seen IsNot Nothing AndAlso Not Comms.LoggerAttached, "wrong password refused")
            Assert.Contains("Incorrect password", seen)
            Assert.False(f.MainTabControl.TabPages.Contains(f.C4_GeneralTab))
        Finally
            SimPassword = ""
            EndTest(f)
        End Try
    End Sub

    ' ---------- J07 Disconnect ----------

    <Fact>
    Public Sub DisconnectMenuDetachesAndSimulatorSleeps()
        Dim f = StartMainWindow()
        Try
            UseSimulator(f, "C401")
            ConnectToSimulator(f)
            Form1a.RequestClose = False
            ' Disconnect from the menu must detach while the window stays open, unlike Exit.
            f.DisconnectToolStripMenuItem.PerformClick()
            PumpUntil(Function() Not Comms.LoggerAttached, "detached")
            Assert.False(f.MainTabControl.TabPages.Contains(f.C4_GeneralTab))
            ' CommsMode is a private shared field of the simulator read through SimField; the
            ' simulated logger is expected to be in its Sleep mode once the program has detached.
            Assert.Equal("Sleep", SimField("CommsMode").ToString)
            Assert.True(f.Visible)
        Finally
            EndTest(f)
        End Try
    End Sub

    <Fact>
    Public Sub ActivityLabelClickDisconnects()
        Dim f = StartMainWindow()
        Try
            UseSimulator(f, "C401")
            ConnectToSimulator(f)
            Form1a.RequestClose = False
            ' Clicking the activity label in the status bar is a second way to disconnect, checked
            ' by the same detach and Sleep mode.
            f.ActivityToolStripStatusLabel.PerformClick()
            PumpUntil(Function() Not Comms.LoggerAttached, "detached")
            Assert.Equal("Sleep", SimField("CommsMode").ToString)
        Finally
            EndTest(f)
        End Try
    End Sub

    ' ---------- J08 Ctrl+0..9 chain ID ----------

    <Fact>
    Public Sub CtrlDigitSetsChainIdUsedToReachLogger()
        Dim f = StartMainWindow()
        Try
            UseSimulator(f, "C401")
            Simulator_C4.Simu_Memory(&H6A) = 3          ' the simulated logger answers at chain address 3
            ' Pressed before logging on, so the chain ID it selects is the one the logon uses;
            ' afterwards the status label and C4_ChainID must both read 3.
            PressKey(f.MainTabControl, Keys.Control Or Keys.D3)
            ConnectToSimulator(f)
            Assert.Equal("CID=3", f.ChainIDToolStripStatusLabel.Text)
            Assert.Equal(3, CInt(Logger_C4_Protocol.C4_ChainID))
        Finally
            ' Both the simulator's address and the program's initial chain ID go back to 0, so
            ' later tests log on at the default address.
            Simulator_C4.Simu_Memory(&H6A) = 0
            Logger_C4_Protocol.C4_InitialChainID = 0
            EndTest(f)
        End Try
    End Sub

    ' ---------- J09 Read data ----------

    <Fact>
    Public Sub ReadDataSavesOneDatFilePerLoggedChannel()
        Dim f = StartMainWindow()
        Try
            UseSimulator(f, "C401")
            ' Channel 1 logs low-resolution voltage with rate byte 1 and unit byte 0, started
            ' before logon so there is data to read.
            StartSimulatedLogging(Logger_C4_Protocol.ChType.Voltage_LoRes, 1, 0)
            ' More than 8 bytes between the channel's two address words (see SimChannelBytes)
            ' means the simulated logger has written records.
            PumpUntil(Function() SimChannelBytes(0) > 8, "simulated logger has logged data")
            ConnectToSimulator(f)
            Options.CurrentOptions.DataFileFormat = 0
            ' The Read Data item is enabled only once the logon has got far enough, so the test
            ' waits for it before opening the dialog.
            PumpUntil(Function() f.ReadDataToolStripMenuItem.Enabled, "notepad read")
            Dim dir As String = Options.SessionDataFileDir
            ' The session data folder is emptied first, so the count of .dat files below comes
            ' only from this read.
            If Directory.Exists(dir) Then Directory.Delete(dir, True)
            Dim status As String = Nothing, channels As Integer
            ' The dialog is handled inside this callback: it counts the ticked channels, checks
            ' the first entry's text, arms a watch for the end of the read and starts it.
            WhenDialogOpens(Of ReadDataForm_C4)(Sub(d)
                                                     channels = d.ChannelsCheckedListBox.CheckedItems.Count
                                                     Assert.Equal("Ch.1: Voltage", d.ChannelsCheckedListBox.Items(0).ToString)
                                                     ' The close button's caption becomes "Close" when
                                                     ' the read has ended; the status text is captured at
                                                     ' that moment and the dialog closed.
                                                     WhenTrue(Function() d.CloseButton.Text = "Close", Sub()
                                                                                                            status = d.StatusLabel.Text
                                                                                                            d.Close()
                                                                                                        End Sub)
                                                     d.ReadButton.PerformClick()
                                                 End Sub)
            f.ReadDataToolStripMenuItem.PerformClick()
            Assert.StartsWith("Saved", status)
            Dim files = Directory.GetFiles(dir, "*.dat")
            ' One file per ticked channel is expected, so the two counts must match.
            Assert.Equal(channels, files.Length)
            ' The file holds all the data bytes of the simulator's dump (its size less the "000").
            Assert.Equal(CInt(CUShort(SimField("BinaryDumpSize"))) - 3, CInt(New FileInfo(files.Single(Function(x) x.EndsWith("_Ch1.dat"))).Length))
        Finally
            EndTest(f)
        End Try
    End Sub

    <Fact>
    Public Sub SimulatedLoggerLogsStateAtItsIntervalAndSummariesOfMinutes()
        Dim f = StartMainWindow()
        ' The control voltage of input 0 is changed below, so its value is saved here and put back
        ' in the Finally block.
        Dim volts = Options.CurrentOptions.SimuControlVoltage(0)
        Try
            UseSimulator(f, "C401")
            ' the simulated clock stepped as its timer steps it, from a set time
            Simulator_C4.SimuEnableClock(False)
            ' Clock and ClockTimer_Tick are private shared members of Simulator_C4, reached by
            ' reflection so the test can set and step simulated time itself.
            Dim clock = GetType(Simulator_C4).GetField("Clock", BindingFlags.NonPublic Or BindingFlags.Static)
            Dim tick = GetType(Simulator_C4).GetMethod("ClockTimer_Tick", BindingFlags.NonPublic Or BindingFlags.Static)
            ' runTo calls the timer's tick handler directly until the clock reaches the given
            ' time; each call advances the clock by whatever step the handler uses, so the time
            ' reached may pass t slightly.
            Dim runTo = Sub(t As Date)
                            Do While CDate(clock.GetValue(Nothing)) < t
                                tick.Invoke(Nothing, {Nothing, EventArgs.Empty})
                            Loop
                        End Sub
            ' a State channel logged every minute: nothing before the minute, one record at it
            clock.SetValue(Nothing, #1/1/2026 10:00:58 AM#)
            ' Logging starts two seconds before a minute boundary, so with rate 1 and unit 1 the
            ' first record is due at 10:01:00.
            StartSimulatedLogging(Logger_C4_Protocol.ChType.State, 1, 1)
            runTo(#1/1/2026 10:00:59 AM#.AddMilliseconds(500))
            ' Half a second before the minute, no bytes have been logged yet.
            Assert.Equal(0, SimChannelBytes(0))
            runTo(#1/1/2026 10:01:00 AM#)
            ' The byte count at the minute is kept to show that the two seconds after it add
            ' nothing.
            Dim atMinute = SimChannelBytes(0)
            Assert.NotEqual(0, atMinute)
            runTo(#1/1/2026 10:01:02 AM#)
            Assert.Equal(atMinute, SimChannelBytes(0))
            ' a Summary channel of 5 minutes at 200: the first record holds 300 samples
            Simulator_C4.Simu_Memory(&H60) = Simulator_C4.Simu_Memory(&H60) And CByte(&HFE)
            ' Every sample of the summary then reads 200, so their mean must be 200 too.
            Options.CurrentOptions.SimuControlVoltage(0) = 200
            ' Starting at 11:04:59, the first 5-minute record closes at 11:10:00; 5 × 60 = 300
            ' samples, all at 200, give a mean of 200.
            clock.SetValue(Nothing, #1/1/2026 11:04:59 AM#)
            StartSimulatedLogging(Logger_C4_Protocol.ChType.Summary_LoRes, 5, 1)
            runTo(#1/1/2026 11:10:00 AM#)
            Assert.Equal(200, CInt(Simulator_C4.Simu_Memory(&HA3)))   ' its mean, the last value logged
        Finally
            Options.CurrentOptions.SimuControlVoltage(0) = volts
            EndTest(f)
        End Try
    End Sub

    ' ---------- J10 View logs ----------

    <Fact>
    Public Sub ViewLogsListsTheModemLog()
        Dim f = StartMainWindow()
        Try
            UseSimulator(f, "C430")
            ' a 68-byte modem log at &HFE00: first, last and sent pointers (low byte first), then its text
            Dim entry = "CALL OK 0123" & vbCr & vbLf & New String("x"c, 54)
            For i = 0 To 67
                Simulator_C4.Simu_Memory(&HFE00 + i) = CByte(AscW(entry(i)))
            Next
            ' The first pointer is &HFE00, the text's start; the last and sent pointers are both
            ' &HFE44, just past the 68th byte at &HFE43.
            Dim pointers As Byte() = {&H0, &HFE, &H44, &HFE, &H44, &HFE}
            ' The six bytes are copied to MODEMLOGPOINTERS before logon, so they are in place when
            ' the program reads the logger.
            Array.Copy(pointers, 0, Simulator_C4.Simu_Memory, Logger_C4_Protocol.MODEMLOGPOINTERS, 6)
            ConnectToSimulator(f)
            Dim names As String = Nothing, text As String = Nothing
            ' The capture runs either when the status says the log has been read or when it
            ' reports no log, so a missing log also closes the dialog and fails on the asserts.
            WhenDialogOpens(Of LogsForm)(Sub(d) WhenTrue(Function() d.StatusLabel.Text.EndsWith("read.") OrElse d.StatusLabel.Text.Contains("no log"), Sub()
                                                                                                                                                    ' The combo box lists the names of the logs found;
                                                                                                                                                    ' they are joined with commas so a single Contains
                                                                                                                                                    ' check covers them.
                                                                                                                                                    names = String.Join(",", d.LogComboBox.Items.Cast(Of Object).Select(Function(o) o.ToString))
                                                                                                                                                    text = d.LogTextBox.Text
                                                                                                                                                    d.Close()
                                                                                                                                                End Sub))
            f.ViewLogsToolStripMenuItem.PerformClick()
            Assert.Contains("Modem log", names)
            Assert.StartsWith("CALL OK 0123", text)
        Finally
            EndTest(f)
        End Try
    End Sub

    ' ---------- J11 View last failed-to-register ----------

    <Fact>
    Public Sub ViewLastNonRegShowsTheRecord()
        Dim f = StartMainWindow()
        Try
            UseSimulator(f, "C430")
            ConnectToSimulator(f)
            Dim text As String = Nothing
            ' An empty status label is taken as the end of the read; the record's text is then
            ' captured and the dialog closed.
            WhenDialogOpens(Of ViewLastNonRegForm)(Sub(d) WhenTrue(Function() d.StatusLabel.Text = "", Sub()
                                                                                                         text = d.InfoTextBox.Text
                                                                                                         d.Close()
                                                                                                     End Sub))
            ' On a C430 the item must be offered once logged on.
            Assert.True(f.ViewLastNonRegToolStripMenuItem.Enabled)
            f.ViewLastNonRegToolStripMenuItem.PerformClick()
            Assert.False(String.IsNullOrEmpty(text))
        Finally
            EndTest(f)
        End Try
    End Sub

    ' ---------- J12 View alarms received ----------

    <Fact>
    Public Sub ViewAlarmsReceivedListsStoredMessages()
        Dim f = StartMainWindow()
        Try
            UseSimulator(f, "R240")
            Simulator_C4.Simu_Memory(109) = Simulator_C4.Simu_Memory(109) Or CByte(&H8)   ' modem always on
            Dim msg As String = "ALARM LOW PRESSURE"
            ' The message is written as ASCII bytes from address 1100 and ended with a zero byte,
            ' which the next line adds.
            For i = 0 To msg.Length - 1
                Simulator_C4.Simu_Memory(1100 + i) = CByte(AscW(msg(i)))
            Next
            Simulator_C4.Simu_Memory(1100 + msg.Length) = 0
            ConnectToSimulator(f)
            Dim rows As New List(Of String)
            ' Rows are captured once the status ends with "received.", each as its first column
            ' and second column joined by a space.
            WhenDialogOpens(Of AlarmsRxForm)(Sub(d) WhenTrue(Function() d.StatusLabel.Text.EndsWith("received."), Sub()
                                                                                                                   For Each it As ListViewItem In d.AlarmsListView.Items
                                                                                                                       rows.Add(it.Text & " " & it.SubItems(1).Text)
                                                                                                                   Next
                                                                                                                   d.Close()
                                                                                                               End Sub))
            ' The menu item is enabled only after the logon has read enough to offer it, so the
            ' test waits.
            PumpUntil(Function() f.ViewAlarmsRxToolStripMenuItem.Enabled, "View Alarms Received offered")
            f.ViewAlarmsRxToolStripMenuItem.PerformClick()
            ' 1100 in hexadecimal is 44C, and the expected first column is that value padded to
            ' four digits.
            Assert.Contains("044C " & msg, rows)
        Finally
            EndTest(f)
        End Try
    End Sub

    ' ---------- J14 Send burst of data updates ----------

    <Fact>
    Public Sub SendBurstWritesIntervalAndCountToLogger()
        Dim f = StartMainWindow()
        Try
            UseSimulator(f, "C440")
            Simulator_C4.Simu_Memory(&H61) = 2           ' logging every 2 minutes
            Simulator_C4.Simu_Memory(&H62) = 1
            ConnectToSimulator(f)
            ' Selecting the Remote Comms tab makes the program read it; the wait below needs that
            ' read done, an empty queue and the burst item enabled.
            f.MainTabControl.SelectedTab = f.C4_RemoteCommsTab
            PumpUntil(Function() Queues.CQRequests.Count = 0 AndAlso f.SendBurstOfDataUpdatesToolStripMenuItem.Enabled, "remote comms tab read")
            Dim info As String = Nothing
            ' The three counts are set in the form, the confirmation that follows OK is armed to
            ' be answered and kept, then OK is clicked.
            WhenDialogOpens(Of SendBurstOfDataUpdatesForm)(Sub(d)
                                                                d.NoOfUpdatesNUD.Value = 4
                                                                d.FirstIntervalNUD.Value = 7
                                                                d.UpdateIntervalNUD.Value = 4
                                                                WhenMessageBoxOpens(DialogResult.OK, Sub(t) info = t)
                                                                d.OK_Button.PerformClick()
                                                            End Sub)
            f.SendBurstOfDataUpdatesToolStripMenuItem.PerformClick()
            ' The write is done when the confirmation has been shown and the queue is empty;
            ' Pump(20) adds a few more cycles before memory is read.
            PumpUntil(Function() info IsNot Nothing AndAlso Queues.CQRequests.Count = 0, "burst written")
            Pump(20)
            Dim m = Simulator_C4.Simu_Memory
            ' Four fixed simulator bytes are compared with the values entered in the form (4 and
            ' 7) and, at 694, with &HFF.
            Assert.Equal(CByte(4), m(692))
            Assert.Equal(CByte(7), m(693))
            Assert.Equal(CByte(&HFF), m(694))
            Assert.Equal(CByte(4), m(666))
        Finally
            EndTest(f)
        End Try
    End Sub

    ' ---------- J18 New battery ----------

    <Fact>
    Public Sub NewBatteryClearsTheBatteryStatusInLogger()
        Dim f = StartMainWindow()
        Try
            UseSimulator(f, "C440")
            Simulator_C4.Simu_Memory(2789) = Simulator_C4.Simu_Memory(2789) Or CByte(&H40)   ' internal battery discharged
            ConnectToSimulator(f)
            Dim intlabel As String = Nothing
            ' The dialog is ready once OK is enabled; the internal battery label is read then,
            ' before the box is ticked and OK clicked.
            WhenDialogOpens(Of NewBatteryForm)(Sub(d) WhenTrue(Function() d.OK_Button.Enabled, Sub()
                                                                                               intlabel = d.IntBattLabel.Text
                                                                                               d.IntBattCheckBox.Checked = True
                                                                                               d.OK_Button.PerformClick()
                                                                                           End Sub))
            f.NewBatteryToolStripMenuItem.PerformClick()
            PumpUntil(Function() Queues.CQRequests.Count = 0, "battery written")
            Pump(20)
            ' The label read before the change must report the discharged state set above.
            Assert.Contains("Discharged", intlabel)
            ' Masking with &H60 checks bit &H40, set above, together with bit &H20: both must be
            ' clear after the new battery is recorded.
            Assert.Equal(0, Simulator_C4.Simu_Memory(2789) And &H60)
        Finally
            EndTest(f)
        End Try
    End Sub

    ' ---------- J20 Load a CFG file ----------

    <Fact>
    Public Sub LoadCfgFileWritesItsConfigurationToLogger()
        Dim f = StartMainWindow()
        Try
            UseSimulator(f, "C401")
            ConnectToSimulator(f)
            ' The .CFG is the logger's configuration as the program reads it (LGRFile from the read memory),
            ' with one configuration byte changed.
            Const addr As Integer = 600
            Dim cfg As New LGRFile
            cfg.PopulateFromLogger_C4("Test site")
            ' XOR with &H5A always changes the byte, since &H5A is non-zero; the new value is kept
            ' to compare after loading.
            Dim newvalue As Byte = CByte(Simulator_C4.Simu_Memory(addr) Xor &H5A)
            cfg.SetMemory(addr, newvalue)
            Dim dir As String = Options.SessionConfigFileDir
            ' CreateDirectory does nothing if the folder already exists, so the file can be saved
            ' there either way.
            Directory.CreateDirectory(dir)
            Dim file As String = Path.Combine(dir, "testsite.cfg")
            ' The save must report success for the load to be tested.
            Assert.True(cfg.SaveToFile(file, True))
            Dim info As String = Nothing
            ' The callback selects the saved file, captures the info text shown for it and loads
            ' it; if Load is disabled it closes the dialog, so the asserts report the failure
            ' instead of the test waiting.
            WhenDialogOpens(Of ConfigureForm_C4)(Sub(d)
                                                      d.FilesListBox.SelectedItem = "testsite.cfg"
                                                      info = d.InfoTextBox.Text
                                                      If Not d.LoadButton.Enabled Then d.Close() : Return
                                                      ' Loading shows a message box, answered with OK.
                                                      WhenMessageBoxOpens(DialogResult.OK)
                                                      d.LoadButton.PerformClick()
                                                  End Sub)
            f.LoadConfigFileToolStripMenuItem.PerformClick()
            ' The info text must not say the file is for another type of logger.
            Assert.DoesNotContain("another type", info)
            ' After loading, the program logs on again; the test waits for the General tab before
            ' reading memory.
            PumpUntil(Function() Comms.LoggerAttached AndAlso f.MainTabControl.TabPages.Contains(f.C4_GeneralTab), "logged on again")
            Assert.Equal(newvalue, Simulator_C4.Simu_Memory(addr))
        Finally
            EndTest(f)
        End Try
    End Sub

    ' ---------- J24 Cello <-> Regulo ----------

    <Fact>
    Public Sub CelloReguloSwitchesTheUnitToRegulo()
        Dim f = StartMainWindow()
        Try
            ' The simulator runs a C440 with the REGULO expansion set in its settings dialog.
            UseSimulator(f, "C440", Logger_C4_Protocol.C4S_EXP.REGULO)
            ConnectToSimulator(f)
            Dim seen As String = Nothing
            WhenMessageBoxOpens(DialogResult.OK, Sub(t) seen = t)
            ' Cleared before the switch so a leftover close request cannot affect how the session
            ' ends.
            Form1a.RequestClose = False
            f.CelloReguloToolStripMenuItem.PerformClick()
            ' Switching ends the session, so the test waits for the detach before looking at
            ' memory.
            PumpUntil(Function() Not Comms.LoggerAttached, "session ended")
            Assert.Equal(1, Simulator_C4.Simu_Memory(&H505A) And 1)
            Assert.StartsWith("R", Simulator_C4.Simu_GetVirtualVersion(1))
            ' the Regulo it has become offers the switch back to Cello
            ConnectToSimulator(f)
            ' After logging on again, the program's feature set must report a Regulo.
            Assert.True(Logger_C4_Protocol.CurrentFeatures_C4.IsRegulo)
            PumpUntil(Function() f.CelloReguloToolStripMenuItem.Enabled, "Cello/Regulo offered on the Regulo")
        Finally
            EndTest(f)
        End Try
    End Sub

    ' ---------- J25 Change password ----------

    <Fact>
    Public Sub ChangePasswordSetsTheLoggersPassword()
        Dim f = StartMainWindow()
        Try
            UseSimulator(f, "C401")
            ConnectToSimulator(f)
            ' The new password is typed twice, matching, and OK clicked.
            WhenDialogOpens(Of ChangePasswordForm)(Sub(d)
                                                        d.PasswordTextBox.Text = "new7"
                                                        d.ConfirmTextBox.Text = "new7"
                                                        d.OK_Button.PerformClick()
                                                    End Sub)
            f.ChangePasswordToolStripMenuItem.PerformClick()
            ' The getter reads the simulator's private Password field on each call, so the wait
            ' ends when the new password has arrived and the queue is empty.
            PumpUntil(Function() Queues.CQRequests.Count = 0 AndAlso SimPassword = "new7", "password sent")
            Assert.Equal("new7", SimPassword)
        Finally
            ' Setting it back also reinitialises the simulator, as every assignment through
            ' SimPassword does.
            SimPassword = ""
            EndTest(f)
        End Try
    End Sub

    ' ---------- J26 Licence key ----------

    <Fact>
    Public Sub LicenceKeyShowsTheLoggersAnswer()
        Dim f = StartMainWindow()
        Try
            UseSimulator(f, "C440")
            ConnectToSimulator(f)
            Dim result As String = Nothing
            WhenDialogOpens(Of LicenceKeyForm)(Sub(d)
                                                    ' Twelve hex bytes separated by spaces are entered
                                                    ' as the key.
                                                    d.KeyTextBox.Text = "01 02 03 04 05 06 07 08 09 0A 0B 0C"
                                                    ' The result label is captured once it starts with
                                                    ' "The logger", when the logger's answer is shown.
                                                    WhenTrue(Function() d.ResultLabel.Text.StartsWith("The logger"), Sub()
                                                                                                                      result = d.ResultLabel.Text
                                                                                                                      d.Close()
                                                                                                                  End Sub)
                                                    d.SendButton.PerformClick()
                                                End Sub)
            f.LicenceKeyToolStripMenuItem.PerformClick()
            ' This key must be refused, and the refusal must leave the logger attached.
            Assert.Contains("not valid", result)
            Assert.True(Comms.LoggerAttached)
        Finally
            EndTest(f)
        End Try
    End Sub

    ' ---------- J28 Features ----------

    <Fact>
    Public Sub FeaturesListsTheLoggersFeatures()
        Dim f = StartMainWindow()
        Try
            UseSimulator(f, "C440")
            ConnectToSimulator(f)
            ' Rows are keyed by feature name from the first column; a repeated name would keep
            ' only its last value.
            Dim rows As New Dictionary(Of String, String), head As String = Nothing
            WhenDialogOpens(Of FeaturesForm)(Sub(d)
                                                  head = d.LoggerLabel.Text
                                                  For Each it As ListViewItem In d.FeaturesListView.Items
                                                      rows(it.Text) = it.SubItems(1).Text
                                                  Next
                                                  d.Close()
                                              End Sub)
            ' The Features item is enabled only once the features are known from the logon.
            PumpUntil(Function() f.FeaturesToolStripMenuItem.Enabled, "features known")
            f.FeaturesToolStripMenuItem.PerformClick()
            ' A C440 is expected to report the GSM modem and licence key but not the system log.
            Assert.StartsWith("Cello C440", head)
            Assert.Equal("Yes", rows("GSMModem"))
            Assert.Equal("Yes", rows("LicenceKey"))
            Assert.Equal("No", rows("SystemLog"))
        Finally
            EndTest(f)
        End Try
    End Sub

    ' ---------- helpers ----------

    ''' <summary>Simulator > Settings (detached): the simulated logger's version and expansion.</summary>
    Private Shared Sub UseSimulator(f As Form1, version As String, Optional expansion As Logger_C4_Protocol.C4S_EXP = Logger_C4_Protocol.C4S_EXP.NONE)
        ' Registered before the click that opens the dialog; it fills the version, the expansion
        ' by its enum name and the first C4S mode, then clicks OK.
        WhenDialogOpens(Of SimulatorSettingsForm)(Sub(d)
                                                       d.VersionTextBox.Text = version
                                                       d.ExpansionComboBox.SelectedItem = expansion.ToString
                                                       d.C4SModeComboBox.SelectedIndex = 0
                                                       d.OK_Button.PerformClick()
                                                   End Sub)
        f.SimulatorSettingsToolStripMenuItem.PerformClick()
        ' The simulator is then run so a logon can start.
        RunSimulator(f)
    End Sub

    ''' <summary>Simulator > Run; with no port set, Detect offers Communicate again only once the simulator runs.</summary>
    Private Shared Sub RunSimulator(f As Form1)
        ' Run is clicked only when the simulator is stopped; either way the wait ends when
        ' Communicate is shown.
        If Not Simulator_C4.Simu_Running Then f.SimulatorRunToolStripMenuItem.PerformClick()
        PumpUntil(Function() f.CommunicateButton.Visible, "Communicate offered")
    End Sub

    ''' <summary>The simulated logger set to log channel 1 at the given rate and started (as its own Start does).</summary>
    Private Shared Sub StartSimulatedLogging(type As Logger_C4_Protocol.ChType, rate As Byte, unit As Byte)
        ' &H50 is 80, the address RunSimulatorWith in MoreJobsTests uses for the first channel's
        ' type.
        Dim m = Simulator_C4.Simu_Memory
        m(&H50) = CByte(type)
        m(&H40) = 1                           ' rate multiplier of channel 1
        ' Rate and unit together give the logging interval; the tests use rate 1, unit 1 for one
        ' minute and rate 5, unit 1 for five minutes.
        m(&H61) = rate
        m(&H62) = unit
        m(&H60) = m(&H60) Or CByte(&H14)      ' single link (start from empty channels), memory wraps
        ' StartLogging is a private shared method of Simulator_C4, invoked by reflection with no
        ' arguments.
        GetType(Simulator_C4).GetMethod("StartLogging", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Returns how many bytes channel ch holds: the word at &amp;H1A0 + 2·ch minus the word at
    ''' &amp;H190 + 2·ch, both high byte first; for ch 0 with &amp;H1A0/&amp;H1A1 = 2/&amp;H10 and
    ''' &amp;H190/&amp;H191 = 2/0 the result is 528 − 512 = 16.
    ''' </summary>
    Private Shared Function SimChannelBytes(ch As Integer) As Integer
        Dim m = Simulator_C4.Simu_Memory
        Return (m(&H1A0 + ch * 2) * 256 + m(&H1A1 + ch * 2)) - (m(&H190 + ch * 2) * 256 + m(&H191 + ch * 2))
    End Function

    ''' <summary>
    ''' Runs the simulator, clicks Communicate and waits for the password panel, leaving the logon
    ''' paused at the prompt.
    ''' </summary>
    Private Shared Sub StartToPasswordPrompt(f As Form1)
        RunSimulator(f)
        f.CommunicateButton.PerformClick()
        PumpUntil(Function() f.PasswordPanel.Visible, "password prompt")
    End Sub

    ''' <summary>
    ''' Cleans up after each test, passed or not: a window that already closed itself only needs the
    ''' simulator stopped, any other is closed through CloseMainWindow; RequestClose is cleared in
    ''' both cases.
    ''' </summary>
    Private Shared Sub EndTest(f As Form1)
        If f.IsDisposed Then
            Simulator_C4.Simu_Running = False
        Else
            CloseMainWindow(f)
        End If
        Form1a.RequestClose = False
    End Sub

    ''' <summary>
    ''' Calls the protected OnKeyDown through reflection with the given key, modifiers included (as
    ''' in Keys.Control Or Keys.D3), so the control's KeyDown handling runs as for a real key press;
    ''' an override in the control's own type runs, since reflection dispatches virtual methods as
    ''' normal calls do.
    ''' </summary>
    Private Shared Sub PressKey(c As Control, k As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {New KeyEventArgs(k)})
    End Sub

    ''' <summary>
    ''' Reads a private shared field of Simulator_C4 by name; a wrong name makes GetField return
    ''' Nothing and the call then throws.
    ''' </summary>
    Private Shared Function SimField(name As String) As Object
        Return GetType(Simulator_C4).GetField(name, BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
    End Function

    ''' <summary>The simulated logger's own password (set there as a user would at the logger's terminal).</summary>
    Private Shared Property SimPassword As String
        Get
            Return CStr(SimField("Password"))
        End Get
        Set(value As String)
            ' Each assignment first reinitialises the simulator and only then writes the private
            ' Password field.
            Simulator_C4.Simu_Initialise()
            GetType(Simulator_C4).GetField("Password", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, value)
        End Set
    End Property

End Class
