Partial Class ConfigureForm_C4
    Friend PathAndFileName As String
    Friend ReadingHWCFG As Boolean
    Friend ReadingHWMAP As Boolean
    Friend Sub WrittenConfigBlock()
    End Sub
    Friend Sub FinishedConfig()
    End Sub
    Friend Sub CommsTerminated()
    End Sub
End Class
