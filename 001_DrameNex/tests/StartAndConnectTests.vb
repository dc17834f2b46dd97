''' <summary>J01 start, J35 run the simulator, J04 connect: the General tab shows the simulated logger.</summary>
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
End Class
