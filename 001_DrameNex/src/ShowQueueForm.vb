Public Class ShowQueueForm
    Friend Sub UpdateCommsList()
    End Sub
End Class
