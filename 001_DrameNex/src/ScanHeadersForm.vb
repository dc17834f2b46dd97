Public Class ScanHeadersForm
    Friend Sub PresentHeaders()
    End Sub
    Friend Sub RxThread_C4_HeaderRead1()
    End Sub
    Friend Sub RxThread_C4_HeaderRead2()
    End Sub
End Class
