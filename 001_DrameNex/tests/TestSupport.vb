Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's main window as the program does (its Load starts options and comms), and pumps its
''' messages until a condition holds. Tests run with their own registry store and home folder (test.sh).
''' </summary>
Friend Module TestSupport

    ''' <summary>Pumps the UI until cond holds; fails after many rounds (a bound on rounds, not on time).</summary>
    Friend Sub PumpUntil(cond As Func(Of Boolean), Optional what As String = "condition")
        For i = 1 To 6000
            Application.DoEvents()
            If cond() Then Return
            Thread.Sleep(10)
        Next
        Throw New Xunit.Sdk.XunitException("Never reached: " & what)
    End Sub

    ''' <summary>Sets a variable in the process environment, which the programs it starts inherit.</summary>
    <Runtime.InteropServices.DllImport("libc")>
    Friend Function setenv(name As String, value As String, overwrite As Integer) As Integer
    End Function

    Friend Sub Pump(rounds As Integer)
        For i = 1 To rounds
            Application.DoEvents()
            Thread.Sleep(10)
        Next
    End Sub

    ''' <summary>
    ''' Starts Form1 with the given Options1 bits (user options, not licensed ones). Unless keepStoredOptions, each test
    ''' starts from the default options and a fresh simulated logger.
    ''' </summary>
    Friend Function StartMainWindow(Optional options1 As Integer = Options.Options1.SimuMenu Or Options.Options1.DiagMenu,
                                    Optional keepStoredOptions As Boolean = False) As Form1
        If Not keepStoredOptions Then
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\TellanoLtd", False)
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("Software\TellanoLtd", False)
            ' The simulator initialises itself from the options once; its next Run does it again.
            GetType(Simulator_C4).GetField("Initialised", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, False)
        End If
        WatchUnansweredMessageBoxes(True)
        Dim f As New Form1
        f.Show()
        Pump(5)
        Options.CurrentOptions.OptionsList1 = Options.CurrentOptions.OptionsList1 Or options1
        Return f
    End Function

    ''' <summary>Simulator > Run, then Communicate: waits until the simulated C4 logger is logged on and idle.</summary>
    Friend Sub ConnectToSimulator(f As Form1)
        If Not Simulator_C4.Simu_Running Then f.SimulatorRunToolStripMenuItem.PerformClick()
        PumpUntil(Function() f.CommunicateButton.Visible, "Communicate button")
        f.CommunicateButton.PerformClick()
        PumpUntil(Function() Comms.LoggerAttached AndAlso f.MainTabControl.TabPages.Contains(f.C4_GeneralTab), "logon to the simulator")
        PumpUntil(Function() Queues.CQRequests.Count = 0, "first reads done")
    End Sub

    ''' <summary>Disconnects (as Logger > Disconnect does), closes the window and leaves no state for the next test.</summary>
    Friend Sub CloseMainWindow(f As Form1)
        CancelPendingAnswers()
        If Comms.LoggerAttached Then f.DisconnectToolStripMenuItem.PerformClick()
        For i = 1 To 3000
            If Not Comms.LoggerAttached Then Exit For
            Pump(1)
        Next
        Form1a.RequestClose = Comms.LoggerAttached
        f.Close()
        Pump(20)
        f.Dispose()
        Form1a.RequestClose = False
        Form1a.FormInUse = False
        WatchUnansweredMessageBoxes(False)
        If Simulator_C4.Simu_Running Then Simulator_C4.Simu_Running = False
    End Sub

    ''' <summary>Grants licensed Options2 bits in this call only and lets the main window show its menus for them.</summary>
    Friend Sub License(f As Form1, bits As Options.Options2)
        Options.CurrentOptions.LicensedOptions = Options.CurrentOptions.LicensedOptions Or CULng(bits)
        Options.CurrentOptions.OptionsList2 = Options.CurrentOptions.OptionsList2 Or CULng(bits)
        GetType(Form1).GetMethod("UpdateMenusOnOptions", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
    End Sub

    Friend Function SimulatorString(address As Integer, length As Integer) As String
        Return System.Text.Encoding.ASCII.GetString(Simulator_C4.Simu_Memory, address, length).TrimEnd(ChrW(0))
    End Function

    Friend Sub WaitIdle()
        PumpUntil(Function() Queues.CQRequests.Count = 0, "comms queue empty")
        Pump(10)
    End Sub

    ''' <summary>Clicks the tab's header (under Mono the first page added shows only once selected again).</summary>
    Friend Sub ShowTab(f As Form1, page As TabPage)
        If f.MainTabControl.SelectedTab Is page Then f.MainTabControl.SelectedIndex = If(f.MainTabControl.SelectedIndex = 0, 1, 0)
        WaitIdle()
        f.MainTabControl.SelectedTab = page
        WaitIdle()
    End Sub

    ''' <summary>Closes the window and puts the simulator back to the default C401 for the tests that follow.</summary>
    Friend Sub CloseAndResetSimulator(f As Form1)
        CloseMainWindow(f)
        If Simulator_C4.Simu_Memory IsNot Nothing Then Array.Clear(Simulator_C4.Simu_Memory, 0, Simulator_C4.Simu_Memory.Length)
        WhenDialogOpens(Of SimulatorSettingsForm)(Sub(d)
                                                     d.VersionTextBox.Text = "C401"
                                                     d.ExpansionComboBox.SelectedItem = "NONE"
                                                     d.OK_Button.PerformClick()
                                                 End Sub)
        Using s As New SimulatorSettingsForm
            s.ShowDialog()
        End Using
    End Sub

    ''' <summary>The notepad text held in the simulated logger's memory.</summary>
    Friend Function SimulatorNotepad() As String
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static
        Dim sim = GetType(Simulator_C4)
        Dim first = CInt(sim.GetMethod("GetNotepadStartPointer", flags).Invoke(Nothing, Nothing))
        Dim last = CInt(sim.GetMethod("GetNotepadEndPointer", flags).Invoke(Nothing, Nothing))
        Dim bank = CInt(sim.GetMethod("GetNotepadBank", flags).Invoke(Nothing, Nothing))
        Dim sb As New System.Text.StringBuilder
        For a = first To last - 1
            sb.Append(ChrW(If(bank = 128 OrElse (bank = 0 And a >= &H8000), Simulator_C4.Simu_Memory(a), Simulator_C4.Simu_ExtendedMemory(bank, a))))
        Next
        Return sb.ToString
    End Function

    Friend Sub SelectRow(lv As ListView, index As Integer)
        For Each it As ListViewItem In lv.Items
            it.Selected = (it.Index = index)
        Next
        Pump(3)
    End Sub

    ''' <summary>Simulator > Settings as the user fills it (version, expansion), before Communicate.</summary>
    Friend Sub SetSimulator(f As Form1, version As String, Optional expansion As String = "NONE")
        WhenDialogOpens(Of SimulatorSettingsForm)(Sub(d)
                                                     d.VersionTextBox.Text = version
                                                     d.ExpansionComboBox.SelectedItem = expansion
                                                     d.OK_Button.PerformClick()
                                                 End Sub)
        f.SimulatorSettingsToolStripMenuItem.PerformClick()
        Assert.Equal(version, Options.CurrentOptions.SimuVersion)
    End Sub
End Module
