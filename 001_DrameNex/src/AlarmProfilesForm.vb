Public Class AlarmProfilesForm
    Friend Sub BlockTransferred()
    End Sub
    Friend Sub TransferredAll()
    End Sub
End Class
