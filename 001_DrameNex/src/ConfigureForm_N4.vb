Partial Class ConfigureForm_N4
    Friend PathAndFileName As String
    Friend Sub WrittenConfigBlock()
    End Sub
    Friend Sub FinishedConfig()
    End Sub
    Friend Sub CommsTerminated()
    End Sub
End Class
