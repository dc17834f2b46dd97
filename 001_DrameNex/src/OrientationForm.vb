Public Class OrientationForm
    Friend Sub AccelRead()
    End Sub
    Friend Sub RxThread_AccelRead()
    End Sub
    Friend Sub ReadSensor()
    End Sub
End Class
