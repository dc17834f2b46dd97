<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormatIndexForm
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
        Me.MeasurandLabel = New System.Windows.Forms.Label()
        Me.DigitsLabel = New System.Windows.Forms.Label()
        Me.IndexDigitsNUD = New System.Windows.Forms.NumericUpDown()
        Me.DecimalsLabel = New System.Windows.Forms.Label()
        Me.DecimalsNUD = New System.Windows.Forms.NumericUpDown()
        Me.ExampleLabel = New System.Windows.Forms.Label()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        CType(Me.IndexDigitsNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DecimalsNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MeasurandLabel
        '
        Me.MeasurandLabel.Location = New System.Drawing.Point(12, 9)
        Me.MeasurandLabel.Size = New System.Drawing.Size(276, 18)
        Me.MeasurandLabel.Name = "MeasurandLabel"
        Me.MeasurandLabel.TabIndex = 0
        '
        'DigitsLabel
        '
        Me.DigitsLabel.AutoSize = True
        Me.DigitsLabel.Location = New System.Drawing.Point(12, 38)
        Me.DigitsLabel.Text = "Digits shown:"
        Me.DigitsLabel.Name = "DigitsLabel"
        Me.DigitsLabel.TabIndex = 1
        '
        'IndexDigitsNUD
        '
        Me.IndexDigitsNUD.Location = New System.Drawing.Point(130, 36)
        Me.IndexDigitsNUD.Size = New System.Drawing.Size(50, 20)
        Me.IndexDigitsNUD.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.IndexDigitsNUD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.IndexDigitsNUD.Value = New Decimal(New Integer() {9, 0, 0, 0})
        Me.IndexDigitsNUD.Name = "IndexDigitsNUD"
        Me.IndexDigitsNUD.TabIndex = 2
        '
        'DecimalsLabel
        '
        Me.DecimalsLabel.AutoSize = True
        Me.DecimalsLabel.Location = New System.Drawing.Point(12, 64)
        Me.DecimalsLabel.Text = "Decimal places:"
        Me.DecimalsLabel.Name = "DecimalsLabel"
        Me.DecimalsLabel.TabIndex = 3
        '
        'DecimalsNUD
        '
        Me.DecimalsNUD.Location = New System.Drawing.Point(130, 62)
        Me.DecimalsNUD.Size = New System.Drawing.Size(50, 20)
        Me.DecimalsNUD.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.DecimalsNUD.Name = "DecimalsNUD"
        Me.DecimalsNUD.TabIndex = 4
        '
        'ExampleLabel
        '
        Me.ExampleLabel.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.ExampleLabel.Location = New System.Drawing.Point(12, 94)
        Me.ExampleLabel.Size = New System.Drawing.Size(276, 20)
        Me.ExampleLabel.Name = "ExampleLabel"
        Me.ExampleLabel.TabIndex = 5
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(132, 125)
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.Text = "OK"
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.TabIndex = 6
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(213, 125)
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.TabIndex = 7
        '
        'FormatIndexForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(300, 160)
        Me.Controls.Add(Me.MeasurandLabel)
        Me.Controls.Add(Me.DigitsLabel)
        Me.Controls.Add(Me.IndexDigitsNUD)
        Me.Controls.Add(Me.DecimalsLabel)
        Me.Controls.Add(Me.DecimalsNUD)
        Me.Controls.Add(Me.ExampleLabel)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "FormatIndexForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Index Format"
        CType(Me.IndexDigitsNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DecimalsNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents MeasurandLabel As System.Windows.Forms.Label
    Friend WithEvents DigitsLabel As System.Windows.Forms.Label
    Friend WithEvents IndexDigitsNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents DecimalsLabel As System.Windows.Forms.Label
    Friend WithEvents DecimalsNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents ExampleLabel As System.Windows.Forms.Label
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
