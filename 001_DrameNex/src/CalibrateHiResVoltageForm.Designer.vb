<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalibrateHiResVoltageForm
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
        Me.InstructionLabel = New System.Windows.Forms.Label()
        Me.VoltageCalLabel = New System.Windows.Forms.Label()
        Me.VoltageCalNUD = New System.Windows.Forms.NumericUpDown()
        Me.OffsetCalLabel = New System.Windows.Forms.Label()
        Me.OffsetCalNUD = New System.Windows.Forms.NumericUpDown()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        CType(Me.VoltageCalNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OffsetCalNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'InstructionLabel
        '
        Me.InstructionLabel.Location = New System.Drawing.Point(12, 9)
        Me.InstructionLabel.Size = New System.Drawing.Size(336, 72)
        Me.InstructionLabel.Name = "InstructionLabel"
        Me.InstructionLabel.TabIndex = 0
        '
        'VoltageCalLabel
        '
        Me.VoltageCalLabel.AutoSize = True
        Me.VoltageCalLabel.Location = New System.Drawing.Point(12, 92)
        Me.VoltageCalLabel.Text = "Voltage calibration:"
        Me.VoltageCalLabel.Name = "VoltageCalLabel"
        Me.VoltageCalLabel.TabIndex = 1
        '
        'VoltageCalNUD
        '
        Me.VoltageCalNUD.Location = New System.Drawing.Point(150, 90)
        Me.VoltageCalNUD.Size = New System.Drawing.Size(60, 20)
        Me.VoltageCalNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.VoltageCalNUD.Name = "VoltageCalNUD"
        Me.VoltageCalNUD.TabIndex = 2
        '
        'OffsetCalLabel
        '
        Me.OffsetCalLabel.AutoSize = True
        Me.OffsetCalLabel.Location = New System.Drawing.Point(12, 120)
        Me.OffsetCalLabel.Text = "Offset calibration:"
        Me.OffsetCalLabel.Name = "OffsetCalLabel"
        Me.OffsetCalLabel.TabIndex = 3
        '
        'OffsetCalNUD
        '
        Me.OffsetCalNUD.Location = New System.Drawing.Point(150, 118)
        Me.OffsetCalNUD.Size = New System.Drawing.Size(60, 20)
        Me.OffsetCalNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.OffsetCalNUD.Name = "OffsetCalNUD"
        Me.OffsetCalNUD.TabIndex = 4
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(192, 155)
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.Text = "OK"
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.TabIndex = 5
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(273, 155)
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.TabIndex = 6
        '
        'CalibrateHiResVoltageForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(360, 190)
        Me.Controls.Add(Me.InstructionLabel)
        Me.Controls.Add(Me.VoltageCalLabel)
        Me.Controls.Add(Me.VoltageCalNUD)
        Me.Controls.Add(Me.OffsetCalLabel)
        Me.Controls.Add(Me.OffsetCalNUD)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "CalibrateHiResVoltageForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Calibrate High Resolution Voltage Inputs"
        CType(Me.VoltageCalNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OffsetCalNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents InstructionLabel As System.Windows.Forms.Label
    Friend WithEvents VoltageCalLabel As System.Windows.Forms.Label
    Friend WithEvents VoltageCalNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents OffsetCalLabel As System.Windows.Forms.Label
    Friend WithEvents OffsetCalNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
