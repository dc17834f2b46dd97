''' <summary>J60, J62, J64, J65: the C4 tab pages of the main window, against the built-in simulator.</summary>
Public Class TabJobsTests

    ''' <summary>Runs the simulator and gives the simulated logger a notepad (lines end with CR, from its start pointer).</summary>
    Private Shared Sub RunSimulatorWithNotepad(f As Form1, ParamArray lines As String())
        ' Starts the simulator only if it is not already running, so the notepad lands in the
        ' memory of the session the test connects to.
        If Not Simulator_C4.Simu_Running Then f.SimulatorRunToolStripMenuItem.PerformClick()
        ' The start address is stored high byte first: bytes 1 and &H20 at &H1BE and &H1BF give
        ' 288.
        Dim a As Integer = Simulator_C4.Simu_Memory(&H1BE) * 256 + Simulator_C4.Simu_Memory(&H1BF)
        ' Lines are joined with CR and one more CR ends the last line. So {"A","B"} becomes A, CR,
        ' B, CR: four bytes, each stored as its character code.
        For Each ch As Char In String.Join(vbCr, lines) & vbCr
            Simulator_C4.Simu_Memory(a) = AscW(ch)
            a += 1
        Next
        ' The address just past the text goes into &HD7/&HD8, high byte first. If the text ends at
        ' 300, this writes 1 and 44.
        Simulator_C4.Simu_Memory(&HD7) = a >> 8
        Simulator_C4.Simu_Memory(&HD8) = a And 255
    End Sub

    Private Shared ReadOnly TestNotepad As String() = {"TEST SITE", "Site name:\ABC                \Job:\J1        \", "Flow\", "\"}

    ''' <summary>A key press arriving at the focused tab control.</summary>
    Private Shared Sub PressKey(f As Form1, key As Keys)
        ' OnKeyDown is protected, so it is found on Control by reflection. Invoking it on the tab
        ' control runs the form's key handling as a real key press would, with no keyboard or
        ' focus needed.
        Dim onKeyDown = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        onKeyDown.Invoke(f.MainTabControl, New Object() {New KeyEventArgs(key)})
        ' WaitIdle lets the work the key started finish before the caller asserts.
        WaitIdle()
    End Sub

    ''' <summary>Runs the simulator with the given channel types (memory 80 + 2 x channel, as a Logger Info file sets them).</summary>
    Private Shared Sub RunSimulatorWithChannels(f As Form1, ParamArray types As Logger_C4_Protocol.ChType())
        If Not Simulator_C4.Simu_Running Then f.SimulatorRunToolStripMenuItem.PerformClick()
        ' Channel i's type byte sits at 80 + 2i: channel 1 at 80, channel 2 at 82. With no types
        ' passed, the loop does nothing and only the simulator is started.
        For i = 0 To types.Length - 1
            Simulator_C4.Simu_Memory(80 + i * 2) = CByte(types(i))
        Next
    End Sub

    ''' <summary>J64: Set Clock writes the PC time; Start (StartLoggingForm) and Stop (StopLoggingForm) recording.</summary>
    <Fact>
    Public Sub GeneralTabSetsClockAndStartsAndStopsRecording()
        Dim f = StartMainWindow()
        Try
            SetSimulator(f, "C440")
            RunSimulatorWithChannels(f, Logger_C4_Protocol.ChType.Voltage_LoRes)
            Simulator_C4.Simu_Memory(&H40) = 1 : Simulator_C4.Simu_Memory(&H61) = 15 : Simulator_C4.Simu_Memory(&H62) = 1   ' logs every 15 minutes, as a configured channel does (no zero period)
            ConnectToSimulator(f)
            ' The year byte at &H4006 starts at 0, so the wait below can tell when Set Clock has
            ' written it.
            Assert.Equal(0, Simulator_C4.Simu_Memory(&H4006))
            ' The click is made only once the button reports Enabled, since PerformClick has no
            ' effect on a disabled button.
            PumpUntil(Function() f.SetClockButton.Enabled, "Set Clock enabled")
            ShowTab(f, f.C4_GeneralTab)
            f.SetClockButton.PerformClick()
            PumpUntil(Function() Simulator_C4.Simu_Memory(&H4006) <> 0, "clock read back")
            ' Byte &H4006 holds the two-digit year, which is the PC's year Mod 100.
            Assert.Equal(Subroutines.GetClock().Year Mod 100, CInt(Simulator_C4.Simu_Memory(&H4006)))
            ' The simulator's own clock is a non-public Shared field named Clock. It is read by
            ' reflection to check that the full year was set there too.
            Assert.Equal(Subroutines.GetClock().Year, CDate(GetType(Simulator_C4).GetField("Clock", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)).Year)

            Dim seen = ""
            ' Both handlers are registered before the click, because the click opens the message
            ' box and then the StartLoggingForm modally and does not return until they close.
            WhenMessageBoxOpens(DialogResult.No, Sub(t) seen = t)   ' regular remote comms is off: carry on
            WhenDialogOpens(Of StartLoggingForm)(Sub(d) d.OK_Button.PerformClick())
            f.StartStopButton.PerformClick()
            ' The test reads bit 0 of &H60 as the simulator's logging flag.
            PumpUntil(Function() (Simulator_C4.Simu_Memory(&H60) And 1) = 1, "simulator logging")
            Assert.StartsWith("Regular remote comms is not enabled", seen)
            ' Waits for both the label and the enabled state, so the next click lands on a live
            ' Stop Logging button.
            PumpUntil(Function() f.StartStopButton.Text = "Stop Logging" AndAlso f.StartStopButton.Enabled, "Stop Logging offered")

            WhenDialogOpens(Of StopLoggingForm)(Sub(d)
                                                     ' Both options are cleared so that stopping only
                                                     ' ends recording, with no data sent and no
                                                     ' decommissioning.
                                                     d.SendLatestDataCheckBox.Checked = False
                                                     d.DecommissionCheckBox.Checked = False
                                                     d.OK_Button.PerformClick()
                                                 End Sub)
            f.StartStopButton.PerformClick()
            PumpUntil(Function() (Simulator_C4.Simu_Memory(&H60) And 1) = 0, "simulator stopped")
        Finally
            CloseAndResetSimulator(f)
        End Try
    End Sub

    ''' <summary>J65: edit a notepad field, Save writes it to the logger; edit menu Select All + Delete, then Undo.</summary>
    <Fact>
    Public Sub GeneralTabNotepadEditSaveUndoAndEditMenu()
        Dim f = StartMainWindow()
        Try
            SetSimulator(f, "C401")
            RunSimulatorWithNotepad(f, TestNotepad)
            ConnectToSimulator(f)
            ShowTab(f, f.C4_GeneralTab)
            Dim tb = f.NpMainValueTextBox1
            ' The field shows the value between the backslashes without its trailing padding.
            Assert.Equal("ABC", tb.Text)
            ' Save appears only once the text differs from the logger's value.
            Assert.False(f.NpSaveButton.Visible)
            tb.Text = "XYZ"
            Assert.True(f.NpSaveButton.Visible)
            f.NpSaveButton.PerformClick()
            ' The new value is written back padded to the field's width: "XYZ" keeps the same
            ' trailing spaces that followed "ABC".
            PumpUntil(Function() SimulatorNotepad().Contains("Site name:\XYZ                \Job:"), "notepad line 2 saved")
            ' After the save the text equals the logger's copy again, so Save hides.
            Assert.False(f.NpSaveButton.Visible)

            ' Delete is disabled while nothing is selected. After Select All the menu is closed
            ' and reopened, so its items' enabled states are taken again for the new selection.
            OpenContextMenu(f.TextBoxContextMenuStrip, tb)
            Assert.False(f.TBDeleteToolStripMenuItem.Enabled)
            f.TBSelectAllToolStripMenuItem.PerformClick()
            f.TextBoxContextMenuStrip.Close()
            OpenContextMenu(f.TextBoxContextMenuStrip, tb)
            Assert.True(f.TBDeleteToolStripMenuItem.Enabled)
            f.TBDeleteToolStripMenuItem.PerformClick()
            f.TextBoxContextMenuStrip.Close()
            ' Deleting the whole selection empties the field, which counts as an edit and shows
            ' Undo.
            Assert.Equal("", tb.Text)
            Assert.True(f.NpUndoButton.Visible)
            ' Undo puts back the value last saved to the logger, "XYZ", not the original "ABC".
            ' Because that matches the logger, Save hides again.
            f.NpUndoButton.PerformClick()
            Assert.Equal("XYZ", tb.Text)
            Assert.False(f.NpSaveButton.Visible)
        Finally
            CloseAndResetSimulator(f)
        End Try
    End Sub

    ''' <summary>J62 Alt+2 selects the second tab; J60 F10 switches channel 1's measurand between notepad and raw scaling.</summary>
    <Fact>
    Public Sub AltDigitSelectsTabAndF10TogglesRawScaling()
        Dim f = StartMainWindow()
        ' Raw display starts off, so the first F10 is known to turn it on and the second to turn
        ' it off.
        Options.CurrentOptions.RawDisplayMode = False
        Try
            SetSimulator(f, "C401")
            ' The notepad's last line gives channel 1 the measurand "Level".
            RunSimulatorWithNotepad(f, "TEST SITE", "Site name:\ABC\", "Flow\", "Measurand\Level\")
            ConnectToSimulator(f)
            ' Alt with digit 2 selects the second tab, the channels tab.
            PressKey(f, Keys.Alt Or Keys.D2)
            Assert.Same(f.C4_ChannelsTab, f.MainTabControl.SelectedTab)
            ' Measurand index 0 is channel 1.
            Assert.Equal("Level", Logger_C4_Protocol.C4_GetMeasurand(0))
            PressKey(f, Keys.F10)
            Assert.True(Options.CurrentOptions.RawDisplayMode)
            ' In raw mode the measurand becomes a text starting "Ch.1: " instead of the notepad's
            ' value.
            Assert.StartsWith("Ch.1: ", Logger_C4_Protocol.C4_GetMeasurand(0))
            PressKey(f, Keys.F10)
            Assert.Equal("Level", Logger_C4_Protocol.C4_GetMeasurand(0))
        Finally
            CloseAndResetSimulator(f)
        End Try
    End Sub

    ''' <summary>J66: the location service's fix goes into the notepad's GPS LOC field and is saved; Show Map opens the URL filled with it.</summary>
    <Fact>
    Public Sub GeneralTabRecordsGpsLocationAndShowsMap()
        ' The location fix is taken from this variable. Its first two numbers come back in the
        ' latitude and longitude labels with six decimals.
        Environment.SetEnvironmentVariable("DRAMENEX_LOCATION", "51.5,-0.125,8")
        ' A per-run directory under the temp path holds the browser script and the file it writes.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "dnmap" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        ' xdg-open hands the URL to $BROWSER: a stand-in records it
        Dim browser = IO.Path.Combine(dir, "browser"), opened = IO.Path.Combine(dir, "opened.txt")
        ' The script writes its first argument, with no newline, to opened.txt, so the test can
        ' compare the exact URL.
        IO.File.WriteAllText(browser, "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > """ & opened & """" & vbLf)
        ' The script has to be executable to be run as a program.
        Process.Start("chmod", "+x " & browser).WaitForExit()
        ' setenv with 1 as its last argument overwrites any existing BROWSER value.
        setenv("BROWSER", browser, 1)
        Dim f0 = StartMainWindow(Options.Options1.SimuMenu Or Options.Options1.DiagMenu Or Options.Options1.GPSLocation)
        ' The map URL is remembered before the options are saved, so the Finally can put it back.
        Dim savedUrl = Options.CurrentOptions.ShowMapURL
        Options.SaveOptions(Options.SaveOptionsMasks.Misc)   ' as chosen in Options, then the program is restarted
        CloseMainWindow(f0)
        ' keepStoredOptions makes the new window start from the options just saved, which include
        ' GPS location.
        Dim f = StartMainWindow(keepStoredOptions:=True)
        Try
            SetSimulator(f, "C401")
            RunSimulatorWithNotepad(f, "TEST SITE", "Site name:\ABC\Job:\J1", "Flow\", "\")
            ConnectToSimulator(f)
            ShowTab(f, f.C4_GeneralTab)
            ' The labels show the fix to six decimals: 51.5 becomes 51.500000.
            Assert.Equal("51.500000", f.LatitudeLabel.Text)
            Assert.Equal("-0.125000", f.LongitudeLabel.Text)
            ' Recording the location only edits the notepad, so Save appears and nothing reaches
            ' the logger until it is clicked.
            f.RecordGPSLocButton.PerformClick()
            Assert.True(f.NpSaveButton.Visible)
            f.NpSaveButton.PerformClick()
            PumpUntil(Function() SimulatorNotepad().Contains("Site name:\ABC\Job:\J1\?GPS LOC:\51.500000 -0.125000"), "GPS LOC saved to the logger")

            ' %LT and %LN in the template are replaced by the latitude and longitude label texts.
            Options.CurrentOptions.ShowMapURL = "https://maps.example/?q=%LT,%LN"
            f.ShowMapButton.PerformClick()
            ' Waits for a non-empty file, since the file can exist before the script has finished
            ' writing it.
            PumpUntil(Function() IO.File.Exists(opened) AndAlso IO.File.ReadAllText(opened) <> "", "map URL handed to the browser")
            Assert.Equal("https://maps.example/?q=51.500000,-0.125000", IO.File.ReadAllText(opened))
        Finally
            setenv("BROWSER", "", 1)
            Options.CurrentOptions.ShowMapURL = savedUrl
            ' Only the GPS location bit is cleared from OptionsList1 before the misc options are
            ' saved, so the next test does not start with it.
            Options.CurrentOptions.OptionsList1 = Options.CurrentOptions.OptionsList1 And Not CULng(Options.Options1.GPSLocation)
            Options.SaveOptions(Options.SaveOptionsMasks.Misc)
            Environment.SetEnvironmentVariable("DRAMENEX_LOCATION", Nothing)
            CloseAndResetSimulator(f)
            ' The recursive delete removes the script and its output file.
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ''' <summary>J67: time-base value/unit and Edit channel (EditChannelForm period) are written to the logger; Copy All copies the list.</summary>
    <Fact>
    Public Sub ChannelsTabSetsTimebaseEditsChannelAndCopies()
        Dim f = StartMainWindow()
        Try
            SetSimulator(f, "C440")
            RunSimulatorWithChannels(f, Logger_C4_Protocol.ChType.Voltage_LoRes, Logger_C4_Protocol.ChType.Count)
            ConnectToSimulator(f)
            ShowTab(f, f.C4_ChannelsTab)
            ' There is one list row per channel type set: voltage and count.
            Assert.Equal(2, f.C4_ChannelsTab_ListView.Items.Count)
            ' The expected byte is read back from the combo's own text, so the test does not
            ' depend on what index 3 holds.
            f.TimebaseValueComboBox.SelectedIndex = 3
            Dim tb = CByte(f.TimebaseValueComboBox.Text)
            f.TimebaseUnitComboBox.SelectedItem = "minutes"
            ' The value goes to byte 97 and the unit to byte 98; the test expects 1 there for
            ' minutes.
            PumpUntil(Function() Simulator_C4.Simu_Memory(97) = tb AndAlso Simulator_C4.Simu_Memory(98) = 1, "time-base written")

            SelectRow(f.C4_ChannelsTab_ListView, 0)
            ' Selecting a row enables the per-channel buttons, checked here through Live input.
            Assert.True(f.CTabLiveInputButton.Enabled)
            ' The handler is registered before the click, since Edit channel opens the dialog
            ' modally.
            WhenDialogOpens(Of EditChannelForm)(Sub(d)
                                                    d.PeriodNUD.Value = 7
                                                    d.OK_Button.PerformClick()
                                                End Sub)
            f.CTabEditChannelButton.PerformClick()
            ' Channel 1's period is written to byte 64.
            PumpUntil(Function() Simulator_C4.Simu_Memory(64) = 7, "channel 1 period written")

            f.CTabCopyAllContextMenuItem.PerformClick()
            ' Copy All leaves one line per channel on the clipboard, such as "Ch.1: Voltage".
            Dim copied = Clipboard.GetText()
            Assert.Contains("Ch.1: Voltage", copied)
            Assert.Contains("Ch.2: Count", copied)
        Finally
            CloseAndResetSimulator(f)
        End Try
    End Sub

    ''' <summary>J68: Alarms tab > Edit channel > AlarmSettingsForm: enable the high threshold, change it, Save.</summary>
    <Fact>
    Public Sub AlarmsTabEditsChannelThreshold()
        Dim f = StartMainWindow()
        Try
            SetSimulator(f, "C440")
            RunSimulatorWithChannels(f, Logger_C4_Protocol.ChType.Voltage_LoRes)
            ConnectToSimulator(f)
            ShowTab(f, f.C4_AlarmsTab)
            ' The first row is channel 1, the voltage channel.
            SelectRow(f.AlarmsTabListView, 0)
            WhenDialogOpens(Of AlarmSettingsForm)(Sub(d)
                                                      d.ThresholdHighEnableCheckBox.Checked = True
                                                      d.ThresholdHighNUD.Value = 1.5D
                                                      d.SaveButton.PerformClick()
                                                  End Sub)
            f.ATabEditChannelButton.PerformClick()
            ' The test reads bit 1 (value 2) of byte 513 as the high-threshold enable.
            PumpUntil(Function() (Simulator_C4.Simu_Memory(513) And 2) = 2, "high threshold enabled in the logger")
            ' The threshold is the 16-bit value at 528/529, high byte first.
            PumpUntil(Function() Simulator_C4.Simu_Memory(528) * 256 + Simulator_C4.Simu_Memory(529) <> 0, "high threshold written")
            ' Comparing with the program's own memory image checks that the simulator holds
            ' exactly what the program encoded, without hard-coding the scaling.
            Assert.Equal(Logger_C4_Protocol.C4_Memory(528) * 256 + Logger_C4_Protocol.C4_Memory(529), Simulator_C4.Simu_Memory(528) * 256 + Simulator_C4.Simu_Memory(529))
            ' The row shows the threshold with two decimals and the channel's unit: 1.5 becomes
            ' "1.50 Volts".
            Assert.Equal("1.50 Volts", f.AlarmsTabListView.Items(0).SubItems(1).Text.Trim())
        Finally
            CloseAndResetSimulator(f)
        End Try
    End Sub

    ''' <summary>J69: Index tab > Edit values, a new index for the count channel, Save writes its offset.</summary>
    <Fact>
    Public Sub IndexTabEditsIndexValue()
        Dim f = StartMainWindow()
        Try
            SetSimulator(f, "C440")
            RunSimulatorWithChannels(f, Logger_C4_Protocol.ChType.Voltage_LoRes, Logger_C4_Protocol.ChType.Count)
            ConnectToSimulator(f)
            ShowTab(f, f.C4_IndexTab)
            ' Edit values makes Index2TextBox, the count channel's box, visible for typing.
            f.ITabEditValuesButton.PerformClick()
            f.IndexEnterTimer.Enabled = False   ' its tick calls user32 HideCaret, which Mono lacks
            Assert.True(f.Index2TextBox.Visible)
            f.Index2TextBox.Text = "123"
            f.ITabSaveButton.PerformClick()
            ' The new index is stored as an offset at byte 64980; 123 fits in that single byte.
            PumpUntil(Function() Simulator_C4.Simu_Memory(64980) = 123, "index offset written")
            ' The first list row shows the new value.
            Assert.Contains("123", f.IndexTabListView.Items(0).SubItems(1).Text)
        Finally
            CloseAndResetSimulator(f)
        End Try
    End Sub

    ''' <summary>J70: Remote comms: a data-call number typed in is written to the logger.</summary>
    <Fact>
    Public Sub RemoteCommsTabWritesDataCallNumber()
        Dim f = StartMainWindow()
        Try
            SetSimulator(f, "C440")
            ConnectToSimulator(f)
            ShowTab(f, f.C4_RemoteCommsTab)
            ' A freshly connected simulator is in CSD mode.
            Assert.Equal("CSD", f.RemoteCommsModeComboBox.Text)
            ' There is no Save click: typing in the box alone leads to the write awaited below.
            f.DataCallNumber1TextBox.Text = "01234567890"
            ' The number is read back as a 16-byte string starting at address 768.
            PumpUntil(Function() SimulatorString(768, 16) = "01234567890", "data-call number written")
        Finally
            CloseAndResetSimulator(f)
        End Try
    End Sub

    ''' <summary>J71: the Power tab shows the simulated logger's power state.</summary>
    <Fact>
    Public Sub PowerTabShowsBatteries()
        Dim f = StartMainWindow()
        Try
            SetSimulator(f, "C440")
            ' No types are passed, so this only starts the simulator.
            RunSimulatorWithChannels(f)
            Simulator_C4.Simu_Memory(2790) = &H13   ' external battery: 3 pairs of alkaline cells
            ' The asserted text implies 20 mV per count: 150 gives 3.00V and 125 gives the 2.50V
            ' threshold.
            Simulator_C4.Simu_Memory(2792) = 150
            Simulator_C4.Simu_Memory(2798) = 125
            ConnectToSimulator(f)
            ShowTab(f, f.C4_PowerTab)
            ' The power mode reads internal battery even though an external battery is described.
            Assert.Equal("Internal battery", f.PowerModeLabel.Text)
            Assert.Equal("6 x Alkaline cells, Status: OK, 3.00V, Threshold=2.50V", f.ExtBattLabel.Text)
        Finally
            CloseAndResetSimulator(f)
        End Try
    End Sub

    ''' <summary>J72: enable clocked output 1, set phase 1 start; Test ON switches it on all day, Finish puts the times back.</summary>
    <Fact>
    Public Sub ClockedOutputsTabSetsPhaseAndTestsOutput()
        Dim f = StartMainWindow()
        Try
            SetSimulator(f, "C440", "UNIV8CH")
            ConnectToSimulator(f)
            ShowTab(f, f.C4_ClockedsOutputTab)
            ' The enable box must be usable before it is ticked.
            Assert.True(f.CO1EnableCheckBox.Enabled)
            f.CO1EnableCheckBox.Checked = True
            ' Only the time of day is written; the date part plays no part.
            f.CO1Phase1StartDateTimePicker.Value = New DateTime(2000, 1, 1, 8, 30, 0)
            f.CO1Phase1EndDateTimePicker.Value = New DateTime(2000, 1, 1, 9, 15, 0)
            ' The test expects the enable flag in bit 0 of byte 719. Phase 1 is held as start
            ' hour, start minute, end hour and end minute in bytes 720 to 723.
            PumpUntil(Function() (Simulator_C4.Simu_Memory(719) And 1) = 1 AndAlso Simulator_C4.Simu_Memory(720) = 8 AndAlso Simulator_C4.Simu_Memory(723) = 15, "CO1 enabled with phase 1")

            f.CO1TestONButton.PerformClick()
            ' Test ON widens phase 1 to the whole day: start hour 0, end 23:59.
            PumpUntil(Function() Simulator_C4.Simu_Memory(720) = 0 AndAlso Simulator_C4.Simu_Memory(722) = 23 AndAlso Simulator_C4.Simu_Memory(723) = 59, "output on all day")
            f.CO1TestFinishButton.PerformClick()
            ' Finish restores 08:30 to 09:15, checked through start hour 8, start minute 30 and
            ' end hour 9.
            PumpUntil(Function() Simulator_C4.Simu_Memory(720) = 8 AndAlso Simulator_C4.Simu_Memory(721) = 30 AndAlso Simulator_C4.Simu_Memory(722) = 9, "phase 1 restored")
        Finally
            CloseAndResetSimulator(f)
        End Try
    End Sub

    ''' <summary>J73: Pressure control (R250 with REGULO): Start then Stop control; save the reservoir full scale.</summary>
    <Fact>
    Public Sub PressureControlTabStartsAndStopsControlAndSavesFullScale()
        Dim f = StartMainWindow()
        ' Declared before the Try so the Finally can always read it.
        Dim savedFS = ""
        Try
            SetSimulator(f, "R250", "REGULO")
            RunSimulatorWithChannels(f)
            ' a weekly outlet profile (code 64512 - 10080) while the point count under the weekly flag of byte 259 is 0
            Simulator_C4.Simu_Memory(259) = &H80 : Simulator_C4.Simu_Memory(261) = &HD4 : Simulator_C4.Simu_Memory(262) = &HA0
            ConnectToSimulator(f)
            ' Captured from the options after connecting, for the Finally to restore.
            savedFS = Options.CurrentOptions.ReservoirFullScale
            ShowTab(f, f.C4_PressureControlTab)
            ' ControlModeText gives the combo text for a mode. The weekly profile set above reads
            ' as the time-pressure profile.
            PumpUntil(Function() f.C4_OutletModeComboBox.Text = ControlModeText(ControlMode.TimePressureProfile), "outlet mode read")
            Dim cntflg = Logger_C4_Protocol.CNTFLG
            ' Bit 7 (&H80) of the byte at CNTFLG stays clear until control starts.
            Assert.Equal(0, Simulator_C4.Simu_Memory(cntflg) And &H80)
            ' The button is clicked only once the status reads STANDBY and the button is enabled.
            PumpUntil(Function() f.C4_ControlStatusLabel.Text = "STANDBY" AndAlso f.C4_StartStopControlButton.Enabled, "Start Control offered")
            f.C4_StartStopControlButton.PerformClick()
            PumpUntil(Function() (Simulator_C4.Simu_Memory(cntflg) And &H80) <> 0, "controlling")
            PumpUntil(Function() f.C4_StartStopControlButton.Text = "Stop Control" AndAlso f.C4_StartStopControlButton.Enabled, "Stop Control offered")
            f.C4_StartStopControlButton.PerformClick()
            PumpUntil(Function() (Simulator_C4.Simu_Memory(cntflg) And &H80) = 0, "control stopped")

            ' The settings sub-tab is selected and advanced settings are turned on before the
            ' full-scale combo is changed.
            f.C4_PresConTabControl.SelectedTab = f.C4_PresCon_SettingsTab
            f.C4_AdvancedSettingsCheckBox.Checked = True
            With f.ReservoirFullScaleComboBox
                ' Picks index 2 when the current index is 1, and index 1 otherwise, so the
                ' selection always changes: 1 becomes 2, and 0 or 2 becomes 1.
                .SelectedIndex = If(.SelectedIndex = 1, 2, 1)
            End With
            Dim fs = f.ReservoirFullScaleComboBox.Text
            ' The new text must differ from the stored option, or Save would have no change to
            ' store.
            Assert.NotEqual(savedFS, fs)
            Assert.True(f.SaveFSButton.Enabled)
            f.SaveFSButton.PerformClick()
            ' Save stores the choice in the options at once and disables itself until the next
            ' change.
            Assert.Equal(fs, Options.CurrentOptions.ReservoirFullScale)
            Assert.False(f.SaveFSButton.Enabled)
        Finally
            ' The stored value is put back and saved so later tests see the original full scale.
            Options.CurrentOptions.ReservoirFullScale = savedFS
            Options.SaveOptions(Options.SaveOptionsMasks.ReservoirFullScale)
            CloseAndResetSimulator(f)
        End Try
    End Sub

    ''' <summary>J74: Wi-Fi/NFC: wake by magnet, password and no-connect timeout are written to the logger.</summary>
    <Fact>
    Public Sub WiFiTabWritesWakeSourcesPasswordAndTimeout()
        Dim f = StartMainWindow()
        Try
            SetSimulator(f, "C440")
            ConnectToSimulator(f)
            ShowTab(f, f.C4_WiFiNFCTab)
            ' The magnet box is flipped from whatever the logger had, so a write is always needed.
            Dim magnet = f.WiFiWake_MagnetCheckBox.Checked
            f.WiFiWake_MagnetCheckBox.Checked = Not magnet
            f.WiFiPasswordTextBox.Text = "Secret12"
            ' 30 becomes 31 and any other value becomes 30, so the timeout always changes.
            f.WiFiNoConnectTimeoutNUD.Value = If(f.WiFiNoConnectTimeoutNUD.Value = 30, 31, 30)
            Dim timeout = CByte(f.WiFiNoConnectTimeoutNUD.Value)
            ' All three writes are awaited together: magnet in bit 0 of byte 715, password as a
            ' 16-byte string at 2772, and timeout at byte 2770.
            PumpUntil(Function() (Simulator_C4.Simu_Memory(715) And 1) = If(magnet, 0, 1) AndAlso SimulatorString(2772, 16) = "Secret12" AndAlso Simulator_C4.Simu_Memory(2770) = timeout, "Wi-Fi settings written")
        Finally
            CloseAndResetSimulator(f)
        End Try
    End Sub
End Class
