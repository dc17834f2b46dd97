<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShortcutKeysForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.KeysListView = New System.Windows.Forms.ListView()
        Me.KeyColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.ActionColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'KeysListView
        '
        Me.KeysListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeysListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.KeyColumnHeader, Me.ActionColumnHeader})
        Me.KeysListView.FullRowSelect = True
        Me.KeysListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.KeysListView.Location = New System.Drawing.Point(0, 0)
        Me.KeysListView.Name = "KeysListView"
        Me.KeysListView.Size = New System.Drawing.Size(460, 360)
        Me.KeysListView.TabIndex = 0
        Me.KeysListView.View = System.Windows.Forms.View.Details
        '
        'KeyColumnHeader
        '
        Me.KeyColumnHeader.Text = "Keys"
        Me.KeyColumnHeader.Width = 90
        '
        'ActionColumnHeader
        '
        Me.ActionColumnHeader.Text = "Action"
        Me.ActionColumnHeader.Width = 345
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.Location = New System.Drawing.Point(377, 367)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "OK"
        '
        'ShortcutKeysForm
        '
        Me.AcceptButton = Me.OKButton
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(460, 398)
        Me.Controls.Add(Me.KeysListView)
        Me.Controls.Add(Me.OKButton)
        Me.MinimizeBox = False
        Me.Name = "ShortcutKeysForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Shortcut Keys"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KeysListView As System.Windows.Forms.ListView
    Friend WithEvents KeyColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ActionColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents OKButton As System.Windows.Forms.Button

End Class
