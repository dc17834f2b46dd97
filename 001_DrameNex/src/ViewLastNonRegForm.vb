Partial Class ViewLastNonRegForm
    Friend Sub SignalInfoReceived()
    End Sub
End Class
