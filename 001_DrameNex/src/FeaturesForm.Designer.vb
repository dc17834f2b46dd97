<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FeaturesForm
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
        Me.LoggerLabel = New System.Windows.Forms.Label()
        Me.FeaturesListView = New System.Windows.Forms.ListView()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LoggerLabel
        '
        Me.LoggerLabel.Location = New System.Drawing.Point(12, 9)
        Me.LoggerLabel.Size = New System.Drawing.Size(380, 30)
        Me.LoggerLabel.Text = ""
        Me.LoggerLabel.Name = "LoggerLabel"
        '
        'FeaturesListView
        '
        Me.FeaturesListView.Location = New System.Drawing.Point(12, 42)
        Me.FeaturesListView.Size = New System.Drawing.Size(380, 316)
        Me.FeaturesListView.View = System.Windows.Forms.View.Details
        Me.FeaturesListView.FullRowSelect = True
        Me.FeaturesListView.GridLines = True
        Me.FeaturesListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.FeaturesListView.TabIndex = 0
        Me.FeaturesListView.Name = "FeaturesListView"
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(317, 365)
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.TabIndex = 1
        Me.CloseButton.Text = "Close"
        Me.CloseButton.Name = "CloseButton"
        '
        'FeaturesForm
        '
        Me.CancelButton = Me.CloseButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 400)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.FeaturesListView)
        Me.Controls.Add(Me.LoggerLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "FeaturesForm"
        Me.Text = "Logger Features"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LoggerLabel As System.Windows.Forms.Label
    Friend WithEvents FeaturesListView As System.Windows.Forms.ListView
    Friend WithEvents CloseButton As System.Windows.Forms.Button
End Class
