''' <summary>
''' Diagnostics menu jobs against the built-in C4 simulator: memory test (J40), magnetic sensor (J41),
''' orientation (J42), temperature histogram (J43), water sampling valve (J44), notepad (J47),
''' check configuration (J48), scan data headers (J49).
''' </summary>
Public Class DiagnosticsJobsTests

    ''' <summary>Simulator > Settings: picks the simulated logger version and expansion board (OK rebuilds the simulator).</summary>
    Private Shared Sub SetSimulator(f As Form1, version As String, exp As Logger_C4_Protocol.C4S_EXP)
        ' The answer is queued before the menu click opens the settings form. Any failure inside
        ' it closes the form and is rethrown by ThrowDialogFault.
        WhenOpens(Of SimulatorSettingsForm)(Sub(d)
                                                     d.VersionTextBox.Text = version
                                                     d.ExpansionComboBox.SelectedItem = exp.ToString
                                                     d.OK_Button.PerformClick()
                                                 End Sub)
        f.SimulatorSettingsToolStripMenuItem.PerformClick()
        ThrowDialogFault()
    End Sub

    ''' <summary>Logger > Disconnect, then Simulator > Settings back to the given logger.</summary>
    Private Shared Sub RestoreSimulator(f As Form1, version As String, exp As Logger_C4_Protocol.C4S_EXP)
        ' Waits until the disconnect has completed before changing the settings, so that later
        ' tests get the simulator back with the given version and expansion board.
        If Comms.LoggerAttached Then
            f.DisconnectToolStripMenuItem.PerformClick()
            PumpUntil(Function() Not Comms.LoggerAttached, "disconnected")
        End If
        SetSimulator(f, version, exp)
    End Sub

    <Fact>
    Public Sub J40_MemoryTestWritesReadsAndRestoresEachLocation()
        Dim f = StartMainWindow()
        Try
            ' The memory test menu item is enabled only once the memory size is known, so the wait
            ' comes before the click.
            ConnectToSimulator(f)
            PumpUntil(Function() f.MemoryTestToolStripMenuItem.Enabled, "memory size known")
            Dim result As String = Nothing
            WhenDialogOpens(Of MemoryTestForm)(Sub(d)
                                                  d.StepComboBox.SelectedIndex = d.StepComboBox.Items.Count - 1
                                                  d.StartButton.PerformClick()
                                                  ' The action runs inside the modal dialog.
                                                  ' StartButton being enabled again marks the end of
                                                  ' the test run.
                                                  PumpUntil(Function() d.StartButton.Enabled, "memory test finished")
                                                  result = d.ResultsTextBox.Text
                                                  d.Close()
                                              End Sub)
            f.MemoryTestToolStripMenuItem.PerformClick()
            ' The back-reference \1 requires the tested count to equal the total. "4096 of 4096
            ' locations tested, no errors." passes, while "4095 of 4096" fails.
            Assert.Matches("(\d+) of \1 locations tested, no errors\.", result)
        Finally
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J41_MagneticSensorSeesTheMagnetArriveAndGo()
        Dim f = StartMainWindow()
        Try
            ConnectToSimulator(f)
            PumpUntil(Function() f.MagneticSensorToolStripMenuItem.Enabled, "menu enabled by the logger's reads")
            Dim passed As String = Nothing, changes As String = Nothing
            WhenDialogOpens(Of MagSenseForm)(Sub(d)
                                                ' Answers the next message box with OK and captures
                                                ' its text, then waits inside the dialog until that
                                                ' box has appeared.
                                                WhenMessageBoxOpens(DialogResult.OK, Sub(t) passed = t)
                                                PumpUntil(Function() passed IsNot Nothing, "magnet seen arriving and going")
                                                changes = d.ChangesLabel.Text
                                                d.Close()
                                            End Sub)
            f.MagneticSensorToolStripMenuItem.PerformClick()
            Assert.Contains("arriving and going away", passed)
            ' The changes label must report two changes, one for the magnet arriving and one for
            ' it going.
            Assert.Contains("2 changes seen", changes)
        Finally
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J42_OrientationShowsTheAccelerometerReading()
        Dim f = StartMainWindow()
        ' The current simulator version and expansion are saved so that the Finally block can
        ' restore them after switching to C440.
        Dim version = Options.CurrentOptions.SimuVersion, exp = Options.CurrentOptions.SimuExpansion
        Try
            SetSimulator(f, "C440", exp)   ' a Cello with the full hardware build (accelerometer, temperature bins)
            ConnectToSimulator(f)
            PumpUntil(Function() f.OrientationToolStripMenuItem.Enabled, "menu enabled by the logger's reads")
            Dim x As String = Nothing, readings As String = Nothing
            WhenDialogOpens(Of OrientationForm)(Sub(d)
                                                   PumpUntil(Function() d.ReadingsLabel.Text.Contains("readings"), "accelerometer read")
                                                   x = d.XLabel.Text
                                                   readings = d.ReadingsLabel.Text
                                                   d.Close()
                                               End Sub)
            f.OrientationToolStripMenuItem.PerformClick()
            ' The X reading must carry a sign and two decimals, as in "X: +0.98 g" or "X: -0.05
            ' g".
            Assert.Matches("^X: [+-]\d\.\d\d g$", x)
            Assert.Matches("\|g\| = \d\.\d\d", readings)
        Finally
            RestoreSimulator(f, version, exp)
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J43_TemperatureHistogramReadsTheBins()
        Dim f = StartMainWindow()
        Dim version = Options.CurrentOptions.SimuVersion, exp = Options.CurrentOptions.SimuExpansion
        Try
            SetSimulator(f, "C440", exp)   ' a Cello with the full hardware build (accelerometer, temperature bins)
            ConnectToSimulator(f)
            PumpUntil(Function() f.TempHistToolStripMenuItem.Enabled, "menu enabled by the logger's reads")
            Dim info As String = Nothing
            WhenDialogOpens(Of TempHistForm)(Sub(d)
                                                ' ReadHistogram disables RefreshButton and
                                                ' TempHistRead enables it again, so RefreshButton
                                                ' being enabled marks a finished read.
                                                PumpUntil(Function() d.RefreshButton.Enabled, "histogram read")
                                                info = d.InfoLabel.Text
                                                Assert.True(d.InfoLabel.Right < d.RefreshButton.Left, "the text leaves the button clear")
                                                d.Close()
                                            End Sub)
            f.TempHistToolStripMenuItem.PerformClick()
            ' Either outcome of TempHistRead is accepted, because the test does not set any bin
            ' counts in the simulator.
            Assert.Matches("^(No temperature readings recorded\.|\d+ readings from)", info)
        Finally
            RestoreSimulator(f, version, exp)
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J44_WaterSamplingValveOpensTheValveInTheLogger()
        Dim f = StartMainWindow()
        Dim version = Options.CurrentOptions.SimuVersion, exp = Options.CurrentOptions.SimuExpansion
        Try
            ' Selects the RS485_MODBUS expansion board, whose simulator holds the valve bytes at
            ' &H103 and &H104.
            SetSimulator(f, "C440", Logger_C4_Protocol.C4S_EXP.RS485_MODBUS)
            ConnectToSimulator(f)
            PumpUntil(Function() f.WaterSamplingValveToolStripMenuItem.Enabled, "menu enabled by the logger's reads")
            Dim opened As String = Nothing
            WhenDialogOpens(Of WaterSamplingValveForm)(Sub(d)
                                                          ' OpenValveButton is enabled only after Process has
                                                          ' run and has seen neither the open-request bit nor
                                                          ' the open bit.
                                                          PumpUntil(Function() d.OpenValveButton.Enabled, "valve status read")
                                                          ' A 30 s duration is written as the plain byte 30,
                                                          ' because ValveTimeByte uses the tens-of-seconds
                                                          ' form only above 255 s. The assertion further down
                                                          ' checks that byte.
                                                          d.DurationNUD.Value = 30
                                                          d.OpenValveButton.PerformClick()
                                                          PumpUntil(Function() d.StatusLabel.Text = "Valve open", "valve open")
                                                          opened = d.StatusLabel.Text
                                                          d.CloseValveButton.PerformClick()
                                                          PumpUntil(Function() d.StatusLabel.Text = "Valve closed", "valve closed")
                                                          d.Close()
                                                      End Sub)
            f.WaterSamplingValveToolStripMenuItem.PerformClick()
            Assert.Equal("Valve open", opened)
            Assert.Equal(30, CInt(Simulator_C4.Simu_Memory(&H104)))
            ' &H60 combines the open-request bit (&H20) and the valve-open bit (&H40). After
            ' Close, both must be clear in the simulator's memory.
            Assert.Equal(0, Simulator_C4.Simu_Memory(&H103) And &H60)
        Finally
            RestoreSimulator(f, version, exp)
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J48_CheckConfigurationReportsTheLoggerSetUp()
        Dim f = StartMainWindow()
        Try
            ConnectToSimulator(f)
            PumpUntil(Function() f.CheckConfigurationToolStripMenuItem.Enabled, "menu enabled by the logger's reads")
            Dim first As String = Nothing, second As String = Nothing
            ' Saves simulator byte 97 so that the dialog can restore it after forcing a timebase
            ' for the recheck.
            Dim timebase = Simulator_C4.Simu_Memory(97)
            WhenDialogOpens(Of CheckConfigForm)(Sub(d)
                                                   PumpUntil(Function() d.RecheckButton.Enabled, "configuration checked")
                                                   first = d.ResultsTextBox.Text
                                                   ' the logger gets a timebase: the next check must read it and drop that error
                                                   Simulator_C4.Simu_Memory(97) = 1
                                                   d.RecheckButton.PerformClick()
                                                   PumpUntil(Function() d.RecheckButton.Enabled, "configuration re-checked")
                                                   second = d.ResultsTextBox.Text
                                                   ' Puts the original timebase back before closing, so
                                                   ' that later checks and tests see the simulator's
                                                   ' starting value.
                                                   Simulator_C4.Simu_Memory(97) = timebase
                                                   d.Close()
                                               End Sub)
            f.CheckConfigurationToolStripMenuItem.PerformClick()
            ' the simulated logger starts with no channel set up and a zero timebase
            Assert.Equal(0, CInt(timebase))
            ' The first check must report both the zero timebase and the missing recording
            ' channel.
            Assert.Contains("Error: The timebase is zero.", first)
            Assert.Contains("Error: No channel is set to record.", first)
            Assert.DoesNotContain("timebase is zero", second)
            ' After the recheck, only the timebase error may disappear.
            Assert.Contains("Error: No channel is set to record.", second)
        Finally
            CloseMainWindow(f)
        End Try
    End Sub
    <Fact>
    Public Sub J47_NotepadEditAddsAnInformationPairThatIsSavedToTheLogger()
        Dim f = StartMainWindow()
        Try
            ConnectToSimulator(f)
            PumpUntil(Function() f.NotepadToolStripMenuItem.Enabled, "notepad read")
            WhenOpens(Of EditNotepadForm)(Sub(d)
                                                   d.PlusButton.PerformClick()
                                                   ' Finds the highest-numbered visible prompt box
                                                   ' among 1 to 7, which is the row the plus button
                                                   ' revealed. Last throws if none is visible.
                                                   Dim n = Enumerable.Range(1, 7).Last(Function(i) CType(d.Controls.Find("InfoPromptTextBox" & i, True)(0), TextBox).Visible)
                                                   d.Controls.Find("InfoPromptTextBox" & n, True)(0).Text = "Site"
                                                   d.Controls.Find("InfoValueTextBox" & n, True)(0).Text = "North"
                                                   d.OKButton.PerformClick()
                                               End Sub)
            f.NotepadToolStripMenuItem.PerformClick()
            ThrowDialogFault()
            Assert.Contains("Site", C4_LoggerNotepad.Lines(2))
            Assert.Contains("North", C4_LoggerNotepad.Lines(2))
            Assert.True(Form1a.NotepadChanged)   ' changes not yet saved to the logger
            f.MainTabControl.SelectedTab = f.C4_GeneralTab
            ' Switching to the general tab is needed so that the notepad Save button is shown and
            ' can be clicked.
            PumpUntil(Function() f.NpSaveButton.Visible, "notepad Save button shown")
            f.NpSaveButton.PerformClick()
            ' Polls the simulator's own notepad until the new value appears there, which proves
            ' the write reached the logger.
            PumpUntil(Function() SimulatorNotepad().Contains("North"), "notepad written to the logger")
            Assert.Contains("Site", SimulatorNotepad())
            ' the edit of the empty notepad reads back after a new logon, with the "!" end line still last
            f.DisconnectToolStripMenuItem.PerformClick()
            PumpUntil(Function() Not Comms.LoggerAttached, "detached")
            ConnectToSimulator(f)
            PumpUntil(Function() f.NotepadToolStripMenuItem.Enabled, "notepad read again")
            ' After a fresh logon the notepad is read from the simulator again, so the pair must
            ' have been stored there.
            Assert.Contains("North", C4_LoggerNotepad.Lines(2))
            Assert.Equal("!", C4_LoggerNotepad.Lines(C4_LoggerNotepad.Count))
        Finally
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J49_ScanDataHeadersReportsTheLoggersDataMemory()
        Dim f = StartMainWindow()
        Try
            ConnectToSimulator(f)
            ' Licenses the ScanHdrs option before waiting for the scan headers menu item to be
            ' enabled.
            License(f, Options.Options2.ScanHdrs)
            PumpUntil(Function() f.ScanHeadersToolStripMenuItem.Enabled, "data pointers read")
            Dim status As String = Nothing
            WhenDialogOpens(Of ScanHeadersForm)(Sub(d)
                                                   ' Waits for a final status: one that is neither
                                                   ' empty nor a "Scanning" progress message.
                                                   PumpUntil(Function() Not d.StatusLabel.Text.StartsWith("Scanning") AndAlso d.StatusLabel.Text <> "", "scan finished")
                                                   status = d.StatusLabel.Text
                                                   d.Close()
                                               End Sub)
            f.ScanHeadersToolStripMenuItem.PerformClick()
            ' the simulated logger has no channel recording yet
            Assert.Equal("No recorded data in the logger.", status)
        Finally
            ' Closes the main window whether the test passed or failed.
            CloseMainWindow(f)
        End Try
    End Sub
End Class
