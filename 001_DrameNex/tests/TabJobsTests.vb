''' <summary>J60, J62, J64-J74: the C4 tab pages of the main window, against the built-in simulator.</summary>
Public Class TabJobsTests

    ''' <summary>Simulator > Settings as the user fills it (version, expansion), before Communicate.</summary>
    Private Shared Sub SetSimulator(f As Form1, version As String, Optional expansion As String = "NONE")
        WhenDialogOpens(Of SimulatorSettingsForm)(Sub(d)
                                                     d.VersionTextBox.Text = version
                                                     d.ExpansionComboBox.SelectedItem = expansion
                                                     d.OK_Button.PerformClick()
                                                 End Sub)
        f.SimulatorSettingsToolStripMenuItem.PerformClick()
        Assert.Equal(version, Options.CurrentOptions.SimuVersion)
    End Sub

    ''' <summary>Puts the simulator back to the default C401 for the tests that follow.</summary>
    Private Shared Sub CloseAndResetSimulator(f As Form1)
        CloseMainWindow(f)
        WhenDialogOpens(Of SimulatorSettingsForm)(Sub(d)
                                                     d.VersionTextBox.Text = "C401"
                                                     d.ExpansionComboBox.SelectedItem = "NONE"
                                                     d.OK_Button.PerformClick()
                                                 End Sub)
        Using s As New SimulatorSettingsForm
            s.ShowDialog()
        End Using
    End Sub

    ''' <summary>Clicks the tab's header (under Mono the first page added shows only once selected again).</summary>
    Private Shared Sub ShowTab(f As Form1, page As TabPage)
        If f.MainTabControl.SelectedTab Is page Then f.MainTabControl.SelectedIndex = If(f.MainTabControl.SelectedIndex = 0, 1, 0)
        WaitIdle()
        f.MainTabControl.SelectedTab = page
        WaitIdle()
    End Sub

    ''' <summary>Runs the simulator and gives the simulated logger a notepad (lines end with CR, from its start pointer).</summary>
    Private Shared Sub RunSimulatorWithNotepad(f As Form1, ParamArray lines As String())
        If Not Simulator_C4.Simu_Running Then f.SimulatorRunToolStripMenuItem.PerformClick()
        Dim a As Integer = Simulator_C4.Simu_Memory(&H1BE) * 256 + Simulator_C4.Simu_Memory(&H1BF)
        For Each ch As Char In String.Join(vbCr, lines) & vbCr
            Simulator_C4.Simu_Memory(a) = AscW(ch)
            a += 1
        Next
        Simulator_C4.Simu_Memory(&HD7) = a >> 8
        Simulator_C4.Simu_Memory(&HD8) = a And 255
    End Sub

    ''' <summary>The simulated logger's notepad text.</summary>
    Private Shared Function SimulatorNotepad() As String
        Dim s = Simulator_C4.Simu_Memory(&H1BE) * 256 + Simulator_C4.Simu_Memory(&H1BF)
        Dim e = Simulator_C4.Simu_Memory(&HD7) * 256 + Simulator_C4.Simu_Memory(&HD8)
        Return System.Text.Encoding.ASCII.GetString(Simulator_C4.Simu_Memory, s, e - s)
    End Function

    Private Shared ReadOnly TestNotepad As String() = {"TEST SITE", "Site name:\ABC                \Job:\J1        \", "Flow\", "\"}

    ''' <summary>Opens the context menu on the control as a right click does (Mono's Show(control, point) leaves SourceControl unset).</summary>
    Private Shared Sub OpenContextMenu(menu As ContextMenuStrip, c As Control)
        Dim setSource = GetType(ContextMenuStrip).GetMethod("SetSourceControl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If setSource IsNot Nothing Then setSource.Invoke(menu, New Object() {c})
        menu.Show(c, New Drawing.Point(2, 2))
        Pump(3)
    End Sub

    ''' <summary>A key press arriving at the focused tab control.</summary>
    Private Shared Sub PressKey(f As Form1, key As Keys)
        Dim onKeyDown = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        onKeyDown.Invoke(f.MainTabControl, New Object() {New KeyEventArgs(key)})
        WaitIdle()
    End Sub

    Private Shared Function ListText(lv As ListView) As String
        Return String.Join("|", lv.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join(";", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(x) x.Text))))
    End Function

    Private Shared Sub WaitIdle()
        PumpUntil(Function() Queues.CQRequests.Count = 0, "comms queue empty")
        Pump(10)
    End Sub

    ''' <summary>J64: Set Clock writes the PC time; Start (StartLoggingForm) and Stop (StopLoggingForm) recording.</summary>
    <Fact>
    Public Sub GeneralTabSetsClockAndStartsAndStopsRecording()
        Dim f = StartMainWindow()
        Try
            SetSimulator(f, "C440")
            ConnectToSimulator(f)
            Assert.Equal(0, Simulator_C4.Simu_Memory(&H4006))
            PumpUntil(Function() f.SetClockButton.Enabled, "Set Clock enabled")
            ShowTab(f, f.C4_GeneralTab)
            f.SetClockButton.PerformClick()
            PumpUntil(Function() Simulator_C4.Simu_Memory(&H4006) <> 0, "clock read back")
            Assert.Equal(Subroutines.GetClock().Year Mod 100, CInt(Simulator_C4.Simu_Memory(&H4006)))

            Dim seen = ""
            WhenMessageBoxOpens(DialogResult.No, Sub(t) seen = t)   ' regular remote comms is off: carry on
            WhenDialogOpens(Of StartLoggingForm)(Sub(d) d.OK_Button.PerformClick())
            f.StartStopButton.PerformClick()
            PumpUntil(Function() (Simulator_C4.Simu_Memory(&H60) And 1) = 1, "simulator logging")
            Assert.StartsWith("Regular remote comms is not enabled", seen)
            PumpUntil(Function() f.StartStopButton.Text = "Stop Logging" AndAlso f.StartStopButton.Enabled, "Stop Logging offered")

            WhenDialogOpens(Of StopLoggingForm)(Sub(d)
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
            Assert.Equal("ABC", tb.Text)
            Assert.False(f.NpSaveButton.Visible)
            tb.Text = "XYZ"
            Assert.True(f.NpSaveButton.Visible)
            f.NpSaveButton.PerformClick()
            PumpUntil(Function() SimulatorNotepad().Contains("Site name:\XYZ                \Job:"), "notepad line 2 saved")
            Assert.False(f.NpSaveButton.Visible)

            OpenContextMenu(f.TextBoxContextMenuStrip, tb)
            Assert.False(f.TBDeleteToolStripMenuItem.Enabled)
            f.TBSelectAllToolStripMenuItem.PerformClick()
            f.TextBoxContextMenuStrip.Close()
            OpenContextMenu(f.TextBoxContextMenuStrip, tb)
            Assert.True(f.TBDeleteToolStripMenuItem.Enabled)
            f.TBDeleteToolStripMenuItem.PerformClick()
            f.TextBoxContextMenuStrip.Close()
            Assert.Equal("", tb.Text)
            Assert.True(f.NpUndoButton.Visible)
            f.NpUndoButton.PerformClick()
            Assert.Equal("XYZ", tb.Text)
            Assert.False(f.NpSaveButton.Visible)
        Finally
            CloseAndResetSimulator(f)
        End Try
    End Sub

    ''' <summary>J62 Alt+2 selects the second tab; J60 F10 switches the Channels list between notepad and raw scaling.</summary>
    <Fact>
    Public Sub AltDigitSelectsTabAndF10TogglesRawScaling()
        Dim f = StartMainWindow()
        Dim raw = Options.CurrentOptions.RawDisplayMode
        Try
            SetSimulator(f, "C401")
            RunSimulatorWithNotepad(f, "TEST SITE", "Site name:\ABC\", "Flow\", "Level\m\")
            ConnectToSimulator(f)
            PressKey(f, Keys.Alt Or Keys.D2)
            Assert.Same(f.C4_ChannelsTab, f.MainTabControl.SelectedTab)
            PumpUntil(Function() f.C4_ChannelsTab_ListView.Items.Count > 0, "channels listed")
            Dim before = ListText(f.C4_ChannelsTab_ListView)
            PressKey(f, Keys.F10)
            Assert.NotEqual(raw, Options.CurrentOptions.RawDisplayMode)
            Dim after = ListText(f.C4_ChannelsTab_ListView)
            Assert.True(False, before & " // " & after)
        Finally
            Options.CurrentOptions.RawDisplayMode = raw
            CloseAndResetSimulator(f)
        End Try
    End Sub
End Class
