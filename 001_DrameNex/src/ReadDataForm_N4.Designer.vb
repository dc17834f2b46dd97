<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReadDataForm_N4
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
        Me.ChannelsLabel = New System.Windows.Forms.Label()
        Me.ChannelsCheckedListBox = New System.Windows.Forms.CheckedListBox()
        Me.FolderLabel = New System.Windows.Forms.Label()
        Me.ReadProgressBar = New System.Windows.Forms.ProgressBar()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ReadButton = New System.Windows.Forms.Button()
        Me.ShowFilesButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ChannelsLabel
        '
        Me.ChannelsLabel.Location = New System.Drawing.Point(12, 9)
        Me.ChannelsLabel.AutoSize = True
        Me.ChannelsLabel.Text = "Channels to read:"
        Me.ChannelsLabel.Name = "ChannelsLabel"
        '
        'ChannelsCheckedListBox
        '
        Me.ChannelsCheckedListBox.Location = New System.Drawing.Point(12, 27)
        Me.ChannelsCheckedListBox.Size = New System.Drawing.Size(360, 124)
        Me.ChannelsCheckedListBox.CheckOnClick = True
        Me.ChannelsCheckedListBox.TabIndex = 0
        Me.ChannelsCheckedListBox.Name = "ChannelsCheckedListBox"
        '
        'FolderLabel
        '
        Me.FolderLabel.Location = New System.Drawing.Point(12, 160)
        Me.FolderLabel.Size = New System.Drawing.Size(360, 42)
        Me.FolderLabel.Text = ""
        Me.FolderLabel.Name = "FolderLabel"
        '
        'ReadProgressBar
        '
        Me.ReadProgressBar.Location = New System.Drawing.Point(12, 206)
        Me.ReadProgressBar.Size = New System.Drawing.Size(360, 18)
        Me.ReadProgressBar.Name = "ReadProgressBar"
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(12, 230)
        Me.StatusLabel.Size = New System.Drawing.Size(360, 42)
        Me.StatusLabel.Text = ""
        Me.StatusLabel.Name = "StatusLabel"
        '
        'ReadButton
        '
        Me.ReadButton.Location = New System.Drawing.Point(135, 283)
        Me.ReadButton.Size = New System.Drawing.Size(75, 23)
        Me.ReadButton.TabIndex = 1
        Me.ReadButton.Text = "&Read"
        Me.ReadButton.Name = "ReadButton"
        '
        'ShowFilesButton
        '
        Me.ShowFilesButton.Location = New System.Drawing.Point(216, 283)
        Me.ShowFilesButton.Size = New System.Drawing.Size(75, 23)
        Me.ShowFilesButton.TabIndex = 2
        Me.ShowFilesButton.Enabled = False
        Me.ShowFilesButton.Text = "&Show Files"
        Me.ShowFilesButton.Name = "ShowFilesButton"
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(297, 283)
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.TabIndex = 3
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Text = "Cancel"
        Me.CloseButton.Name = "CloseButton"
        '
        'ReadDataForm_N4
        '
        Me.AcceptButton = Me.ReadButton
        Me.CancelButton = Me.CloseButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 318)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.ShowFilesButton)
        Me.Controls.Add(Me.ReadButton)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.ReadProgressBar)
        Me.Controls.Add(Me.FolderLabel)
        Me.Controls.Add(Me.ChannelsCheckedListBox)
        Me.Controls.Add(Me.ChannelsLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "ReadDataForm_N4"
        Me.Text = "Read Data"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ChannelsLabel As System.Windows.Forms.Label
    Friend WithEvents ChannelsCheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents FolderLabel As System.Windows.Forms.Label
    Friend WithEvents ReadProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents ReadButton As System.Windows.Forms.Button
    Friend WithEvents ShowFilesButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
End Class
