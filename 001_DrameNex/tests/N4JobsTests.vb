Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions

''' <summary>
''' N4 jobs (J04 N4 fallback, J76-J81 N4 tabs, J09, J20, J23, J27, J34, J45, J46) run from the main window
''' against the N4 logger stand-in (stubs/N4Logger/n4logger.py on a socat pty pair); each reads back the
''' result from the stand-in's state file or from the tabs.
''' </summary>
Public Class N4JobsTests

    ' ---------- J04 connect: no C4 reply, so the N4 protocol logs on ----------

    <Fact>
    Public Sub ConnectFallsBackToN4AndShowsTheLogger()
        ' StartN4 returns only after logon and after the request queue has drained from the table
        ' scan. The unit ID, version label and scratchpad checked here are therefore already
        ' filled in from what the logger answered.
        Dim f = StartN4()
        Try
            Assert.Equal(Comms.LoggerProtocol.N4, Comms.CurrentProtocol)
            Assert.Equal(1234, CInt(f.N4_LoggerUnitID_NUD.Value))
            Assert.Contains("4.98", f.N4_LoggerVersionLabel.Text)
            Assert.Contains("N4 stand-in scratchpad.", f.N4_ScratchpadTextBox.Text)
        Finally
            ' Ending in Finally stops the socat and python3 processes and removes the temp
            ' directory even when an assertion fails, so later tests do not find a busy pty or
            ' stale state.
            EndN4(f)
        End Try
    End Sub


    ' ---------- J76 General: clocks, unit ID, scratchpad, start ----------

    <Fact>
    Public Sub GeneralTabSetsClocksIdScratchpadAndStartsLogging()
        ' The extra arguments are passed straight to the logger script. After Set Clock, both
        ' clock offsets saved in the state file must be within 30 of zero, whatever the script was
        ' started with.
        Dim f = StartN4("--standby --clock-offset 3600")
        Try
            ShowTab(f, f.N4_GeneralTab)
            f.N4_SetClockButton.PerformClick()
            f.N4_LoggerUnitID_NUD.Value = 4321
            f.N4_ScratchpadTextBox.Text = "Edited by the J76 test."
            ' The save goes out through the comms queue rather than at once. Each check below
            ' therefore polls the saved state file instead of reading it a single time.
            f.NpSaveButton.PerformClick()
            ' Text(t, 4, 23) takes table 6 bytes 4 to 26, which is exactly the 23 characters of
            ' the edited scratchpad, with trailing NUL padding trimmed.
            PumpUntilState(6, Function(t) Text(t, 4, 23) = "Edited by the J76 test.", "scratchpad written")
            ' Table 0 keeps the unit ID big-endian in bytes 4 and 5. 4321 is stored as 16 and 225,
            ' because 16 * 256 + 225 = 4321.
            PumpUntilState(0, Function(t) t(4) * 256 + t(5) = 4321, "unit ID written")
            Assert.InRange(StateValue("clock_off"), -30, 30)
            Assert.InRange(StateValue("em_clock_off"), -30, 30)
            f.N4_StartStopButton.PerformClick()
            ' Byte 22 of table 0 becomes 1 once the logger side records that logging has started.
            ' The next line checks that the program's own status agrees.
            PumpUntilState(0, Function(t) t(22) = 1, "logging started")
            PumpUntil(Function() Comms.Logging, "status shows logging")
        Finally
            EndN4(f)
        End Try
    End Sub

    ' ---------- J77 Channels and calibrate ----------

    <Fact>
    Public Sub ChannelsTabCalibrateWritesTheOffset()
        Dim f = StartN4()
        Try
            ShowTab(f, f.N4_ChannelsTab)
            ' Only the first listed channel is used below, but the list must hold at least three
            ' entries before the tab is treated as read.
            Assert.True(f.N4_ChannelsTab_ListView.Items.Count >= 3)
            f.N4_ChannelsTab_ListView.Items(0).Selected = True
            ' The short pump lets the selection-changed handling run so the Calibrate button acts
            ' on channel 0.
            Pump(5)
            Dim raw As String = Nothing
            ' The dialog handler is registered before the click that opens the dialog. The
            ' assertions after that click rely on the handler having run and closed the dialog.
            WhenDialogOpens(Of CalibrateForm_N4)(
                Sub(d) WhenTrue(Function() d.WriteButton.Enabled,
                                Sub()
                                    ' WriteButton becoming enabled is the sign that the raw
                                    ' reading has arrived, so the label is captured only then.
                                    raw = d.RawValueLabel.Text
                                    d.OffsetNUD.Value = 5
                                    d.WriteButton.PerformClick()
                                    ' The dialog is closed only after the status line and the
                                    ' in-use label both report offset 5. This ensures the write
                                    ' round trip finished before the test moves on.
                                    WhenTrue(Function() d.StatusLabel.Text = "Calibration written." AndAlso d.InUseLabel.Text.Contains("offset 5"), AddressOf d.Close)
                                End Sub))
            f.N4_CalibrateButton.PerformClick()
            Assert.False(String.IsNullOrEmpty(raw))
            ' The offset is checked in two places on the logger side: table 64 byte &H84 (132) and
            ' the OutletOffset position in table 67.
            PumpUntilState(64, Function(t) t(&H84) = 5, "offset in use")
            Assert.Equal(5, StateTable(67)(N4_Logger_NVMemory.OutletOffset))
        Finally
            EndN4(f)
        End Try
    End Sub

    ' ---------- J78 Digital alarms: test start and stop ----------

    <Fact>
    Public Sub DigitalAlarmsTestEnablesAllStartsThenRestoresAndStops()
        ' Starting with --standby means the logger is not logging. The test button must therefore
        ' start logging itself, and the stop button must undo that.
        Dim f = StartN4("--standby")
        Try
            ShowTab(f, f.N4_DigitalAlarmsTab)
            PumpUntil(Function() f.N4_DigitalAlarmsTab_Panel.Enabled, "digital alarms tab read")
            ' The queued Yes answers the confirmation box raised by the test button.
            WhenMessageBoxOpens(DialogResult.Yes)
            f.TestDigitalAlarmsButton.PerformClick()
            PumpUntilState(0, Function(t) t(22) = 1, "test started logging")
            ' While the test runs, table 4 byte 20 must be non-zero and byte 17 must be 1.
            Assert.NotEqual(0, StateTable(4)(20))
            Assert.Equal(1, StateTable(4)(17))
            WhenMessageBoxOpens(DialogResult.Yes)
            f.StopTestDigitalAlarmsButton.PerformClick()
            PumpUntilState(0, Function(t) t(22) = 0, "test stopped logging")
            ' Once the test stops, byte 20 must return to 0, the value it held in standby.
            PumpUntilState(4, Function(t) t(20) = 0, "enables restored")
        Finally
            EndN4(f)
        End Try
    End Sub

    ' ---------- J79 Remote comms ----------

    <Fact>
    Public Sub RemoteCommsTabWritesApnAndDialOut()
        Dim f = StartN4()
        Try
            ShowTab(f, f.N4_RemoteCommsTab)
            ' The APN shown comes from the logger's table, so this assertion also proves the
            ' Remote Comms tab read it on opening.
            Assert.Equal("internet", f.N4_APNServerTextBox.Text)
            ' No save button is pressed. Changing the text boxes alone must cause the writes
            ' checked below.
            f.N4_APNServerTextBox.Text = "apn.example"
            f.N4_Dialout1TextBox.Text = "0712345"
            ' The APN sits in table 15 as a 32-byte field starting at offset 69. The dial-out
            ' number sits in table 0 as a 12-byte field starting at offset 23. Both are
            ' NUL-padded.
            PumpUntilState(15, Function(t) Text(t, 69, 32) = "apn.example", "APN written")
            PumpUntilState(0, Function(t) Text(t, 23, 12) = "0712345", "dial-out written")
        Finally
            EndN4(f)
        End Try
    End Sub

    ' ---------- J80 Power ----------

    <Fact>
    Public Sub PowerTabWritesThresholdAndValvePower()
        Dim f = StartN4()
        Try
            ShowTab(f, f.N4_PowerTab)
            ' The threshold box is enabled only after the tab has read its values, so the
            ' assertions below see logger data and not defaults.
            PumpUntil(Function() f.Logger_Battery_ThresholdNUD.Enabled, "power tab read")
            Assert.Equal(150, CInt(f.Logger_Battery_ThresholdNUD.Value))
            Assert.True(f.Logger_BatteryLow_AlarmEnableCheckBox.Checked)
            f.Logger_Battery_ThresholdNUD.Value = 160
            f.Logger_BatteryLow_AlarmEnableCheckBox.Checked = False
            PumpUntilState(64, Function(t) t(130) = 160, "battery threshold written")
            ' The logger's table 0 byte 20 must equal the program's own copy in N4_Tables and must
            ' not be 3. This holds only after the unchecked alarm box has been written and both
            ' sides agree.
            PumpUntilState(0, Function(t) t(20) = N4_Tables(0)(20) AndAlso t(20) <> 3, "alarm enable written")
        Finally
            EndN4(f)
        End Try
    End Sub

    ' ---------- J81 Pressure control ----------

    <Fact>
    Public Sub PressureControlStartsControlAndSetsTarget()
        Dim f = StartN4()
        Try
            ShowTab(f, f.N4_PressureControlTab)
            ' Both controls are enabled only once the pressure-control tables have been read.
            PumpUntil(Function() f.N4_PresCon_StatusTab.Enabled AndAlso f.N4_OutletTargetValueNUD.Enabled, "pressure control tab read")
            Assert.Equal("Start Control", f.N4_StartStopControlButton.Text)
            ' the switch time stepped up from the day's last 15-minute slot stays in it
            f.N4_SwitchTimeDateTimePicker.Value = New Date(2000, 1, 1, 23, 45, 0)
            f.N4_SwitchTimeDateTimePicker.Value = New Date(2000, 1, 1, 23, 46, 0)
            Assert.Equal(New Date(2000, 1, 1, 23, 45, 0), f.N4_SwitchTimeDateTimePicker.Value)
            PumpUntilState(7, Function(t) t(5) = 95, "switch time written as slot 95")
            ' Half the maximum is used so that the stored target has a predictable middle value.
            f.N4_OutletTargetValueNUD.Value = f.N4_OutletTargetValueNUD.Maximum / 2
            f.N4_StartStopControlButton.PerformClick()
            ' Bit 0 of table 7 byte 18 is set on the logger side once control is running.
            PumpUntilState(7, Function(t) (t(18) And 1) = 1, "control started")
            Dim target = StateTable(7)(N4_PressureControl.TargetPressure)
            ' The range 126 to 128 allows for rounding when half the maximum is converted to the
            ' stored byte.
            Assert.InRange(CInt(target), 126, 128)
            ' Table 1 byte 14 must move to within 3 of the stored target, which shows that control
            ' is acting on the outlet reading.
            PumpUntilState(1, Function(t) Math.Abs(t(14) - CInt(target)) <= 3, "outlet follows the target")
        Finally
            EndN4(f)
        End Try
    End Sub

    ' ---------- J09 Read data ----------

    <Fact>
    Public Sub ReadDataSavesTheLoggersRecords()
        Dim f = StartN4()
        Try
            ' Both the saved option and the session copy point at the temp directory, so the data
            ' file lands where the test can find it and is deleted with it.
            Options.CurrentOptions.DataFileDir = Dir
            Options.SessionDataFileDir = Dir
            Options.CurrentOptions.DataFileFormat = 0
            WhenDialogOpens(Of ReadDataForm_N4)(
                Sub(d)
                    For i = 0 To d.ChannelsCheckedListBox.Items.Count - 1
                        ' Only channel 1 is checked, so exactly one file matching the Ch1 pattern
                        ' is expected.
                        d.ChannelsCheckedListBox.SetItemChecked(i, i = 0)
                    Next
                    d.ReadButton.PerformClick()
                    ' ShowFilesButton becoming enabled is the sign that the read has finished and
                    ' the file is written.
                    WhenTrue(Function() d.ShowFilesButton.Enabled, AddressOf d.Close)
                End Sub)
            f.ReadDataToolStripMenuItem.PerformClick()
            ' Single fails the test if no file matches the pattern or if more than one does.
            Dim data = File.ReadAllBytes(Directory.GetFiles(Dir, "1234_*_Ch1.dat").Single())
            Dim outlet = StateTable(1)
            ' Records in table 1 run from offset 38 up to the big-endian end pointer in bytes 10
            ' and 11. An end pointer of 38 means no records, as the last-but-one test relies on.
            Dim records = outlet.Skip(38).Take(outlet(10) * 256 + outlet(11) - 38).ToArray()
            Assert.True(data.Length > 6 + 300, "six hours of minute records")
            ' The file starts with a 6-byte header that must equal table 1 bytes 32 to 37. The
            ' rest must equal the logger's records from the start.
            Assert.Equal(outlet.Skip(32).Take(6), data.Take(6))
            Assert.Equal(records.Take(data.Length - 6), data.Skip(6))
        Finally
            EndN4(f)
        End Try
    End Sub

    ' ---------- J20 Load an N4C file ----------

    <Fact>
    Public Sub LoadN4CFileWritesItsSettings()
        Dim f = StartN4("--standby")
        Try
            ' The file is the program's own N4C record of this logger, with another rate and scratchpad.
            Dim scratch = CType(N4_Tables(6).Clone(), Byte()), outlet = CType(N4_Tables(1).Clone(), Byte())
            StringToArray("Loaded from an N4C file.", N4_Tables(6), 4)
            ' Bytes 4 and 5 of table 1 hold the rate big-endian, so 1 and 44 give 1 * 256 + 44 =
            ' 300.
            N4_Tables(1)(4) = 1 : N4_Tables(1)(5) = 44
            Dim lgr As New LGRFile
            lgr.PopulateFromLogger_N4("1234")
            ' Restoring the tables leaves the program matching the logger again. Loading the file
            ' is then a real change that the state file can show.
            N4_Tables(6) = scratch : N4_Tables(1) = outlet
            Assert.True(lgr.SaveToFile(Path.Combine(Dir, "site.n4c"), True))
            Options.CurrentOptions.ConfigFileDir = Dir
            Options.SessionConfigFileDir = Dir
            WhenDialogOpens(Of ConfigureForm_N4)(
                Sub(d)
                    d.FilesListBox.SelectedItem = "site.n4c"
                    ' The OK answers the message box raised by Load. The reset dialog that follows
                    ' is cancelled so that only the file's settings are written.
                    WhenMessageBoxOpens(DialogResult.OK)
                    WhenDialogOpens(Of ResetLoggerForm_N4)(Sub(r) r.Cancel_Button.PerformClick())
                    d.LoadButton.PerformClick()
                End Sub)
            f.LoadConfigFileToolStripMenuItem.PerformClick()
            PumpUntilState(6, Function(t) Text(t, 4, 24) = "Loaded from an N4C file.", "scratchpad from the file")
            PumpUntilState(1, Function(t) t(4) * 256 + t(5) = 300, "rate from the file")
        Finally
            EndN4(f)
        End Try
    End Sub

    ' ---------- J23 Reset an N4 logger, clearing the profiles ----------

    <Fact>
    Public Sub ResetBringsBackStoredIdAndClearsProfiles()
        Dim f = StartN4()
        Try
            ' The ID is changed away from 1234 first so that the reset's return to the stored ID
            ' can be seen.
            f.N4_LoggerUnitID_NUD.Value = 4321
            PumpUntilState(0, Function(t) t(4) * 256 + t(5) = 4321, "unit ID changed")
            WhenDialogOpens(Of ResetLoggerForm_N4)(
                Sub(d)
                    d.ClearProfilesCheckBox.Checked = True
                    d.OK_Button.PerformClick()
                End Sub)
            f.ResetToolStripMenuItem.PerformClick()
            ' Every byte of table 7 from the Profile offset to the end must be zero once profiles
            ' are cleared.
            PumpUntilState(7, Function(t) t.Skip(N4_PressureControl.Profile).All(Function(b) b = 0), "profiles cleared")
            ' After the reset the program must log on again, show ID 1234 and finish its queued
            ' requests.
            PumpUntil(Function() Comms.LoggerAttached AndAlso f.N4_LoggerUnitID_NUD.Value = 1234 AndAlso Queues.CQRequests.Count = 0, "logged on again with the stored ID")
            Assert.Equal(1234, StateTable(0)(4) * 256 + StateTable(0)(5))
        Finally
            EndN4(f)
        End Try
    End Sub

    ' ---------- J27 Firmware update ----------

    <Fact>
    Public Sub FirmwareUpdateWritesAndInstallsTheImage()
        Dim f = StartN4()
        Try
            Dim image(999) As Byte
            ' Seed 7 makes the 1000-byte image the same on every run.
            Call New Random(7).NextBytes(image)
            Dim fwfile = Path.Combine(Dir, "em.bin")
            File.WriteAllBytes(fwfile, image)
            ' Setting the last firmware file name gives the dialog this file to offer.
            Options.LastFirmwareFileName = fwfile
            Dim status As String = Nothing
            WhenDialogOpens(Of FirmwareUpdateForm_N4)(
                Sub(d) WhenTrue(Function() d.UpdateButton.Enabled AndAlso d.EMInfoLabel.Text.StartsWith("EM:"),
                                Sub()
                                    WhenMessageBoxOpens(DialogResult.OK)
                                    d.UpdateButton.PerformClick()
                                    WhenTrue(Function() d.StatusLabel.Text.StartsWith("Firmware installed"),
                                             Sub()
                                                 status = d.StatusLabel.Text
                                                 d.Close()
                                             End Sub)
                                End Sub))
            f.FirmwareUpdateToolStripMenuItem.PerformClick()
            Assert.Contains("2.11", status)
            ' The image must appear in table 83 starting at offset 23, all 1000 bytes in order.
            Assert.Equal(image, StateTable(83).Skip(23).Take(1000))
            Assert.Equal(11, StateTable(15)(6))
        Finally
            EndN4(f)
        End Try
    End Sub

    ' ---------- J34 Hardware build (licensed) ----------

    <Fact>
    Public Sub HardwareBuildWritesTheEmIdentity()
        ' The licence bit for hardware build is ORed into both option lists inside StartN4, which
        ' is what makes the menu item usable.
        Dim f = StartN4(licensed:=CULng(Options.Options2.HWBuild))
        Try
            Dim seenImei As String = Nothing
            Dim result As DialogResult
            WhenDialogOpens(Of HardwareBuildForm_N4)(
                Sub(d)
                    ' The dialog result is captured on FormClosed because the form object is no
                    ' longer useful once the click below returns.
                    AddHandler d.FormClosed, Sub() result = d.DialogResult
                    WhenTrue(Function() d.SaveButton.Enabled,
                             Sub()
                                 seenImei = d.IMEITextBox.Text
                                 d.IMEITextBox.Text = "490154203237518"
                                 WhenMessageBoxOpens(DialogResult.OK)
                                 d.SaveButton.PerformClick()
                             End Sub)
                End Sub)
            f.HardwareBuildToolStripMenuItem.PerformClick()
            ' The IMEI shown on opening is the one the logger reported.
            Assert.Equal("356938035643809", seenImei)
            Assert.Equal(DialogResult.OK, result)
            ' The new IMEI must sit in table 15 as a 16-byte field starting at offset 26.
            PumpUntilState(15, Function(t) Text(t, 26, 16) = "490154203237518", "identity in the EM settings")
        Finally
            EndN4(f)
        End Try
    End Sub

    ' ---------- J45 Digital outputs / valves ----------

    <Fact>
    Public Sub DigitalOutputsSwitchAndRestoreOnClose()
        Dim f = StartN4()
        Try
            ' The starting values are chosen so the assertions fail if the dialog handler never
            ' runs.
            Dim during As Integer = -1, third As Boolean = True
            WhenDialogOpens(Of DigitalOutputsValvesForm_N4)(
                Sub(d) WhenTrue(Function() d.Output2CheckBox.Enabled,
                                Sub()
                                    third = d.Output3CheckBox.Visible
                                    d.Output2CheckBox.Checked = True
                                    ' Checking Output 2 must set table 64 byte &HB to 2. The
                                    ' dialog is closed only after that is seen.
                                    WhenTrue(Function() StateTable(64)(&HB) = 2,
                                             Sub()
                                                 during = StateTable(64)(&HB)
                                                 d.Close()
                                             End Sub)
                                End Sub))
            f.DigitalOutputsValvesToolStripMenuItem.PerformClick()
            Assert.False(third, "the logger has two outputs")
            Assert.Equal(2, during)
            ' Closing the dialog must switch the outputs back, returning byte &HB to 0.
            PumpUntilState(64, Function(t) t(&HB) = 0, "outputs restored")
        Finally
            EndN4(f)
        End Try
    End Sub

    ' ---------- J46 Show tables ----------

    <Fact>
    Public Sub ShowTablesListsTheScannedTablesInHex()
        Dim f = StartN4()
        Try
            Dim items As String = Nothing, hex As String = Nothing
            WhenDialogOpens(Of ShowTablesForm_N4)(
                Sub(d)
                    items = String.Join("|", d.TablesListBox.Items.Cast(Of Object))
                    ' Selecting the entry that starts with "6: " makes the hex box show table 6.
                    d.TablesListBox.SelectedIndex = d.TablesListBox.Items.Cast(Of Object).ToList.FindIndex(Function(o) CStr(o).StartsWith("6: "))
                    hex = d.HexTextBox.Text
                    d.Close()
                End Sub)
            f.ShowTablesToolStripMenuItem.PerformClick()
            Assert.Contains("0: ", items)
            Assert.Contains("7: ", items)
            Assert.Contains("0000  06 00 CC 21 4E 34 20 73", hex)
            ' The hex view must also carry readable text from table 6, not only hex bytes.
            Assert.Contains("stand-in", hex)
        Finally
            EndN4(f)
        End Try
    End Sub

    ' ---------- Rules the N4 jobs rest on ----------

    ''' <summary>Start is refused while data is present: after Stop only Clear data is offered, and clearing re-enables Start.</summary>
    <Fact>
    Public Sub StopThenStartNeedsTheDataClearedFirst()
        Dim f = StartN4()
        Try
            ShowTab(f, f.N4_GeneralTab)
            ' The logger is logging after an ordinary StartN4, so this click stops it.
            f.N4_StartStopButton.PerformClick()
            PumpUntil(Function() Not Comms.Logging AndAlso f.N4_ClearDataButton.Enabled, "stopped, data left")
            Assert.False(f.N4_StartStopButton.Enabled)
            PumpUntilState(0, Function(t) t(22) = 0, "logger stopped")
            f.N4_ClearDataButton.PerformClick()
            PumpUntil(Function() f.N4_StartStopButton.Enabled AndAlso Not f.N4_ClearDataButton.Enabled, "data cleared")
            ' Clearing returns table 1's end pointer to 38, which leaves the record area empty.
            PumpUntilState(1, Function(t) t(10) * 256 + t(11) = 38, "records cleared")
        Finally
            EndN4(f)
        End Try
    End Sub

    ''' <summary>Load CFG/N4C while logging: answering Yes stops the N4 logger before the file dialog opens.</summary>
    <Fact>
    Public Sub LoadConfigWhileLoggingStopsTheLoggerFirst()
        Dim f = StartN4()
        Try
            Options.CurrentOptions.ConfigFileDir = Dir
            Options.SessionConfigFileDir = Dir
            Dim seen As String = Nothing, stopped As Boolean
            ' The message text is captured so the test can check that it warns about configuring
            ' while logging.
            WhenMessageBoxOpens(DialogResult.Yes, Sub(t) seen = t)
            WhenDialogOpens(Of ConfigureForm_N4)(
                Sub(d) WhenTrue(Function() StateTable(0)(22) = 0,
                                Sub()
                                    stopped = Not Comms.Logging AndAlso StateTable(0)(22) = 0
                                    d.Close()
                                End Sub))
            f.LoadConfigFileToolStripMenuItem.PerformClick()
            Assert.Contains("cannot be configured while it is logging", seen)
            Assert.True(stopped)
        Finally
            EndN4(f)
        End Try
    End Sub

    ' ---------- stand-in and session ----------

    Private Dir As String
    Private SocatProc As Process
    Private N4Proc As Process

    ''' <summary>
    ''' The logger script saves its tables and values to this JSON file, and every state check reads
    ''' it.
    ''' </summary>
    Private ReadOnly Property StateFile As String
        Get
            Return Path.Combine(Dir, "state.json")
        End Get
    End Property

    Private Sub StartStandIn(args As String)
        ' Each test gets its own temp directory, named with the first 8 hex digits of a new GUID,
        ' so parallel or leftover runs do not share pty links or state.
        Dir = Path.Combine(Path.GetTempPath(), "n4t-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        IO.Directory.CreateDirectory(Dir)
        ' socat makes a raw pty pair with echo off. The program opens the pc link and the script
        ' opens the dev link.
        SocatProc = Process.Start(New ProcessStartInfo("socat", $"pty,raw,echo=0,link={Dir}/pc pty,raw,echo=0,link={Dir}/dev") With {.UseShellExecute = False})
        ' The script is started only after both links exist, so it never tries to open a missing
        ' path.
        PumpUntil(Function() File.Exists(Dir & "/pc") AndAlso File.Exists(Dir & "/dev"), "pty links")
        ' The script is found five directories above the test's base directory.
        Dim script = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/N4Logger/n4logger.py"))
        N4Proc = Process.Start(New ProcessStartInfo("python3", $"""{script}"" {Dir}/dev --state {StateFile} {args}") With {.UseShellExecute = False})
    End Sub

    Private Sub StopStandIn()
        If N4Proc IsNot Nothing Then
            ' SIGINT lets the stand-in save its state before it ends.
            If Not N4Proc.HasExited Then Process.Start("kill", "-INT " & N4Proc.Id).WaitForExit()
            ' The process is allowed 5 seconds to finish saving, and is killed only if it has not
            ' exited by then.
            If Not N4Proc.WaitForExit(5000) Then N4Proc.Kill()
            N4Proc.Dispose()
            N4Proc = Nothing
        End If
        If SocatProc IsNot Nothing Then
            ' socat holds no state of its own, so it is killed outright.
            If Not SocatProc.HasExited Then SocatProc.Kill()
            SocatProc.WaitForExit(5000)
            SocatProc.Dispose()
            SocatProc = Nothing
        End If
    End Sub

    ''' <summary>Starts the stand-in and the main window, and logs on through the N4 fallback.</summary>
    Private Function StartN4(Optional args As String = "", Optional licensed As ULong = 0) As Form1
        StartStandIn(args)
        Dim f = StartMainWindow()
        With Options.CurrentOptions
            ' The &H80 bit and any extra licence bits are ORed in, which leaves bits already set
            ' untouched.
            .LicensedOptions = .LicensedOptions Or &H80UL Or licensed
            .OptionsList2 = .OptionsList2 Or &H80UL Or licensed
            .OptionsList1 = .OptionsList1 Or 2
            ' The program uses the pc end of the pty pair.
            .PortName = Dir & "/pc"
            .CommsTimeout = 59
        End With
        ' Menus depend on the option lists, so they are refreshed after those lists change.
        UpdateMenus(f)
        Comms.StartComms(True)
        ' Logon counts as done only when the N4 General tab has been added, which shows that the
        ' N4 protocol is in use.
        PumpUntil(Function() Comms.LoggerAttached AndAlso f.MainTabControl.TabPages.Contains(f.N4_GeneralTab), "logon to the N4 stand-in")
        PumpUntil(Function() f.ShowTablesToolStripMenuItem.Enabled AndAlso Queues.CQRequests.Count = 0, "table scan done")
        Return f
    End Function

    ''' <summary>
    ''' The nested Try stops the processes even if closing the window throws. A failed delete of the
    ''' directory is ignored so it cannot hide the test's own result.
    ''' </summary>
    Private Sub EndN4(f As Form1)
        Try
            CloseMainWindow(f)
        Finally
            StopStandIn()
            Try
                IO.Directory.Delete(Dir, True)
            Catch
            End Try
        End Try
    End Sub

    Private Shared Sub ShowTab(f As Form1, tab As TabPage)
        ' If the tab is already selected, the selection first moves to index 0 or 1. Selecting it
        ' again then counts as a real change.
        If f.MainTabControl.SelectedTab Is tab Then f.MainTabControl.SelectedIndex = If(f.MainTabControl.SelectedIndex = 0, 1, 0)
        f.MainTabControl.SelectedTab = tab
        ' The failure message includes the tab control's visibility and current tab to help
        ' explain a timeout.
        PumpUntil(Function() tab.Visible, tab.Name & " shown (" & f.MainTabControl.Visible & ", " & f.MainTabControl.SelectedTab.Name & ")")
    End Sub

    Private Shared Sub UpdateMenus(f As Form1)
        ' UpdateMenusOnOptions is private to Form1, so it is reached by reflection.
        GetType(Form1).GetMethod("UpdateMenusOnOptions", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
    End Sub

    Private Function StateValue(name As String) As Double
        ' The regex takes the number after "name": in the JSON and parses it with the invariant
        ' culture. For example, "clock_off": -2.5 gives -2.5 whatever the machine's decimal
        ' separator.
        Return Double.Parse(Regex.Match(File.ReadAllText(StateFile), """" & name & """: ([-0-9.e+]+)").Groups(1).Value, Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Shared Function Text(t As Byte(), start As Integer, size As Integer) As String
        ' Fields are fixed-size ASCII with NUL padding, so trailing NULs are trimmed before
        ' comparing.
        Return System.Text.Encoding.ASCII.GetString(t, start, size).TrimEnd(ChrW(0))
    End Function

    ''' <summary>Table n as the stand-in last saved it.</summary>
    Private Function StateTable(n As Integer) As Byte()
        ' The lazy match finds the first "n": "..." entry after "t":. The quote before n stops
        ' table 1 from matching key "11". The captured Base64 is decoded to the raw table bytes.
        Dim m = Regex.Match(File.ReadAllText(StateFile), """t"":.*?""" & n & """: ""([^""]*)""")
        Return Convert.FromBase64String(m.Groups(1).Value)
    End Function

    ''' <summary>Waits until the stand-in's saved table n meets cond.</summary>
    Private Sub PumpUntilState(n As Integer, cond As Func(Of Byte(), Boolean), what As String)
        ' The state file may not exist yet, so it is checked before being read. The condition is
        ' tried again on each pump until it holds.
        PumpUntil(Function() File.Exists(StateFile) AndAlso cond(StateTable(n)), what)
    End Sub
End Class
