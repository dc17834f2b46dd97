Partial Class ReadDataForm_C4
    Friend SelectedChannels(7) As Boolean
    Friend Sub ReceivedDataBlock()
    End Sub
    Friend Sub RxThread_ReceivedDataBlock()
    End Sub
    Friend Sub ReceivedChannel()
    End Sub
    Friend Sub LGRparams()
    End Sub
    Friend Sub CommsTerminated()
    End Sub
End Class
