''' <summary>
''' Shows a help page: the caller sets HelpFile (an .rtf file name such as "ErrorCategories.rtf")
''' and the form's bounds, then ShowDialog. The file is looked for beside the program and in its
''' Help folder.
''' </summary>
Public Class HelpForm
    ''' <summary>
    ''' HelpFile must be set before the form loads; left empty, FindHelpFile returns "" and the
    ''' not-found text is shown instead.
    ''' </summary>
    Friend HelpFile As String = ""

    Private Sub HelpForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Text = My.Application.Info.ProductName & " - Help - " & System.IO.Path.GetFileNameWithoutExtension(HelpFile)
        Dim path As String = FindHelpFile(HelpFile)
        If path = "" Then
            HelpRichTextBox.Text = "The help file """ & HelpFile & """ was not found in " & Application.StartupPath & "."
            Exit Sub
        End If
        Try
            ' The stream type follows the extension: ".rtf" in any case loads as RichText and any
            ' other name as plain text; a read failure is written into the box instead of being
            ' raised.
            HelpRichTextBox.LoadFile(path, If(path.EndsWith(".rtf", StringComparison.OrdinalIgnoreCase), _
                                              RichTextBoxStreamType.RichText, RichTextBoxStreamType.PlainText))
        Catch ex As Exception
            HelpRichTextBox.Text = "The help file """ & path & """ could not be read." & vbCrLf & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' A rooted name is used as it stands. A relative name is tried beside the program first and
    ''' then in its Help subfolder, so "ErrorCategories.rtf" beside the program wins over
    ''' Help\ErrorCategories.rtf. The result is "" when nothing exists.
    ''' </summary>
    Private Function FindHelpFile(ByVal name As String) As String
        If name = "" Then Return ""
        If System.IO.Path.IsPathRooted(name) Then Return If(System.IO.File.Exists(name), name, "")
        For Each folder As String In {Application.StartupPath, System.IO.Path.Combine(Application.StartupPath, "Help")}
            Dim path As String = System.IO.Path.Combine(folder, name)
            If System.IO.File.Exists(path) Then Return path
        Next
        Return ""
    End Function

    Private Sub HelpRichTextBox_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles HelpRichTextBox.LinkClicked
        Try
            ' Any exception from opening the link becomes a message box, so a bad link leaves the
            ' help page open.
            OpenOnDesktop(e.LinkText)
        Catch ex As Exception
            MsgBox("Unable to open " & e.LinkText & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Close_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Button.Click
        Close()
    End Sub
End Class
