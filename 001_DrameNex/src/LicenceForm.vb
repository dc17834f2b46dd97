Public Class LicenceForm
    Friend OptionsUpdated As Boolean = False
End Class
