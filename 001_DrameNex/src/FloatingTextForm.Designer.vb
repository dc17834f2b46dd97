<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FloatingTextForm
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FloatingTextLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'FloatingTextLabel
        '
        Me.FloatingTextLabel.AutoSize = True
        Me.FloatingTextLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FloatingTextLabel.BackColor = System.Drawing.SystemColors.Info
        Me.FloatingTextLabel.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FloatingTextLabel.Padding = New System.Windows.Forms.Padding(2)
        Me.FloatingTextLabel.Location = New System.Drawing.Point(0, 0)
        Me.FloatingTextLabel.Name = "FloatingTextLabel"
        Me.FloatingTextLabel.TabIndex = 0
        '
        'FloatingTextForm
        '
        Me.ClientSize = New System.Drawing.Size(120, 20)
        Me.Controls.Add(Me.FloatingTextLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.Name = "FloatingTextForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = ""
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents FloatingTextLabel As System.Windows.Forms.Label
End Class
