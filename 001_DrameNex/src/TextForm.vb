''' <summary>
''' Shows lines of text (e.g. the memory changes of Configure > Edit) in a read-only box.
''' </summary>
Public Class TextForm

    Friend Sub FormTitle(ByVal title As String)
        Me.Text = title
    End Sub

    Friend Sub AppendLine(ByVal line As String)
        TextBox1.AppendText(line & vbCrLf)
    End Sub

    Private Sub TextForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        TextBox1.SelectionStart = 0
        TextBox1.SelectionLength = 0
    End Sub

End Class
