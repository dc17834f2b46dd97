Partial Class AlarmsRxForm
    Friend Sub AlarmsRxReceived()
    End Sub
End Class
