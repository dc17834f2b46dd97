<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MagSenseForm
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
        Me.InstructionLabel = New System.Windows.Forms.Label()
        Me.StateLabel = New System.Windows.Forms.Label()
        Me.SensorBytesLabel = New System.Windows.Forms.Label()
        Me.ChangesLabel = New System.Windows.Forms.Label()
        Me.RestartButton = New System.Windows.Forms.Button()
        Me.CloseButton1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'InstructionLabel
        '
        Me.InstructionLabel.Location = New System.Drawing.Point(12, 9)
        Me.InstructionLabel.Size = New System.Drawing.Size(320, 30)
        Me.InstructionLabel.TabIndex = 0
        Me.InstructionLabel.Text = "Hold a magnet against the logger's magnetic sensor, then take it away."
        Me.InstructionLabel.Name = "InstructionLabel"
        '
        'StateLabel
        '
        Me.StateLabel.Location = New System.Drawing.Point(12, 44)
        Me.StateLabel.Size = New System.Drawing.Size(320, 28)
        Me.StateLabel.TabIndex = 1
        Me.StateLabel.Text = ""
        Me.StateLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.StateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.StateLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StateLabel.Name = "StateLabel"
        '
        'SensorBytesLabel
        '
        Me.SensorBytesLabel.Location = New System.Drawing.Point(12, 80)
        Me.SensorBytesLabel.Size = New System.Drawing.Size(320, 16)
        Me.SensorBytesLabel.TabIndex = 2
        Me.SensorBytesLabel.Text = ""
        Me.SensorBytesLabel.Name = "SensorBytesLabel"
        '
        'ChangesLabel
        '
        Me.ChangesLabel.Location = New System.Drawing.Point(12, 100)
        Me.ChangesLabel.Size = New System.Drawing.Size(320, 16)
        Me.ChangesLabel.TabIndex = 3
        Me.ChangesLabel.Text = ""
        Me.ChangesLabel.Name = "ChangesLabel"
        '
        'RestartButton
        '
        Me.RestartButton.Location = New System.Drawing.Point(176, 135)
        Me.RestartButton.Size = New System.Drawing.Size(75, 23)
        Me.RestartButton.TabIndex = 4
        Me.RestartButton.Text = "Test again"
        Me.RestartButton.UseVisualStyleBackColor = True
        Me.RestartButton.Enabled = False
        Me.RestartButton.Name = "RestartButton"
        '
        'CloseButton1
        '
        Me.CloseButton1.Location = New System.Drawing.Point(257, 135)
        Me.CloseButton1.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton1.TabIndex = 5
        Me.CloseButton1.Text = "Close"
        Me.CloseButton1.UseVisualStyleBackColor = True
        Me.CloseButton1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton1.Name = "CloseButton1"
        '
        'MagSenseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton1
        Me.ClientSize = New System.Drawing.Size(344, 170)
        Me.Controls.Add(Me.InstructionLabel)
        Me.Controls.Add(Me.StateLabel)
        Me.Controls.Add(Me.SensorBytesLabel)
        Me.Controls.Add(Me.ChangesLabel)
        Me.Controls.Add(Me.RestartButton)
        Me.Controls.Add(Me.CloseButton1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MagSenseForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Magnetic Sensor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents InstructionLabel As System.Windows.Forms.Label
    Friend WithEvents StateLabel As System.Windows.Forms.Label
    Friend WithEvents SensorBytesLabel As System.Windows.Forms.Label
    Friend WithEvents ChangesLabel As System.Windows.Forms.Label
    Friend WithEvents RestartButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton1 As System.Windows.Forms.Button

End Class

