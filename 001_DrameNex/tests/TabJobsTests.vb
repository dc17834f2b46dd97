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
            PumpUntil(Function() f.SetClockButton.Enabled AndAlso f.SetClockButton.Visible, "Set Clock enabled")
            f.SetClockButton.PerformClick()
            WaitIdle()
            Assert.Equal(Subroutines.GetClock().Year Mod 100, CInt(Simulator_C4.Simu_Memory(&H4006)))

            Dim seen As New List(Of String)
            WhenMessageBoxOpens(DialogResult.No, Sub(t) seen.Add(t))
            WhenDialogOpens(Of StartLoggingForm)(Sub(d) d.OK_Button.PerformClick())
            f.StartStopButton.PerformClick()
            WaitIdle()
            Assert.True((Simulator_C4.Simu_Memory(&H60) And 1) = 1, "logging started; boxes: " & String.Join("|", seen))

            WhenDialogOpens(Of StopLoggingForm)(Sub(d)
                                                     d.SendLatestDataCheckBox.Checked = False
                                                     d.DecommissionCheckBox.Checked = False
                                                     d.OK_Button.PerformClick()
                                                 End Sub)
            f.StartStopButton.PerformClick()
            WaitIdle()
            Assert.Equal(0, Simulator_C4.Simu_Memory(&H60) And 1)
        Finally
            CloseAndResetSimulator(f)
        End Try
    End Sub
End Class
