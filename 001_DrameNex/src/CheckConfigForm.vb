Public Class CheckConfigForm
    Friend Sub Process()
    End Sub
End Class
