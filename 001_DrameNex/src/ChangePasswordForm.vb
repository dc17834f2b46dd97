Partial Class ChangePasswordForm
    Friend Password As String
End Class
