Partial Class ReadDataForm_N4
    Friend SelectedChannels(8) As Boolean
    Friend Sub GotNumberOfRecords()
    End Sub
    Friend Sub GotStartHeader()
    End Sub
    Friend Sub ReceivedDataBlock()
    End Sub
    Friend Sub RxThread_ReceivedDataBlock()
    End Sub
    Friend Sub ReceivedChannel()
    End Sub
    Friend Sub LGRparams()
    End Sub
End Class
