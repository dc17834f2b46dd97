Public Class CalibrateForm_N4
    Inherits System.Windows.Forms.Form
    Friend Channel As Integer
    Friend Sub N4_CalibrateRead()
    End Sub
    Friend Sub N4_CalibrateUpdate()
    End Sub
    Friend Sub ReadLiveValue()
    End Sub
End Class
