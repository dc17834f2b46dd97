Public Class SimulatorSettingsForm

End Class
