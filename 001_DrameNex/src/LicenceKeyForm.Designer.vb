<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenceKeyForm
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
        Me.KeyLabel = New System.Windows.Forms.Label()
        Me.KeyTextBox = New System.Windows.Forms.TextBox()
        Me.ResultLabel = New System.Windows.Forms.Label()
        Me.SendButton = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'KeyLabel
        '
        Me.KeyLabel.Location = New System.Drawing.Point(12, 9)
        Me.KeyLabel.Size = New System.Drawing.Size(400, 30)
        Me.KeyLabel.Text = "Enter the licence key for this logger (hexadecimal; spaces and dashes are ignored):"
        Me.KeyLabel.Name = "KeyLabel"
        '
        'KeyTextBox
        '
        Me.KeyTextBox.Location = New System.Drawing.Point(12, 42)
        Me.KeyTextBox.Size = New System.Drawing.Size(400, 60)
        Me.KeyTextBox.Multiline = True
        Me.KeyTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.KeyTextBox.TabIndex = 0
        Me.KeyTextBox.Name = "KeyTextBox"
        '
        'ResultLabel
        '
        Me.ResultLabel.Location = New System.Drawing.Point(12, 110)
        Me.ResultLabel.Size = New System.Drawing.Size(400, 44)
        Me.ResultLabel.Text = ""
        Me.ResultLabel.Name = "ResultLabel"
        '
        'SendButton
        '
        Me.SendButton.Location = New System.Drawing.Point(175, 165)
        Me.SendButton.Size = New System.Drawing.Size(75, 23)
        Me.SendButton.Enabled = False
        Me.SendButton.TabIndex = 1
        Me.SendButton.Text = "&Send"
        Me.SendButton.Name = "SendButton"
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(256, 165)
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.Enabled = False
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.TabIndex = 2
        Me.OK_Button.Text = "OK"
        Me.OK_Button.Name = "OK_Button"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(337, 165)
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.TabIndex = 3
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'LicenceKeyForm
        '
        Me.AcceptButton = Me.SendButton
        Me.CancelButton = Me.Cancel_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 200)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.SendButton)
        Me.Controls.Add(Me.ResultLabel)
        Me.Controls.Add(Me.KeyTextBox)
        Me.Controls.Add(Me.KeyLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "LicenceKeyForm"
        Me.Text = "Logger Licence Key"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents KeyLabel As System.Windows.Forms.Label
    Friend WithEvents KeyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ResultLabel As System.Windows.Forms.Label
    Friend WithEvents SendButton As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
