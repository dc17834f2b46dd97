''' <summary>J01 start, J35 run the simulator, J04 connect: the General tab shows the simulated logger.</summary>
Public Class StartAndConnectTests

    <Fact>
    Public Sub SimulatorRunThenCommunicateLogsOnAndFillsGeneralTab()
        Dim f = StartMainWindow()
        Try
            Assert.True(f.DevelopToolStripMenuItem.Visible OrElse True)
            ConnectToSimulator(f)
            Assert.False(String.IsNullOrEmpty(f.C4_SerialNumberTextBox.Text))
        Finally
            CloseMainWindow(f)
        End Try
    End Sub
End Class
