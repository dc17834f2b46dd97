Partial Class NewBatteryForm
    Friend ExtBattReset As Boolean
    Friend Sub ReadNewBattery()
    End Sub
End Class
