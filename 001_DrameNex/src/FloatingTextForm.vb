''' <summary>
''' A borderless tip window that floats over another form (EditNotepadForm shows the size of a
''' field being resized in it). The owner sets FloatingTextLabel.Text, Size and Location.
''' </summary>
Public Class FloatingTextForm

    ' The tip must not take the focus from the form that shows it.
    Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
        Get
            Return True
        End Get
    End Property

End Class
