<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClearProfilesForm_N4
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
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ClearProgressBar = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(12, 9)
        Me.StatusLabel.Size = New System.Drawing.Size(320, 30)
        Me.StatusLabel.Name = "StatusLabel"
        '
        'ClearProgressBar
        '
        Me.ClearProgressBar.Location = New System.Drawing.Point(12, 44)
        Me.ClearProgressBar.Size = New System.Drawing.Size(320, 16)
        Me.ClearProgressBar.Name = "ClearProgressBar"
        '
        'ClearProfilesForm_N4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 74)
        Me.Controls.Add(Me.ClearProgressBar)
        Me.Controls.Add(Me.StatusLabel)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "ClearProfilesForm_N4"
        Me.Text = "Clear Profiles"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents ClearProgressBar As System.Windows.Forms.ProgressBar
End Class
