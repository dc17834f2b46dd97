Public Class HardwareBuildForm_N4
    Inherits System.Windows.Forms.Form
    Friend Sub ReadHWEdit()
    End Sub
End Class
