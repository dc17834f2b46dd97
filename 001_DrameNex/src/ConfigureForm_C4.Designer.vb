<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigureForm_C4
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
        Me.FilesLabel = New System.Windows.Forms.Label()
        Me.FilesListBox = New System.Windows.Forms.ListBox()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.InfoTextBox = New System.Windows.Forms.TextBox()
        Me.WriteProgressBar = New System.Windows.Forms.ProgressBar()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.LoadButton = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'FilesLabel
        '
        Me.FilesLabel.Location = New System.Drawing.Point(12, 9)
        Me.FilesLabel.Size = New System.Drawing.Size(380, 16)
        Me.FilesLabel.Text = ""
        Me.FilesLabel.Name = "FilesLabel"
        '
        'FilesListBox
        '
        Me.FilesListBox.Location = New System.Drawing.Point(12, 28)
        Me.FilesListBox.Size = New System.Drawing.Size(200, 264)
        Me.FilesListBox.TabIndex = 0
        Me.FilesListBox.Name = "FilesListBox"
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(12, 297)
        Me.BrowseButton.Size = New System.Drawing.Size(75, 23)
        Me.BrowseButton.TabIndex = 1
        Me.BrowseButton.Text = "&Browse..."
        Me.BrowseButton.Name = "BrowseButton"
        '
        'InfoTextBox
        '
        Me.InfoTextBox.Location = New System.Drawing.Point(220, 28)
        Me.InfoTextBox.Size = New System.Drawing.Size(252, 292)
        Me.InfoTextBox.Multiline = True
        Me.InfoTextBox.ReadOnly = True
        Me.InfoTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.InfoTextBox.WordWrap = False
        Me.InfoTextBox.TabIndex = 2
        Me.InfoTextBox.Name = "InfoTextBox"
        '
        'WriteProgressBar
        '
        Me.WriteProgressBar.Location = New System.Drawing.Point(12, 326)
        Me.WriteProgressBar.Size = New System.Drawing.Size(460, 14)
        Me.WriteProgressBar.Name = "WriteProgressBar"
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(12, 349)
        Me.StatusLabel.Size = New System.Drawing.Size(294, 26)
        Me.StatusLabel.Text = ""
        Me.StatusLabel.Name = "StatusLabel"
        '
        'LoadButton
        '
        Me.LoadButton.Location = New System.Drawing.Point(316, 345)
        Me.LoadButton.Size = New System.Drawing.Size(75, 23)
        Me.LoadButton.Enabled = False
        Me.LoadButton.TabIndex = 3
        Me.LoadButton.Text = "&Load"
        Me.LoadButton.Name = "LoadButton"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(397, 345)
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.TabIndex = 4
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'ConfigureForm_C4
        '
        Me.AcceptButton = Me.LoadButton
        Me.CancelButton = Me.Cancel_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 380)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.LoadButton)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.WriteProgressBar)
        Me.Controls.Add(Me.InfoTextBox)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.FilesListBox)
        Me.Controls.Add(Me.FilesLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "ConfigureForm_C4"
        Me.Text = "Load Configuration File"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents FilesLabel As System.Windows.Forms.Label
    Friend WithEvents FilesListBox As System.Windows.Forms.ListBox
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents InfoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents WriteProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents LoadButton As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
