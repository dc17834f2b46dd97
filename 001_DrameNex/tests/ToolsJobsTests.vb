Imports System.IO

''' <summary>
''' Tools, Simulator, View and Help jobs (J29, J36, J37, J52, J53, J55, J56, J58, J59) and the
''' Diagnostics windows that watch comms (J50, J51), run as the user runs them from the main window.
''' </summary>
Public Class ToolsJobsTests

    ''' <summary>
    ''' Each test in this class follows the same shape: start the main window with the default
    ''' Simulator and Diagnostics menu bits, act through menus and dialogs, and close in Finally so
    ''' that a failed assertion still disconnects and leaves no window or logon for the next test.
    ''' </summary>
    <Fact>
    Public Sub J58_ShortcutKeysListsMenuShortcutsAndKeyboardKeys()
        Dim f = StartMainWindow()
        Try
            Dim rows As New List(Of String)
            ' The handler is registered before the menu click because the dialog is shown modally
            ' and the click only returns once it has closed. Each row is recorded as
            ' "key|description" from the first two columns.
            WhenDialogOpens(Of ShortcutKeysForm)(Sub(d)
                                                    For Each it As ListViewItem In d.KeysListView.Items
                                                        rows.Add(it.SubItems(0).Text & "|" & it.SubItems(1).Text)
                                                    Next
                                                    d.OKButton.PerformClick()
                                                End Sub)
            f.ShortcutKeysToolStripMenuItem.PerformClick()
            ' Covers both kinds of entry: a menu shortcut, whose description must name the Options
            ' item, and a plain keyboard key such as F10, whose description is not checked.
            Assert.Contains(rows, Function(r) r.StartsWith("Ctrl+O|") AndAlso r.Contains("Options"))
            Assert.Contains(rows, Function(r) r.StartsWith("F10|"))
        Finally
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J59_AboutShowsProductAndVersion()
        Dim f = StartMainWindow()
        Try
            Dim version As String = Nothing, product As String = Nothing
            ' Label texts are read inside the handler while the dialog is still open, then OK
            ' closes it so the menu click can return.
            WhenDialogOpens(Of AboutBox)(Sub(d)
                                            version = d.LabelVersion.Text
                                            product = d.LabelProductName.Text
                                            d.OKButton.PerformClick()
                                        End Sub)
            f.AboutToolStripMenuItem.PerformClick()
            ' The version label must be exactly "Version " followed by the four-part version of
            ' the assembly that holds Form1.
            Assert.Equal("Version " & GetType(Form1).Assembly.GetName().Version.ToString, version)
            Assert.False(String.IsNullOrEmpty(product))
        Finally
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J29_SensorToolkitConvertsBetweenSensorOutputAndValue()
        Dim f = StartMainWindow()
        Try
            ' The toolkit is opened only after logon to the simulator.
            ConnectToSimulator(f)
            Dim value As String = Nothing, back As String = Nothing
            ' Worked through with the 4..20 mA over 0..10 bar scaling: 12 mA gives (12 − 4) / 16 ×
            ' 10 = 5 bar, and 2.5 bar converts back to 4 + 2.5 / 10 × 16 = 8 mA.
            WhenDialogOpens(Of SensorToolkitForm)(Sub(d)
                                                     ' 4..20 mA over 0..10 bar: 12 mA is 5 bar
                                                     d.InputValueTextBox.Text = "12"
                                                     d.ToValueButton.PerformClick()
                                                     value = d.OutputValueTextBox.Text
                                                     d.OutputValueTextBox.Text = "2.5"
                                                     d.ToInputButton.PerformClick()
                                                     back = d.InputValueTextBox.Text
                                                     d.Close_Button.PerformClick()
                                                 End Sub)
            f.SensorToolkitToolStripMenuItem.PerformClick()
            ' The converted values are compared as text, so the dialog must show whole results
            ' without trailing decimals.
            Assert.Equal("5", value)
            Assert.Equal("8", back)
        Finally
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J36_SimulatorSettingsOkStoresSettingsAndRebuildsSimulator()
        Dim f = StartMainWindow()
        ' The current modem flag is kept so the test can invert it and restore it whatever the
        ' starting value.
        Dim saved = Options.CurrentOptions.SimuModemAlwaysOn
        Try
            WhenDialogOpens(Of SimulatorSettingsForm)(Sub(d)
                                                         d.ModemAlwaysOnCheckBox.Checked = Not saved
                                                         d.OK_Button.PerformClick()
                                                     End Sub)
            f.SimulatorSettingsToolStripMenuItem.PerformClick()
            Assert.Equal(Not saved, Options.CurrentOptions.SimuModemAlwaysOn)
            ' stored in the registry store: a fresh load reads it back
            Dim stored = Options.CurrentOptions
            stored.SimuModemAlwaysOn = saved
            ' Loads from the same store, all users or current user, that the options say is in
            ' use.
            Options.LoadOptions(If(Options.CurrentOptions.AllUsers, Options.LoadOptionsMode.AllUsers, Options.LoadOptionsMode.CurrentUser), stored, False)
            Assert.Equal(Not saved, stored.SimuModemAlwaysOn)
        Finally
            ' Restores the flag both in memory and in the store, so that tests started with
            ' keepStoredOptions do not inherit it.
            Options.CurrentOptions.SimuModemAlwaysOn = saved
            Options.SaveOptions(Options.SaveOptionsMasks.Simulator)
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J36_SimulatorSettingsRefusesAnUnknownVersion()
        Dim f = StartMainWindow()
        Dim version = Options.CurrentOptions.SimuVersion
        Try
            Dim msg As String = Nothing, stillOpen As Boolean
            WhenDialogOpens(Of SimulatorSettingsForm)(Sub(d)
                                                         d.VersionTextBox.Text = "ZZ99"
                                                         ' The message box answer must be registered before
                                                         ' OK is clicked, because the refusal appears during
                                                         ' the click. The box's text is captured so the test
                                                         ' can check that it names the rejected version.
                                                         WhenMessageBoxOpens(DialogResult.OK, Sub(t) msg = t)
                                                         d.OK_Button.PerformClick()
                                                         PumpUntil(Function() msg IsNot Nothing, "version refused")
                                                         ' Visibility is sampled before Cancel, showing that
                                                         ' a refused OK leaves the dialog open rather than
                                                         ' closing it.
                                                         stillOpen = d.Visible
                                                         d.Cancel_Button.PerformClick()
                                                     End Sub)
            f.SimulatorSettingsToolStripMenuItem.PerformClick()
            Assert.Contains("ZZ99", msg)
            Assert.True(stillOpen)
            ' Cancel after the refusal must leave the stored simulator version unchanged.
            Assert.Equal(version, Options.CurrentOptions.SimuVersion)
        Finally
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J37_SimulatorControlSetsLiveInputsAndCable()
        Dim f = StartMainWindow()
        Dim volts = Options.CurrentOptions.SimuControlVoltage(0)
        Try
            ' The menu item toggles a modeless window: the first click opens it and publishes it
            ' through Form1a.SimulatorControlObj, and the second click closes it and clears that
            ' field.
            f.SimulatorControlToolStripMenuItem.PerformClick()
            Dim d = Form1a.SimulatorControlObj
            Assert.NotNull(d)
            Pump(5)
            ' Writing the grid cell must update the option straight away, since no pumping happens
            ' before the assertion.
            d.InputsDataGridView.Rows(0).Cells(d.VoltageColumn.Index).Value = "1234"
            Assert.Equal(CUShort(1234), Options.CurrentOptions.SimuControlVoltage(0))
            ' Unchecking detaches the simulated comms cable at once. It is checked again before
            ' closing so that later steps and tests find the cable attached.
            d.CableCheckBox.Checked = False
            Assert.False(Simulator_C4.Simu_CommsCableAttached)
            d.CableCheckBox.Checked = True
            f.SimulatorControlToolStripMenuItem.PerformClick()  ' second click closes it
            Pump(5)
            Assert.Null(Form1a.SimulatorControlObj)
            ' Either outcome counts as closed, because the window may be disposed or only hidden.
            Assert.True(d.IsDisposed OrElse Not d.Visible)
        Finally
            Options.CurrentOptions.SimuControlVoltage(0) = volts
            Options.SaveOptions(Options.SaveOptionsMasks.SimulatorControl)
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J50_ShowCommsShowsTheTrafficWithTheSimulator()
        Dim f = StartMainWindow()
        Try
            ConnectToSimulator(f)
            ' The traffic window's title has to mention the simulator. The test then pumps until
            ' both a transmitted and a received line appear.
            f.ShowCommsToolStripMenuItem.PerformClick()
            Dim d = Form1a.ShowCommsObj
            Assert.NotNull(d)
            Assert.Contains("SIMULATOR", d.Text.ToUpper)
            PumpUntil(Function() d.CommsRichTextBox.Text.Contains(" TX ") AndAlso d.CommsRichTextBox.Text.Contains(" RX "), "traffic shown")
            f.ShowCommsToolStripMenuItem.PerformClick()
            Pump(5)
            Assert.Null(Form1a.ShowCommsObj)
        Finally
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J51_ShowQueueListsAndSingleStepsTheCommsQueue()
        Dim f = StartMainWindow()
        Try
            ConnectToSimulator(f)
            ' ShowQueue is a licensed bit, and License re-runs the menu update so that the Show
            ' Queue item becomes available before it is clicked.
            License(f, Options.Options2.ShowQueue)
            f.ShowQueueToolStripMenuItem.PerformClick()
            Dim d = Form1a.ShowQueueObj
            Assert.NotNull(d)
            ' With single-step on, commands stay in the queue until Step is pressed. The wait
            ' holds until at least one command is listed and Step is enabled.
            d.SingleStepCheckBox.Checked = True
            PumpUntil(Function() d.QueueListView.Items.Count > 0 AndAlso d.StepButton.Enabled, "a command held in the queue")
            Dim held = Queues.CQRequests.Count
            d.StepButton.PerformClick()
            f.ShowQueueToolStripMenuItem.PerformClick()
            Pump(5)
            Assert.Null(Form1a.ShowQueueObj)
            ' Closing the queue view must also switch single-step off; otherwise the queue would
            ' never drain, and the following wait would fail after its round limit.
            Assert.False(Queues.CQSingleStep)
            PumpUntil(Function() Queues.CQRequests.Count = 0, "queue runs on once the view is closed")
        Finally
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J52_GraphAndValuesFollowsWhetherTheGraphProgramExists()
        Dim f = StartMainWindow()
        Dim prog = Options.CurrentOptions.GraphProgramFile
        Try
            ' The Graph and Values item's enabled state is checked when the View menu opens, so
            ' the menu is dropped down and hidden around each assertion.
            f.ViewToolStripMenuItem.ShowDropDown()
            Pump(2)
            f.ViewToolStripMenuItem.HideDropDown()
            Assert.False(f.GraphAndValuesToolStripMenuItem.Enabled)
            ' Pointing the setting at the test assembly's own file gives a path that surely
            ' exists, so the item must become enabled.
            Options.CurrentOptions.GraphProgramFile = GetType(Form1).Assembly.Location
            f.ViewToolStripMenuItem.ShowDropDown()
            Pump(2)
            f.ViewToolStripMenuItem.HideDropDown()
            Assert.True(f.GraphAndValuesToolStripMenuItem.Enabled)
        Finally
            Options.CurrentOptions.GraphProgramFile = prog
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J55_SnapshotSavesStateAndWindowImage()
        Dim f = StartMainWindow()
        Try
            ConnectToSimulator(f)
            Dim info As String = Nothing
            WhenDialogOpens(Of ReportForm)(Sub(d)
                                              info = d.InfoLabel.Text
                                              d.Close_Button.PerformClick()
                                          End Sub)
            ' The snapshot writes into the exceptions folder. The report dialog's info text names
            ' the state file that was written.
            f.SnapshotToolStripMenuItem.PerformClick()
            Dim dir = Options.CurrentOptions.ExceptionsFileDir
            ' The newest Snapshot*.txt by write time is taken, because earlier runs may have left
            ' older ones in the same folder. Last throws if no file was written.
            Dim state = Directory.GetFiles(dir, "Snapshot*.txt").OrderBy(Function(p) File.GetLastWriteTime(p)).Last
            Assert.Contains("State saved to " & state, info)
            Dim text = File.ReadAllText(state)
            Assert.Contains("DrameNex Snapshot", text)
            Assert.Contains("attached (C4)", text)
            ' A window image is expected beside the text file, with the same name and a .png
            ' extension.
            Assert.True(File.Exists(Path.ChangeExtension(state, ".png")))
        Finally
            CloseMainWindow(f)
        End Try
    End Sub

    ''' <summary>Simulator > Settings: picks the simulated logger version and expansion board (OK rebuilds the simulator).</summary>
    Private Shared Sub SetSimulator(f As Form1, version As String, exp As Logger_C4_Protocol.C4S_EXP)
        ' Any logon is ended, and the test waits until it is gone, before the settings dialog
        ' opens, so the simulator is rebuilt with no logger attached.
        If Comms.LoggerAttached Then
            f.DisconnectToolStripMenuItem.PerformClick()
            PumpUntil(Function() Not Comms.LoggerAttached, "disconnected")
        End If
        WhenOpens(Of SimulatorSettingsForm)(Sub(d)
                                                     d.VersionTextBox.Text = version
                                                     ' The combo item is picked by the enum member's
                                                     ' name, so the combo entries must match C4S_EXP
                                                     ' names such as NONE or RS485_MODBUS.
                                                     d.ExpansionComboBox.SelectedItem = exp.ToString
                                                     d.OK_Button.PerformClick()
                                                 End Sub)
        f.SimulatorSettingsToolStripMenuItem.PerformClick()
        ThrowDialogFault()
    End Sub

    ''' <summary>A mouse click on a control that has no PerformClick (picture boxes, labels).</summary>
    Private Shared Sub ClickOn(c As Control)
        ' Calls the protected OnClick through reflection, which raises the control's Click event
        ' as a mouse click would.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub J19_ConfigureEditEnablesAChannelAndWritesTitleAndNotesToTheLogger()
        Dim f = StartMainWindow()
        ' The simulator version and expansion are kept so Finally can restore them for the tests
        ' that follow.
        Dim version = Options.CurrentOptions.SimuVersion, exp = Options.CurrentOptions.SimuExpansion
        Try
            ' Forces a C401 with no expansion board, whatever an earlier test left behind.
            SetSimulator(f, "C401", Logger_C4_Protocol.C4S_EXP.NONE)
            ConnectToSimulator(f)
            License(f, Options.Options2.ConfigureEdit)
            ' Configure/Edit only becomes enabled once the notepad has been read after logon.
            PumpUntil(Function() f.ConfigureEditToolStripMenuItem.Enabled, "notepad read")
            ' Channel 1 must start unlogged, as asserted later, so that finding it logged after
            ' the save shows the edit reached the logger.
            Dim wasLogged = Form1a.Scaling(0).IsLogged
            Dim ch1 As String = Nothing, said As String = Nothing
            WhenOpens(Of ConfigureEditForm)(Sub(d)
                                               d.TitleTextBox.Text = "Reservoir outlet"
                                               ' Any message box raised while editing is answered
                                               ' OK, and its text is kept only for the failure
                                               ' message further down.
                                               WhenMessageBoxOpens(DialogResult.OK, Sub(t) said = t)
                                               d.Ch1_EnableLoggingCheckBox.Checked = True
                                               ' Picks the last rate in the list. The chosen type
                                               ' and rate are recorded for the failure message.
                                               d.Ch1_RateComboBox.SelectedIndex = d.Ch1_RateComboBox.Items.Count - 1
                                               ch1 = d.Ch1_TypeComboBox.Text & "|" & d.Ch1_RateComboBox.Text
                                               d.Ch1_NameTextBox.Text = "Outlet flow"
                                               d.Ch1_RangeComboBox.Text = "m3/h"
                                               ' N: the notes (information pairs) opened from the form
                                               WhenOpens(Of EditNotepadForm)(Sub(n)
                                                                                ' The plus button adds an information pair, whose
                                                                                ' first prompt and value boxes are then filled.
                                                                                n.PlusButton.PerformClick()
                                                                                n.InfoPromptTextBox1.Text = "Site"
                                                                                n.InfoValueTextBox1.Text = "North"
                                                                                n.OKButton.PerformClick()
                                                                            End Sub)
                                               ' Clicking the general settings picture opens the
                                               ' notes dialog, which the handler registered just
                                               ' above fills and closes.
                                               ClickOn(d.GeneralSettingsPictureBox)
                                               ' Save is used when the form allows it. A cancel
                                               ' leaves the logger unchanged, and the assertions
                                               ' below then report the failure.
                                               If d.SaveButton.Enabled Then d.SaveButton.PerformClick() Else d.CancelButton1.PerformClick()
                                           End Sub)
            f.ConfigureEditToolStripMenuItem.PerformClick()
            ThrowDialogFault()
            Assert.False(wasLogged)
            ' Reads the notepad straight from simulator memory, between the start and end pointers
            ' in the selected bank.
            Dim np = SimulatorNotepad()
            ' The title must be the first notepad line, ended by a carriage return.
            Assert.StartsWith("Reservoir outlet" & vbCr, np)
            Assert.Contains("North", np)
            ' When this fails, the message shows the chosen type and rate, the program's own copy
            ' of the same byte and any message box text.
            Assert.True((Simulator_C4.Simu_Memory(&H50) And &HF) <> 0, "channel 1 has a logging type: " & ch1 & " C4 " & Logger_C4_Protocol.C4_Memory(&H50) & " said " & said)
            ' the program logs on again and reads the new set-up
            PumpUntil(Function() Comms.LoggerAttached AndAlso Form1a.Scaling(0).IsLogged, "logged on again with channel 1 logging")
            ' the title, notes, name and range of the empty notepad read back, with the "!" end line still last
            PumpUntil(Function() f.ConfigureEditToolStripMenuItem.Enabled, "notepad read again")
            Assert.Equal("Reservoir outlet", C4_LoggerNotepad.Lines(1))
            Assert.Contains("North", C4_LoggerNotepad.Lines(2))
            Assert.Equal("!", C4_LoggerNotepad.Lines(C4_LoggerNotepad.Count))
            Assert.Equal("Outlet flow", C4_GetMeasurand(0))
            ' Trim removes surrounding spaces from the stored range field before comparing.
            Assert.Equal("m3/h", Trim(C4_LoggerNotepad.GetValueText(C4_LoggerNotepad.ScalingFields(0, 1))))
        Finally
            ' Puts the simulator back to the version and expansion read at the start. SetSimulator
            ' disconnects first if a logon is still up.
            SetSimulator(f, version, exp)
            CloseMainWindow(f)
        End Try
    End Sub
    <Fact>
    Public Sub J19_ControlOutputsAndRs485OpenedFromConfigureEditAreSavedToTheLogger()
        Dim f = StartMainWindow()
        Dim version = Options.CurrentOptions.SimuVersion, exp = Options.CurrentOptions.SimuExpansion
        Try
            ' A C440 with the RS485_MODBUS expansion is chosen so that the RS-485 / MODBUS dialog
            ' has a board to configure.
            SetSimulator(f, "C440", Logger_C4_Protocol.C4S_EXP.RS485_MODBUS)
            ConnectToSimulator(f)
            License(f, Options.Options2.ConfigureEdit)
            PumpUntil(Function() f.ConfigureEditToolStripMenuItem.Enabled, "notepad read")
            ' The byte is read before editing, so the test can show the saved warm-up change
            ' altered it.
            Dim warmup = Simulator_C4.Simu_Memory(108)
            ' Collects a letter for each dialog as it opens: C for control outputs, then R
            ' followed by whether the ID box was enabled. Only the "CR" prefix is asserted.
            Dim seen As String = ""
            WhenOpens(Of ConfigureEditForm)(Sub(d)
                                               ' Opens channel 1's settings context menu, whose two
                                               ' items are clicked below.
                                               ClickOn(d.Ch1_SettingsPictureBox)   ' channel 1 settings menu
                                               Pump(2)
                                               ' C: control outputs, sensor warm-up of output 1
                                               WhenOpens(Of ControlOutputsForm)(Sub(c)
                                                                                   ' Sets the value to whichever limit it is not
                                                                                   ' already at, so the warm-up always changes even
                                                                                   ' when it starts at the maximum.
                                                                                   c.SampleWarmUp1NUD.Value = If(c.SampleWarmUp1NUD.Value = c.SampleWarmUp1NUD.Maximum, c.SampleWarmUp1NUD.Minimum, c.SampleWarmUp1NUD.Maximum)
                                                                                   seen &= "C"
                                                                                   c.OKButton.PerformClick()
                                                                               End Sub)
                                               d.ControlOutputsToolStripMenuItem.PerformClick()
                                               ' R: RS-485 / MODBUS, slave ID of MODBUS channel 1
                                               WhenOpens(Of RS485_MODBUS_Form)(Sub(r)
                                                                                  ' Choosing a sensor for MODBUS channel 1 comes
                                                                                  ' before the ID is typed.
                                                                                  r.Sensor1ComboBox.SelectedIndex = 1   ' a sensor on MODBUS channel 1
                                                                                  r.ID1TextBox.Text = "17"
                                                                                  seen &= "R" & r.ID1TextBox.Enabled
                                                                                  r.OKButton.PerformClick()
                                                                              End Sub)
                                               d.RS485MODBUSToolStripMenuItem.PerformClick()
                                               ' The context menu is closed before saving so it
                                               ' does not stay open over the form.
                                               d.SettingsContextMenuStrip.Close()
                                               If d.SaveButton.Enabled Then d.SaveButton.PerformClick() Else d.CancelButton1.PerformClick()
                                           End Sub)
            f.ConfigureEditToolStripMenuItem.PerformClick()
            ThrowDialogFault()
            Assert.StartsWith("CR", seen)
            Assert.NotEqual(warmup, Simulator_C4.Simu_Memory(108))
            ' The MODBUS slave ID typed into the dialog, 17, must be the value held at that
            ' simulator address after the save.
            Assert.Equal(17, CInt(Simulator_C4.Simu_Memory(278)))
        Finally
            SetSimulator(f, version, exp)
            CloseMainWindow(f)
        End Try
    End Sub
End Class
