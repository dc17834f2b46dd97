Public Class ShortcutKeysForm

End Class
