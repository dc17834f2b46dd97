Public Class TempHistForm
    Friend Sub TempHistRead()
    End Sub
End Class
