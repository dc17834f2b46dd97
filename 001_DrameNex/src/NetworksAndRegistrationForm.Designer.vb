<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NetworksAndRegistrationForm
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
        Me.StatusTextBox = New System.Windows.Forms.TextBox()
        Me.NetworksListView = New System.Windows.Forms.ListView()
        Me.StatusColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.NameColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.PLMNColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.AcTColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.RefreshButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.RegisterButton = New System.Windows.Forms.Button()
        Me.AutomaticButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'StatusTextBox
        '
        Me.StatusTextBox.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.StatusTextBox.Location = New System.Drawing.Point(12, 12)
        Me.StatusTextBox.Multiline = True
        Me.StatusTextBox.Name = "StatusTextBox"
        Me.StatusTextBox.ReadOnly = True
        Me.StatusTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.StatusTextBox.Size = New System.Drawing.Size(460, 110)
        Me.StatusTextBox.TabIndex = 0
        '
        'NetworksListView
        '
        Me.NetworksListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.StatusColumnHeader, Me.NameColumnHeader, Me.PLMNColumnHeader, Me.AcTColumnHeader})
        Me.NetworksListView.FullRowSelect = True
        Me.NetworksListView.HideSelection = False
        Me.NetworksListView.Location = New System.Drawing.Point(12, 130)
        Me.NetworksListView.MultiSelect = False
        Me.NetworksListView.Name = "NetworksListView"
        Me.NetworksListView.Size = New System.Drawing.Size(460, 150)
        Me.NetworksListView.TabIndex = 1
        Me.NetworksListView.View = System.Windows.Forms.View.Details
        '
        'StatusColumnHeader
        '
        Me.StatusColumnHeader.Text = "Status"
        Me.StatusColumnHeader.Width = 80
        '
        'NameColumnHeader
        '
        Me.NameColumnHeader.Text = "Network"
        Me.NameColumnHeader.Width = 200
        '
        'PLMNColumnHeader
        '
        Me.PLMNColumnHeader.Text = "Code"
        Me.PLMNColumnHeader.Width = 70
        '
        'AcTColumnHeader
        '
        Me.AcTColumnHeader.Text = "Technology"
        Me.AcTColumnHeader.Width = 80
        '
        'RefreshButton
        '
        Me.RefreshButton.Location = New System.Drawing.Point(12, 290)
        Me.RefreshButton.Name = "RefreshButton"
        Me.RefreshButton.Size = New System.Drawing.Size(80, 23)
        Me.RefreshButton.TabIndex = 2
        Me.RefreshButton.Text = "Refresh"
        '
        'SearchButton
        '
        Me.SearchButton.Location = New System.Drawing.Point(98, 290)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(80, 23)
        Me.SearchButton.TabIndex = 3
        Me.SearchButton.Text = "Search"
        '
        'RegisterButton
        '
        Me.RegisterButton.Location = New System.Drawing.Point(184, 290)
        Me.RegisterButton.Name = "RegisterButton"
        Me.RegisterButton.Size = New System.Drawing.Size(80, 23)
        Me.RegisterButton.TabIndex = 4
        Me.RegisterButton.Text = "Register"
        '
        'AutomaticButton
        '
        Me.AutomaticButton.Location = New System.Drawing.Point(270, 290)
        Me.AutomaticButton.Name = "AutomaticButton"
        Me.AutomaticButton.Size = New System.Drawing.Size(80, 23)
        Me.AutomaticButton.TabIndex = 5
        Me.AutomaticButton.Text = "Automatic"
        '
        'CloseButton
        '
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(392, 290)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(80, 23)
        Me.CloseButton.TabIndex = 6
        Me.CloseButton.Text = "Close"
        '
        'NetworksAndRegistrationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(484, 322)
        Me.Controls.Add(Me.StatusTextBox)
        Me.Controls.Add(Me.NetworksListView)
        Me.Controls.Add(Me.RefreshButton)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.RegisterButton)
        Me.Controls.Add(Me.AutomaticButton)
        Me.Controls.Add(Me.CloseButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NetworksAndRegistrationForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Networks And Registration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents StatusTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NetworksListView As System.Windows.Forms.ListView
    Friend WithEvents StatusColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents NameColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents PLMNColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents AcTColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents RefreshButton As System.Windows.Forms.Button
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents RegisterButton As System.Windows.Forms.Button
    Friend WithEvents AutomaticButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button

End Class
