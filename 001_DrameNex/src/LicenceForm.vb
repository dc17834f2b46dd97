''' <summary>
''' Help > Licence: enter the PC licence key. The key is checked with Options.GetLicenceKeyInfo
''' (signature and this PC's network address); only a key that passes is stored, and only the
''' options it grants become usable. OptionsUpdated tells the caller to rebuild the menus.
''' </summary>
Public Class LicenceForm
    Friend OptionsUpdated As Boolean = False

    Private Sub LicenceForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Text = My.Application.Info.ProductName & " - Licence"
        KeyTextBox.Text = Options.CurrentOptions.LicenceKey
        ShowKeyInfo()
    End Sub

    Private Function EnteredKey() As String
        ' Line breaks and spaces picked up when the key was pasted are not part of the Base64 text.
        Return System.Text.RegularExpressions.Regex.Replace(KeyTextBox.Text, "\s", "")
    End Function

    ''' <summary>
    ''' Checks the entered key, shows the result and the options it grants, and returns the check.
    ''' </summary>
    Private Function ShowKeyInfo() As Options.LicenceKeyInfo
        Dim key As String = EnteredKey()
        Dim info As Options.LicenceKeyInfo = Options.GetLicenceKeyInfo(key)
        LicensedListBox.Items.Clear()
        If key = "" Then
            StatusLabel.Text = "No licence key: licensed functions are disabled."
        ElseIf Not info.Valid Then
            StatusLabel.Text = "This is not a valid licence key."
        ElseIf Not info.MACAddressMatch Then
            StatusLabel.Text = "The key is for MAC address " & Options.MACToText(info.MACAddress) & ", which is not on this PC."
        Else
            StatusLabel.Text = "Valid licence key for this PC (" & Options.MACToText(info.MACAddress) & "). Licensed functions:"
            For bit As Integer = 0 To Options.Options2Text.Length - 1
                If (info.Options And (1UL << bit)) <> 0 Then LicensedListBox.Items.Add(Options.Options2Text(bit))
            Next
        End If
        Return info
    End Function

    Private Sub CheckButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckButton.Click
        ShowKeyInfo()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim key As String = EnteredKey()
        Dim info As Options.LicenceKeyInfo = ShowKeyInfo()
        Dim licensed As ULong = 0
        If key <> "" Then
            If Not (info.Valid AndAlso info.MACAddressMatch) Then
                MsgBox(StatusLabel.Text & vbCrLf & "The key has not been stored.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            licensed = info.Options
        End If
        With Options.CurrentOptions
            If key <> .LicenceKey OrElse licensed <> .LicensedOptions Then
                ' Options newly granted start switched on (as SaveOptions stores unlicensed bits
                ' as 1); every option the key does not grant is cleared.
                Dim optionslist2 As ULong = (.OptionsList2 Or (licensed And Not .LicensedOptions)) And licensed
                .LicenceKey = key
                .LicensedOptions = licensed
                .OptionsList2 = optionslist2
                Options.SaveOptions(Options.SaveOptionsMasks.LicenceKey Or Options.SaveOptionsMasks.OptionsList2)
                OptionsUpdated = True
            End If
        End With
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Close()
    End Sub
End Class
