''' <summary>
''' Help > Shortcut Keys: the shortcut of every menu item shown in the main window's menus, then
''' the keys handled by the main window itself (Form1 MainTabControl_KeyDown).
''' </summary>
Public Class ShortcutKeysForm

    ''' <summary>
    ''' Keys handled in MainTabControl_KeyDown that no menu item shows.
    ''' </summary>
    Private ReadOnly KeyboardKeys(,) As String = { _
        {"Enter, Space", "Local comms tab: communicate with the logger"}, _
        {"F1", "Channels tab: edit value"}, _
        {"Esc", "Channels tab: cancel input"}, _
        {"F10", "Switch between raw and application display"}, _
        {"Down", "Select the first row of the tab's list"}, _
        {"Ctrl+A", "Channels tab: select all"}, _
        {"Ctrl+C", "Channels tab: copy all"}, _
        {"Ctrl+Y", "Copy licence request information to the Clipboard"}, _
        {"Ctrl+0..9", "Set the chain ID"}, _
        {"Alt+1..9", "Select tab 1 to 9"}, _
        {"Alt+F2", "Decode the text on the Clipboard"}}

    Private Sub ShortcutKeysForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Text = My.Application.Info.ProductName & " - Shortcut Keys"
        KeysListView.Items.Clear()
        If Form1a.MyForm1 IsNot Nothing Then
            For Each item As ToolStripItem In Form1a.MyForm1.MenuStrip1.Items
                If item.Available AndAlso TypeOf item Is ToolStripMenuItem Then AddMenuKeys(CType(item, ToolStripMenuItem), "")
            Next
        End If
        For i As Integer = 0 To KeyboardKeys.GetUpperBound(0)
            KeysListView.Items.Add(New ListViewItem(New String() {KeyboardKeys(i, 0), KeyboardKeys(i, 1)}))
        Next
    End Sub

    Private Sub AddMenuKeys(ByVal menu As ToolStripMenuItem, ByVal path As String)
        path &= If(path = "", "", " > ") & menu.Text.Replace("&", "")
        Dim keys As String = menu.ShortcutKeyDisplayString
        If keys = "" AndAlso menu.ShortcutKeys <> System.Windows.Forms.Keys.None Then
            keys = New KeysConverter().ConvertToString(menu.ShortcutKeys)
        End If
        If keys <> "" Then KeysListView.Items.Add(New ListViewItem(New String() {keys, path}))
        ' Only items the menus can show are listed (Available ignores whether a menu is open).
        For Each item As ToolStripItem In menu.DropDownItems
            If item.Available AndAlso TypeOf item Is ToolStripMenuItem Then AddMenuKeys(CType(item, ToolStripMenuItem), path)
        Next
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Close()
    End Sub
End Class
