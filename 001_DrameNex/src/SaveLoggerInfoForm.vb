Public Class SaveLoggerInfoForm
    Friend Sub ReadMemoryNext()
    End Sub
    Friend Sub ReadFWSize()
    End Sub
    Friend Sub ReadInfoDone()
    End Sub
End Class
