Public Class TtoolsDebugTests
    <Fact>
    Public Sub Dbg()
        Dim f = StartMainWindow()
        Dim sb As New System.Text.StringBuilder
        Try
            ConnectToSimulator(f)
            Options.CurrentOptions.LicensedOptions = 2048UL : Options.CurrentOptions.OptionsList2 = 2048UL
            PumpUntil(Function() f.ConfigureEditToolStripMenuItem.Enabled, "notepad read")
            Dim d As New ConfigureEditForm
            Form1a.ConfigureEditObj = d
            Try
                GetType(ConfigureEditForm).GetMethod("ConfigureEditForm_Load", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d, New Object() {d, EventArgs.Empty})
                sb.AppendLine("load ok")
            Catch ex As Exception
                sb.AppendLine("LOAD: " & ex.InnerException.ToString)
            End Try
        Catch ex As Exception
            sb.AppendLine(ex.ToString)
        Finally
            System.IO.File.WriteAllText("/tmp/ttools-dbg/out.txt", sb.ToString)
            CloseMainWindow(f)
        End Try
    End Sub
End Class
