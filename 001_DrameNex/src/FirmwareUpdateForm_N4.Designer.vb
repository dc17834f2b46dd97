<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FirmwareUpdateForm_N4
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
        Me.FolderLabel = New System.Windows.Forms.Label()
        Me.FilesListBox = New System.Windows.Forms.ListBox()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.FileInfoLabel = New System.Windows.Forms.Label()
        Me.EMInfoLabel = New System.Windows.Forms.Label()
        Me.WriteProgressBar = New System.Windows.Forms.ProgressBar()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.UpdateButton = New System.Windows.Forms.Button()
        Me.Close_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'FolderLabel
        '
        Me.FolderLabel.Location = New System.Drawing.Point(12, 9)
        Me.FolderLabel.Size = New System.Drawing.Size(460, 16)
        Me.FolderLabel.Name = "FolderLabel"
        '
        'FilesListBox
        '
        Me.FilesListBox.Location = New System.Drawing.Point(12, 28)
        Me.FilesListBox.Size = New System.Drawing.Size(379, 160)
        Me.FilesListBox.TabIndex = 0
        Me.FilesListBox.Name = "FilesListBox"
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(397, 28)
        Me.BrowseButton.Size = New System.Drawing.Size(75, 23)
        Me.BrowseButton.TabIndex = 1
        Me.BrowseButton.Text = "&Browse..."
        Me.BrowseButton.Name = "BrowseButton"
        '
        'FileInfoLabel
        '
        Me.FileInfoLabel.Location = New System.Drawing.Point(12, 195)
        Me.FileInfoLabel.Size = New System.Drawing.Size(460, 16)
        Me.FileInfoLabel.Name = "FileInfoLabel"
        '
        'EMInfoLabel
        '
        Me.EMInfoLabel.Location = New System.Drawing.Point(12, 215)
        Me.EMInfoLabel.Size = New System.Drawing.Size(460, 16)
        Me.EMInfoLabel.Name = "EMInfoLabel"
        '
        'WriteProgressBar
        '
        Me.WriteProgressBar.Location = New System.Drawing.Point(12, 238)
        Me.WriteProgressBar.Size = New System.Drawing.Size(460, 14)
        Me.WriteProgressBar.Name = "WriteProgressBar"
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(12, 261)
        Me.StatusLabel.Size = New System.Drawing.Size(294, 30)
        Me.StatusLabel.Name = "StatusLabel"
        '
        'UpdateButton
        '
        Me.UpdateButton.Enabled = False
        Me.UpdateButton.Location = New System.Drawing.Point(316, 258)
        Me.UpdateButton.Size = New System.Drawing.Size(75, 23)
        Me.UpdateButton.TabIndex = 2
        Me.UpdateButton.Text = "&Update"
        Me.UpdateButton.Name = "UpdateButton"
        '
        'Close_Button
        '
        Me.Close_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close_Button.Location = New System.Drawing.Point(397, 258)
        Me.Close_Button.Size = New System.Drawing.Size(75, 23)
        Me.Close_Button.TabIndex = 3
        Me.Close_Button.Text = "Close"
        Me.Close_Button.Name = "Close_Button"
        '
        'FirmwareUpdateForm_N4
        '
        Me.CancelButton = Me.Close_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 297)
        Me.Controls.Add(Me.Close_Button)
        Me.Controls.Add(Me.UpdateButton)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.WriteProgressBar)
        Me.Controls.Add(Me.EMInfoLabel)
        Me.Controls.Add(Me.FileInfoLabel)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.FilesListBox)
        Me.Controls.Add(Me.FolderLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "FirmwareUpdateForm_N4"
        Me.Text = "EM Firmware Update"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FolderLabel As System.Windows.Forms.Label
    Friend WithEvents FilesListBox As System.Windows.Forms.ListBox
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents FileInfoLabel As System.Windows.Forms.Label
    Friend WithEvents EMInfoLabel As System.Windows.Forms.Label
    Friend WithEvents WriteProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents UpdateButton As System.Windows.Forms.Button
    Friend WithEvents Close_Button As System.Windows.Forms.Button
End Class
