Public Class WaterSamplingValveForm
    Friend Sub Process()
    End Sub
    Friend Sub ReadStatus()
    End Sub
End Class
