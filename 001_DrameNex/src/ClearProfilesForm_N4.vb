Public Class ClearProfilesForm_N4
    Inherits System.Windows.Forms.Form
    Friend PresConTable As Byte
    Friend Sub WrittenBlock()
    End Sub
    Friend Sub CommsTerminated()
    End Sub
End Class
