<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckConfigForm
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
        Me.ResultsTextBox = New System.Windows.Forms.TextBox()
        Me.RecheckButton = New System.Windows.Forms.Button()
        Me.CloseButton1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ResultsTextBox
        '
        Me.ResultsTextBox.Location = New System.Drawing.Point(12, 12)
        Me.ResultsTextBox.Size = New System.Drawing.Size(440, 246)
        Me.ResultsTextBox.Multiline = True
        Me.ResultsTextBox.ReadOnly = True
        Me.ResultsTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ResultsTextBox.TabIndex = 0
        Me.ResultsTextBox.Text = "Reading logger configuration..."
        Me.ResultsTextBox.Name = "ResultsTextBox"
        '
        'RecheckButton
        '
        Me.RecheckButton.Location = New System.Drawing.Point(296, 267)
        Me.RecheckButton.Size = New System.Drawing.Size(75, 23)
        Me.RecheckButton.TabIndex = 1
        Me.RecheckButton.Text = "Check again"
        Me.RecheckButton.UseVisualStyleBackColor = True
        Me.RecheckButton.Enabled = False
        Me.RecheckButton.Name = "RecheckButton"
        '
        'CloseButton1
        '
        Me.CloseButton1.Location = New System.Drawing.Point(377, 267)
        Me.CloseButton1.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton1.TabIndex = 2
        Me.CloseButton1.Text = "Close"
        Me.CloseButton1.UseVisualStyleBackColor = True
        Me.CloseButton1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton1.Name = "CloseButton1"
        '
        'CheckConfigForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton1
        Me.ClientSize = New System.Drawing.Size(464, 300)
        Me.Controls.Add(Me.ResultsTextBox)
        Me.Controls.Add(Me.RecheckButton)
        Me.Controls.Add(Me.CloseButton1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CheckConfigForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Check Configuration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ResultsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RecheckButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton1 As System.Windows.Forms.Button

End Class

