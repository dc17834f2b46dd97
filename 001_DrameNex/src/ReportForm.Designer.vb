<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportForm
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
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.SnapshotPictureBox = New System.Windows.Forms.PictureBox()
        Me.IssuePanel = New System.Windows.Forms.Panel()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.IncludeStateCheckBox = New System.Windows.Forms.CheckBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.EmailButton = New System.Windows.Forms.Button()
        Me.OpenFolderButton = New System.Windows.Forms.Button()
        Me.Close_Button = New System.Windows.Forms.Button()
        CType(Me.SnapshotPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.IssuePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'InfoLabel
        '
        Me.InfoLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel.Location = New System.Drawing.Point(12, 9)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(536, 45)
        Me.InfoLabel.TabIndex = 0
        '
        'SnapshotPictureBox
        '
        Me.SnapshotPictureBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SnapshotPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SnapshotPictureBox.Location = New System.Drawing.Point(12, 57)
        Me.SnapshotPictureBox.Name = "SnapshotPictureBox"
        Me.SnapshotPictureBox.Size = New System.Drawing.Size(536, 300)
        Me.SnapshotPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.SnapshotPictureBox.TabIndex = 1
        Me.SnapshotPictureBox.TabStop = False
        '
        'IssuePanel
        '
        Me.IssuePanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IssuePanel.Controls.Add(Me.NameLabel)
        Me.IssuePanel.Controls.Add(Me.NameTextBox)
        Me.IssuePanel.Controls.Add(Me.DescriptionLabel)
        Me.IssuePanel.Controls.Add(Me.DescriptionTextBox)
        Me.IssuePanel.Controls.Add(Me.IncludeStateCheckBox)
        Me.IssuePanel.Location = New System.Drawing.Point(12, 57)
        Me.IssuePanel.Name = "IssuePanel"
        Me.IssuePanel.Size = New System.Drawing.Size(536, 300)
        Me.IssuePanel.TabIndex = 2
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(0, 6)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.TabIndex = 0
        Me.NameLabel.Text = "Your name and contact:"
        '
        'NameTextBox
        '
        Me.NameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NameTextBox.Location = New System.Drawing.Point(140, 3)
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Size = New System.Drawing.Size(396, 20)
        Me.NameTextBox.TabIndex = 1
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.Location = New System.Drawing.Point(0, 32)
        Me.DescriptionLabel.Name = "DescriptionLabel"
        Me.DescriptionLabel.TabIndex = 2
        Me.DescriptionLabel.Text = "Describe the issue (what you did, what happened, what you expected):"
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DescriptionTextBox.Location = New System.Drawing.Point(0, 50)
        Me.DescriptionTextBox.Multiline = True
        Me.DescriptionTextBox.Name = "DescriptionTextBox"
        Me.DescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescriptionTextBox.Size = New System.Drawing.Size(536, 222)
        Me.DescriptionTextBox.TabIndex = 3
        '
        'IncludeStateCheckBox
        '
        Me.IncludeStateCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.IncludeStateCheckBox.AutoSize = True
        Me.IncludeStateCheckBox.Checked = True
        Me.IncludeStateCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.IncludeStateCheckBox.Location = New System.Drawing.Point(0, 280)
        Me.IncludeStateCheckBox.Name = "IncludeStateCheckBox"
        Me.IncludeStateCheckBox.TabIndex = 4
        Me.IncludeStateCheckBox.Text = "Include the program and logger state"
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.Location = New System.Drawing.Point(12, 366)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(100, 23)
        Me.SaveButton.TabIndex = 3
        Me.SaveButton.Text = "Save Report..."
        '
        'EmailButton
        '
        Me.EmailButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.EmailButton.Location = New System.Drawing.Point(118, 366)
        Me.EmailButton.Name = "EmailButton"
        Me.EmailButton.Size = New System.Drawing.Size(100, 23)
        Me.EmailButton.TabIndex = 4
        Me.EmailButton.Text = "E-mail..."
        '
        'OpenFolderButton
        '
        Me.OpenFolderButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OpenFolderButton.Location = New System.Drawing.Point(224, 366)
        Me.OpenFolderButton.Name = "OpenFolderButton"
        Me.OpenFolderButton.Size = New System.Drawing.Size(100, 23)
        Me.OpenFolderButton.TabIndex = 5
        Me.OpenFolderButton.Text = "Open Folder"
        '
        'Close_Button
        '
        Me.Close_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Close_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close_Button.Location = New System.Drawing.Point(473, 366)
        Me.Close_Button.Name = "Close_Button"
        Me.Close_Button.Size = New System.Drawing.Size(75, 23)
        Me.Close_Button.TabIndex = 6
        Me.Close_Button.Text = "Close"
        '
        'ReportForm
        '
        Me.CancelButton = Me.Close_Button
        Me.ClientSize = New System.Drawing.Size(560, 398)
        Me.Controls.Add(Me.InfoLabel)
        Me.Controls.Add(Me.SnapshotPictureBox)
        Me.Controls.Add(Me.IssuePanel)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.EmailButton)
        Me.Controls.Add(Me.OpenFolderButton)
        Me.Controls.Add(Me.Close_Button)
        Me.MinimizeBox = False
        Me.Name = "ReportForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Report"
        CType(Me.SnapshotPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.IssuePanel.ResumeLayout(False)
        Me.IssuePanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents SnapshotPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents IssuePanel As System.Windows.Forms.Panel
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents IncludeStateCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents EmailButton As System.Windows.Forms.Button
    Friend WithEvents OpenFolderButton As System.Windows.Forms.Button
    Friend WithEvents Close_Button As System.Windows.Forms.Button

End Class
