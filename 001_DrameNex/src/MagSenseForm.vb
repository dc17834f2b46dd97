Public Class MagSenseForm
    Friend ProcessEnable As Boolean
    Friend Function Process() As Boolean
    End Function
    Friend Sub ReadSensor()
    End Sub
End Class
