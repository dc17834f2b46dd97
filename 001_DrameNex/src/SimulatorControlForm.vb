Public Class SimulatorControlForm

End Class
