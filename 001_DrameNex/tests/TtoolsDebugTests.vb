Public Class TtoolsDebugTests
    <Fact>
    Public Sub Dbg()
        Dim f = StartMainWindow()
        Dim sb As New System.Text.StringBuilder
        Try
            ConnectToSimulator(f)
            Options.CurrentOptions.LicensedOptions = 2048UL : Options.CurrentOptions.OptionsList2 = 2048UL
            PumpUntil(Function() f.ConfigureEditToolStripMenuItem.Enabled, "notepad read")
            Dim h As EventHandler(Of Runtime.ExceptionServices.FirstChanceExceptionEventArgs) = Sub(s, e) sb.AppendLine("FIRST " & e.Exception.GetType.Name & " " & e.Exception.Message & " " & New Diagnostics.StackTrace(1, False).ToString.Substring(0, 600))
            AddHandler AppDomain.CurrentDomain.FirstChanceException, h
            WhenDialogOpens(Of ConfigureEditForm)(Sub(d)
                Pump(10)
                sb.AppendLine("arrays null: " & (GetType(ConfigureEditForm).GetField("EnableLoggingCheckBoxes", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(d) Is Nothing))
                sb.AppendLine("same " & (d Is Form1a.ConfigureEditObj) & " maxlen " & d.TitleTextBox.MaxLength & " title '" & d.TitleTextBox.Text & "' visible " & d.Visible & " created " & d.IsHandleCreated)
                Try
                    GetType(Form).GetMethod("OnLoad", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d, New Object() {EventArgs.Empty})
                    sb.AppendLine("onload ok")
                Catch ex As Exception
                    sb.AppendLine("ONLOAD " & ex.InnerException.ToString)
                End Try
                d.Close()
            End Sub)
            f.ConfigureEditToolStripMenuItem.PerformClick()
            RemoveHandler AppDomain.CurrentDomain.FirstChanceException, h
        Catch ex As Exception
            sb.AppendLine(ex.ToString)
        Finally
            System.IO.File.WriteAllText("/tmp/ttools-dbg/out.txt", sb.ToString)
            CloseMainWindow(f)
        End Try
    End Sub
End Class
