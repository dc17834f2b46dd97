<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HelpForm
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
        Me.HelpRichTextBox = New System.Windows.Forms.RichTextBox()
        Me.Close_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'HelpRichTextBox
        '
        Me.HelpRichTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpRichTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.HelpRichTextBox.Location = New System.Drawing.Point(0, 0)
        Me.HelpRichTextBox.Name = "HelpRichTextBox"
        Me.HelpRichTextBox.ReadOnly = True
        Me.HelpRichTextBox.Size = New System.Drawing.Size(480, 321)
        Me.HelpRichTextBox.TabIndex = 0
        '
        'Close_Button
        '
        Me.Close_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Close_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close_Button.Location = New System.Drawing.Point(397, 327)
        Me.Close_Button.Name = "Close_Button"
        Me.Close_Button.Size = New System.Drawing.Size(75, 23)
        Me.Close_Button.TabIndex = 1
        Me.Close_Button.Text = "Close"
        '
        'HelpForm
        '
        Me.CancelButton = Me.Close_Button
        Me.ClientSize = New System.Drawing.Size(480, 356)
        Me.Controls.Add(Me.HelpRichTextBox)
        Me.Controls.Add(Me.Close_Button)
        Me.MinimizeBox = False
        Me.Name = "HelpForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Help"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HelpRichTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents Close_Button As System.Windows.Forms.Button

End Class
