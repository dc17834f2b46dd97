<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChangePasswordForm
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
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.ConfirmLabel = New System.Windows.Forms.Label()
        Me.ConfirmTextBox = New System.Windows.Forms.TextBox()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'PasswordLabel
        '
        Me.PasswordLabel.Location = New System.Drawing.Point(12, 15)
        Me.PasswordLabel.AutoSize = True
        Me.PasswordLabel.Text = "New password:"
        Me.PasswordLabel.Name = "PasswordLabel"
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Location = New System.Drawing.Point(120, 12)
        Me.PasswordTextBox.Size = New System.Drawing.Size(172, 20)
        Me.PasswordTextBox.MaxLength = 16
        Me.PasswordTextBox.UseSystemPasswordChar = True
        Me.PasswordTextBox.TabIndex = 0
        Me.PasswordTextBox.Name = "PasswordTextBox"
        '
        'ConfirmLabel
        '
        Me.ConfirmLabel.Location = New System.Drawing.Point(12, 41)
        Me.ConfirmLabel.AutoSize = True
        Me.ConfirmLabel.Text = "Confirm password:"
        Me.ConfirmLabel.Name = "ConfirmLabel"
        '
        'ConfirmTextBox
        '
        Me.ConfirmTextBox.Location = New System.Drawing.Point(120, 38)
        Me.ConfirmTextBox.Size = New System.Drawing.Size(172, 20)
        Me.ConfirmTextBox.MaxLength = 16
        Me.ConfirmTextBox.UseSystemPasswordChar = True
        Me.ConfirmTextBox.TabIndex = 1
        Me.ConfirmTextBox.Name = "ConfirmTextBox"
        '
        'InfoLabel
        '
        Me.InfoLabel.Location = New System.Drawing.Point(12, 66)
        Me.InfoLabel.Size = New System.Drawing.Size(280, 42)
        Me.InfoLabel.Text = "Leave both boxes empty to turn password protection off."
        Me.InfoLabel.Name = "InfoLabel"
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(136, 115)
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 2
        Me.OK_Button.Text = "OK"
        Me.OK_Button.Name = "OK_Button"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(217, 115)
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.TabIndex = 3
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'ChangePasswordForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(304, 150)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.InfoLabel)
        Me.Controls.Add(Me.ConfirmTextBox)
        Me.Controls.Add(Me.ConfirmLabel)
        Me.Controls.Add(Me.PasswordTextBox)
        Me.Controls.Add(Me.PasswordLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "ChangePasswordForm"
        Me.Text = "Change Password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ConfirmLabel As System.Windows.Forms.Label
    Friend WithEvents ConfirmTextBox As System.Windows.Forms.TextBox
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
