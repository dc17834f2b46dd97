''' <summary>
''' Edits the Ctrl+F1..F10 strings of the terminal (Options.CurrentOptions.FnKeyString(page, key)),
''' page by page. Edits take effect at once; they are saved to the registry when the form closes.
''' </summary>
Public Class FunctionKeysForm

    ''' <summary>
    ''' One text box per Ctrl+F key row; row k always edits key k of the page selected in
    ''' PageComboBox, and its Tag holds k.
    ''' </summary>
    Private KeyTextBoxes(Options.MAXPAGES - 1) As TextBox
    ''' <summary>
    ''' Set while the form fills controls itself, so the TextChanged and SelectedIndexChanged
    ''' handlers ignore those changes instead of writing them back into the options.
    ''' </summary>
    Private Loading As Boolean

    Private Sub FunctionKeysForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Loading = True
        KeysTableLayoutPanel.RowCount = Options.MAXPAGES
        For k As Integer = 0 To Options.MAXPAGES - 1
            KeysTableLayoutPanel.RowStyles.Add(New RowStyle(SizeType.Absolute, 26.0!))
            Dim l As New Label With {.Text = "Ctrl+F" & (k + 1), .AutoSize = True, .Anchor = AnchorStyles.Left}
            Dim t As New TextBox With {.Dock = DockStyle.Fill, .Tag = k, .Font = New Font("Courier New", 9.0!)}
            AddHandler t.TextChanged, AddressOf KeyTextBox_TextChanged
            KeyTextBoxes(k) = t
            KeysTableLayoutPanel.Controls.Add(l, 0, k)
            KeysTableLayoutPanel.Controls.Add(t, 1, k)
        Next
        For p As Integer = 0 To Options.MAXPAGES - 1
            PageComboBox.Items.Add(PageName(p))
        Next
        ' A stored page index outside 0 to MAXPAGES-1 falls back to the first page.
        Dim page As Integer = Options.CurrentOptions.FnKeyCurrentPageIndex
        If page < 0 Or page >= Options.MAXPAGES Then page = 0
        ' Cleared before SelectedIndex is set so PageComboBox_SelectedIndexChanged runs and fills
        ' the name and key boxes for that page.
        Loading = False
        PageComboBox.SelectedIndex = page
    End Sub

    Private Function PageName(ByVal page As Integer) As String
        Dim s As String = Options.CurrentOptions.FnKeyPageName(page)
        ' An empty page name is shown as its 1-based number, e.g. page 2 gives "Page 3".
        If s = "" Then s = "Page " & (page + 1)
        Return s
    End Function

    Private Sub PageComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageComboBox.SelectedIndexChanged
        If Loading Or PageComboBox.SelectedIndex < 0 Then Exit Sub
        Dim page As Integer = PageComboBox.SelectedIndex
        Options.CurrentOptions.FnKeyCurrentPageIndex = CShort(page)
        ' Guards the assignments below so they are not saved back as edits; appending "" turns a
        ' Nothing string into an empty one.
        Loading = True
        PageNameTextBox.Text = PageName(page)
        For k As Integer = 0 To Options.MAXPAGES - 1
            KeyTextBoxes(k).Text = Options.CurrentOptions.FnKeyString(page, k) & ""
        Next
        Loading = False
    End Sub

    Private Sub PageNameTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageNameTextBox.TextChanged
        If Loading Or PageComboBox.SelectedIndex < 0 Then Exit Sub
        Dim page As Integer = PageComboBox.SelectedIndex
        Options.CurrentOptions.FnKeyPageName(page) = PageNameTextBox.Text
        ' Renaming the list entry keeps the combo in step with the name; an emptied name shows as
        ' "Page n" there while the stored name stays empty.
        Loading = True
        PageComboBox.Items(page) = PageName(page)
        Loading = False
    End Sub

    Private Sub KeyTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Loading Or PageComboBox.SelectedIndex < 0 Then Exit Sub
        Dim t As TextBox = CType(sender, TextBox)
        Options.CurrentOptions.FnKeyString(PageComboBox.SelectedIndex, CInt(t.Tag)) = t.Text
    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub FunctionKeysForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Saves only the function key part of the options; clearing FunctionKeysObj marks the
        ' dialog as closed.
        Options.SaveOptions(Options.SaveOptionsMasks.FnKeys)
        Form1a.FunctionKeysObj = Nothing
    End Sub

End Class
