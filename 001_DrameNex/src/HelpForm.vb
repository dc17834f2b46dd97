Public Class HelpForm
    Friend HelpFile As String = ""
End Class
