Partial Class LogsForm
    Friend Sub GotLogPointers()
    End Sub
    Friend Sub GotLogs()
    End Sub
End Class
