Public Class SensorToolkitForm

End Class
