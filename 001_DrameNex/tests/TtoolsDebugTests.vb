Public Class TtoolsDebugTests
    <Fact>
    Public Sub Dbg()
        Dim f = StartMainWindow()
        Try
            ConnectToSimulator(f)
            Dim sb As New System.Text.StringBuilder
            sb.AppendLine("mem " & f.MemoryTestToolStripMenuItem.Enabled & " temp " & f.TempHistToolStripMenuItem.Enabled & " orient " & f.OrientationToolStripMenuItem.Enabled & " mag " & f.MagneticSensorToolStripMenuItem.Enabled & " chk " & f.CheckConfigurationToolStripMenuItem.Enabled)
            Pump(300)
            sb.AppendLine("mem " & f.MemoryTestToolStripMenuItem.Enabled & " temp " & f.TempHistToolStripMenuItem.Enabled & " orient " & f.OrientationToolStripMenuItem.Enabled & " mag " & f.MagneticSensorToolStripMenuItem.Enabled & " chk " & f.CheckConfigurationToolStripMenuItem.Enabled)
            sb.AppendLine("full " & Logger_C4_Protocol.CurrentFeatures_C4.FullHardwareOptions & " name " & Logger_C4_Protocol.CurrentFeatures_C4.Name)
            Dim s = ""
            For a = &H40 To &H62 : s &= Simulator_C4.Simu_Memory(a).ToString("X2") & " " : Next
            sb.AppendLine("sim 40: " & s)
            s = ""
            For a = &H40 To &H62 : s &= Logger_C4_Protocol.C4_Memory(a).ToString("X2") & " " : Next
            sb.AppendLine("c4  40: " & s)
            System.IO.File.WriteAllText("/tmp/ttools-dbg/out.txt", sb.ToString)
        Finally
            CloseMainWindow(f)
        End Try
    End Sub
End Class
