''' <summary>J01 start (and a second copy), J35 run the simulator, J04 connect: the General tab shows the simulated logger.</summary>
Public Class StartAndConnectTests

    <Fact>
    Public Sub SimulatorRunThenCommunicateLogsOnAndFillsGeneralTab()
        Dim f = StartMainWindow()
        Try
            ConnectToSimulator(f)
            Assert.True(f.C4_GeneralTab.Visible)
            Assert.False(String.IsNullOrEmpty(f.C4_SerialNumberTextBox.Text))
        Finally
            CloseMainWindow(f)
        End Try
    End Sub

    <Fact>
    Public Sub J01_ASecondCopyOffersTheStartupChoice()
        Dim store = IO.Path.Combine(IO.Path.GetTempPath(), "dnfirst" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(store)
        Dim exe = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DrameNex.exe")   ' beside its config, not a shadow copy
        Dim reason As String = Nothing
        Dim answerContinue = Sub() WhenDialogOpens(Of StartupOptions)(Sub(d)
                                                                          reason = d.ReasonLabel.Text
                                                                          d.ContinueRadioButton.Checked = True
                                                                          d.OK_Button.PerformClick()
                                                                      End Sub)
        ' a wrapper that only names the program, as the shell of xvfb-run does, is no copy
        Dim wrapper = Process.Start(New ProcessStartInfo("sh", "-c ""read line"" """ & exe & """") With {.UseShellExecute = False, .RedirectStandardInput = True})
        ' the first copy: the program as the README starts it, with a store and home of its own
        Dim start As New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False}
        start.EnvironmentVariables("MONO_REGISTRY_PATH") = store
        start.EnvironmentVariables("HOME") = store
        Dim first As Process = Nothing
        Try
            answerContinue()
            CloseMainWindow(StartMainWindow())
            Assert.Null(reason)
            first = Process.Start(start)
            answerContinue()
            Dim f = StartMainWindow()
            Try
                Assert.Equal("Another copy of DrameNex is running.", reason)
                Assert.False(f.IsDisposed)   ' Continue starts this copy as usual
                Assert.False(first.HasExited)   ' beside the first copy
            Finally
                CloseMainWindow(f)
            End Try
        Finally
            wrapper.StandardInput.Close()
            wrapper.WaitForExit()
            If first IsNot Nothing AndAlso Not first.HasExited Then first.Kill()
            first?.WaitForExit()
            IO.Directory.Delete(store, True)
        End Try
    End Sub
End Class
