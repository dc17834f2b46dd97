<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AlarmsRxForm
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
        Me.AlarmsListView = New System.Windows.Forms.ListView()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'AlarmsListView
        '
        Me.AlarmsListView.Location = New System.Drawing.Point(12, 12)
        Me.AlarmsListView.Size = New System.Drawing.Size(460, 266)
        Me.AlarmsListView.View = System.Windows.Forms.View.Details
        Me.AlarmsListView.FullRowSelect = True
        Me.AlarmsListView.GridLines = True
        Me.AlarmsListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.AlarmsListView.TabIndex = 0
        Me.AlarmsListView.Name = "AlarmsListView"
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(12, 289)
        Me.StatusLabel.Size = New System.Drawing.Size(300, 20)
        Me.StatusLabel.Text = ""
        Me.StatusLabel.Name = "StatusLabel"
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(397, 285)
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.TabIndex = 1
        Me.CloseButton.Text = "Close"
        Me.CloseButton.Name = "CloseButton"
        '
        'AlarmsRxForm
        '
        Me.CancelButton = Me.CloseButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 320)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.AlarmsListView)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "AlarmsRxForm"
        Me.Text = "Alarms Received"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents AlarmsListView As System.Windows.Forms.ListView
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents CloseButton As System.Windows.Forms.Button
End Class
