<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogsForm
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
        Me.LogLabel = New System.Windows.Forms.Label()
        Me.LogComboBox = New System.Windows.Forms.ComboBox()
        Me.LogTextBox = New System.Windows.Forms.TextBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.CopyButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LogLabel
        '
        Me.LogLabel.Location = New System.Drawing.Point(12, 15)
        Me.LogLabel.AutoSize = True
        Me.LogLabel.Text = "Log:"
        Me.LogLabel.Name = "LogLabel"
        '
        'LogComboBox
        '
        Me.LogComboBox.Location = New System.Drawing.Point(50, 12)
        Me.LogComboBox.Size = New System.Drawing.Size(260, 21)
        Me.LogComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LogComboBox.Enabled = False
        Me.LogComboBox.TabIndex = 0
        Me.LogComboBox.Name = "LogComboBox"
        '
        'LogTextBox
        '
        Me.LogTextBox.Location = New System.Drawing.Point(12, 40)
        Me.LogTextBox.Size = New System.Drawing.Size(560, 336)
        Me.LogTextBox.Multiline = True
        Me.LogTextBox.ReadOnly = True
        Me.LogTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.LogTextBox.WordWrap = False
        Me.LogTextBox.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.LogTextBox.TabIndex = 1
        Me.LogTextBox.Name = "LogTextBox"
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(12, 389)
        Me.StatusLabel.Size = New System.Drawing.Size(320, 20)
        Me.StatusLabel.Text = ""
        Me.StatusLabel.Name = "StatusLabel"
        '
        'CopyButton
        '
        Me.CopyButton.Location = New System.Drawing.Point(416, 385)
        Me.CopyButton.Size = New System.Drawing.Size(75, 23)
        Me.CopyButton.Enabled = False
        Me.CopyButton.TabIndex = 2
        Me.CopyButton.Text = "&Copy"
        Me.CopyButton.Name = "CopyButton"
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(497, 385)
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.TabIndex = 3
        Me.CloseButton.Text = "Close"
        Me.CloseButton.Name = "CloseButton"
        '
        'LogsForm
        '
        Me.CancelButton = Me.CloseButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 420)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.CopyButton)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.LogTextBox)
        Me.Controls.Add(Me.LogComboBox)
        Me.Controls.Add(Me.LogLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "LogsForm"
        Me.Text = "Logger Logs"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LogLabel As System.Windows.Forms.Label
    Friend WithEvents LogComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LogTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents CopyButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
End Class
