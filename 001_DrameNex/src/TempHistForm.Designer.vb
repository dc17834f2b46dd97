<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TempHistForm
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
        Me.HistPictureBox = New System.Windows.Forms.PictureBox()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.RefreshButton = New System.Windows.Forms.Button()
        Me.CloseButton1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'HistPictureBox
        '
        Me.HistPictureBox.Location = New System.Drawing.Point(12, 12)
        Me.HistPictureBox.Size = New System.Drawing.Size(500, 240)
        Me.HistPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HistPictureBox.BackColor = System.Drawing.Color.White
        Me.HistPictureBox.TabIndex = 0
        Me.HistPictureBox.TabStop = False
        Me.HistPictureBox.Name = "HistPictureBox"
        '
        'InfoLabel
        '
        Me.InfoLabel.Location = New System.Drawing.Point(12, 260)
        Me.InfoLabel.Size = New System.Drawing.Size(338, 44)
        Me.InfoLabel.TabIndex = 1
        Me.InfoLabel.Text = "Reading temperature histogram..."
        Me.InfoLabel.Name = "InfoLabel"
        '
        'RefreshButton
        '
        Me.RefreshButton.Location = New System.Drawing.Point(356, 281)
        Me.RefreshButton.Size = New System.Drawing.Size(75, 23)
        Me.RefreshButton.TabIndex = 2
        Me.RefreshButton.Text = "Read again"
        Me.RefreshButton.UseVisualStyleBackColor = True
        Me.RefreshButton.Enabled = False
        Me.RefreshButton.Name = "RefreshButton"
        '
        'CloseButton1
        '
        Me.CloseButton1.Location = New System.Drawing.Point(437, 281)
        Me.CloseButton1.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton1.TabIndex = 3
        Me.CloseButton1.Text = "Close"
        Me.CloseButton1.UseVisualStyleBackColor = True
        Me.CloseButton1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton1.Name = "CloseButton1"
        '
        'TempHistForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton1
        Me.ClientSize = New System.Drawing.Size(524, 316)
        Me.Controls.Add(Me.HistPictureBox)
        Me.Controls.Add(Me.InfoLabel)
        Me.Controls.Add(Me.RefreshButton)
        Me.Controls.Add(Me.CloseButton1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TempHistForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Temperature Histogram"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents HistPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents RefreshButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton1 As System.Windows.Forms.Button

End Class

