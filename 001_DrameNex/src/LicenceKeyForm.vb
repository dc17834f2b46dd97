Partial Class LicenceKeyForm
    Friend Sub ShowResult()
    End Sub
    Friend Sub RxThread_Result()
    End Sub
End Class
