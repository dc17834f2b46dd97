<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WaterSamplingValveForm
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
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.DurationLabel = New System.Windows.Forms.Label()
        Me.DurationNUD = New System.Windows.Forms.NumericUpDown()
        Me.SecondsLabel = New System.Windows.Forms.Label()
        Me.OpenValveButton = New System.Windows.Forms.Button()
        Me.CloseValveButton = New System.Windows.Forms.Button()
        Me.CloseButton1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(12, 12)
        Me.StatusLabel.Size = New System.Drawing.Size(280, 28)
        Me.StatusLabel.TabIndex = 0
        Me.StatusLabel.Text = "Reading valve status..."
        Me.StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.StatusLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StatusLabel.Name = "StatusLabel"
        '
        'DurationLabel
        '
        Me.DurationLabel.Location = New System.Drawing.Point(12, 54)
        Me.DurationLabel.Size = New System.Drawing.Size(70, 16)
        Me.DurationLabel.TabIndex = 1
        Me.DurationLabel.Text = "Open for:"
        Me.DurationLabel.Name = "DurationLabel"
        '
        'DurationNUD
        '
        Me.DurationNUD.Location = New System.Drawing.Point(88, 52)
        Me.DurationNUD.Size = New System.Drawing.Size(70, 20)
        Me.DurationNUD.TabIndex = 2
        Me.DurationNUD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.DurationNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.DurationNUD.Enabled = False
        Me.DurationNUD.Name = "DurationNUD"
        '
        'SecondsLabel
        '
        Me.SecondsLabel.Location = New System.Drawing.Point(164, 54)
        Me.SecondsLabel.Size = New System.Drawing.Size(128, 16)
        Me.SecondsLabel.TabIndex = 3
        Me.SecondsLabel.Text = "seconds"
        Me.SecondsLabel.Name = "SecondsLabel"
        '
        'OpenValveButton
        '
        Me.OpenValveButton.Location = New System.Drawing.Point(12, 84)
        Me.OpenValveButton.Size = New System.Drawing.Size(75, 23)
        Me.OpenValveButton.TabIndex = 4
        Me.OpenValveButton.Text = "Open"
        Me.OpenValveButton.UseVisualStyleBackColor = True
        Me.OpenValveButton.Enabled = False
        Me.OpenValveButton.Name = "OpenValveButton"
        '
        'CloseValveButton
        '
        Me.CloseValveButton.Location = New System.Drawing.Point(93, 84)
        Me.CloseValveButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseValveButton.TabIndex = 5
        Me.CloseValveButton.Text = "Close valve"
        Me.CloseValveButton.UseVisualStyleBackColor = True
        Me.CloseValveButton.Enabled = False
        Me.CloseValveButton.Name = "CloseValveButton"
        '
        'CloseButton1
        '
        Me.CloseButton1.Location = New System.Drawing.Point(217, 117)
        Me.CloseButton1.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton1.TabIndex = 6
        Me.CloseButton1.Text = "Close"
        Me.CloseButton1.UseVisualStyleBackColor = True
        Me.CloseButton1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton1.Name = "CloseButton1"
        '
        'WaterSamplingValveForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton1
        Me.ClientSize = New System.Drawing.Size(304, 150)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.DurationLabel)
        Me.Controls.Add(Me.DurationNUD)
        Me.Controls.Add(Me.SecondsLabel)
        Me.Controls.Add(Me.OpenValveButton)
        Me.Controls.Add(Me.CloseValveButton)
        Me.Controls.Add(Me.CloseButton1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WaterSamplingValveForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Water Sampling Valve"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents DurationLabel As System.Windows.Forms.Label
    Friend WithEvents DurationNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents SecondsLabel As System.Windows.Forms.Label
    Friend WithEvents OpenValveButton As System.Windows.Forms.Button
    Friend WithEvents CloseValveButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton1 As System.Windows.Forms.Button

End Class

