<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SensorToolkitForm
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
        Me.InputRangeLabel = New System.Windows.Forms.Label()
        Me.InputLowTextBox = New System.Windows.Forms.TextBox()
        Me.InputToLabel = New System.Windows.Forms.Label()
        Me.InputHighTextBox = New System.Windows.Forms.TextBox()
        Me.InputUnitComboBox = New System.Windows.Forms.ComboBox()
        Me.OutputRangeLabel = New System.Windows.Forms.Label()
        Me.OutputLowTextBox = New System.Windows.Forms.TextBox()
        Me.OutputToLabel = New System.Windows.Forms.Label()
        Me.OutputHighTextBox = New System.Windows.Forms.TextBox()
        Me.OutputUnitTextBox = New System.Windows.Forms.TextBox()
        Me.ScalingLabel = New System.Windows.Forms.Label()
        Me.InputValueLabel = New System.Windows.Forms.Label()
        Me.InputValueTextBox = New System.Windows.Forms.TextBox()
        Me.ToValueButton = New System.Windows.Forms.Button()
        Me.ToInputButton = New System.Windows.Forms.Button()
        Me.OutputValueTextBox = New System.Windows.Forms.TextBox()
        Me.Close_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'InputRangeLabel
        '
        Me.InputRangeLabel.Name = "InputRangeLabel"
        Me.InputRangeLabel.AutoSize = True
        Me.InputRangeLabel.Location = New System.Drawing.Point(12, 15)
        Me.InputRangeLabel.TabIndex = 0
        Me.InputRangeLabel.Text = "Sensor output from"
        '
        'InputLowTextBox
        '
        Me.InputLowTextBox.Name = "InputLowTextBox"
        Me.InputLowTextBox.Location = New System.Drawing.Point(130, 12)
        Me.InputLowTextBox.Size = New System.Drawing.Size(70, 20)
        Me.InputLowTextBox.TabIndex = 1
        '
        'InputToLabel
        '
        Me.InputToLabel.Name = "InputToLabel"
        Me.InputToLabel.AutoSize = True
        Me.InputToLabel.Location = New System.Drawing.Point(205, 15)
        Me.InputToLabel.TabIndex = 2
        Me.InputToLabel.Text = "to"
        '
        'InputHighTextBox
        '
        Me.InputHighTextBox.Name = "InputHighTextBox"
        Me.InputHighTextBox.Location = New System.Drawing.Point(225, 12)
        Me.InputHighTextBox.Size = New System.Drawing.Size(70, 20)
        Me.InputHighTextBox.TabIndex = 3
        '
        'InputUnitComboBox
        '
        Me.InputUnitComboBox.Name = "InputUnitComboBox"
        Me.InputUnitComboBox.Location = New System.Drawing.Point(300, 12)
        Me.InputUnitComboBox.Size = New System.Drawing.Size(60, 21)
        Me.InputUnitComboBox.TabIndex = 4
        '
        'OutputRangeLabel
        '
        Me.OutputRangeLabel.Name = "OutputRangeLabel"
        Me.OutputRangeLabel.AutoSize = True
        Me.OutputRangeLabel.Location = New System.Drawing.Point(12, 43)
        Me.OutputRangeLabel.TabIndex = 5
        Me.OutputRangeLabel.Text = "Measures from"
        '
        'OutputLowTextBox
        '
        Me.OutputLowTextBox.Name = "OutputLowTextBox"
        Me.OutputLowTextBox.Location = New System.Drawing.Point(130, 40)
        Me.OutputLowTextBox.Size = New System.Drawing.Size(70, 20)
        Me.OutputLowTextBox.TabIndex = 6
        '
        'OutputToLabel
        '
        Me.OutputToLabel.Name = "OutputToLabel"
        Me.OutputToLabel.AutoSize = True
        Me.OutputToLabel.Location = New System.Drawing.Point(205, 43)
        Me.OutputToLabel.TabIndex = 7
        Me.OutputToLabel.Text = "to"
        '
        'OutputHighTextBox
        '
        Me.OutputHighTextBox.Name = "OutputHighTextBox"
        Me.OutputHighTextBox.Location = New System.Drawing.Point(225, 40)
        Me.OutputHighTextBox.Size = New System.Drawing.Size(70, 20)
        Me.OutputHighTextBox.TabIndex = 8
        '
        'OutputUnitTextBox
        '
        Me.OutputUnitTextBox.Name = "OutputUnitTextBox"
        Me.OutputUnitTextBox.Location = New System.Drawing.Point(300, 40)
        Me.OutputUnitTextBox.Size = New System.Drawing.Size(60, 20)
        Me.OutputUnitTextBox.TabIndex = 9
        '
        'ScalingLabel
        '
        Me.ScalingLabel.Name = "ScalingLabel"
        Me.ScalingLabel.Location = New System.Drawing.Point(12, 70)
        Me.ScalingLabel.Size = New System.Drawing.Size(350, 34)
        Me.ScalingLabel.TabIndex = 10
        '
        'InputValueLabel
        '
        Me.InputValueLabel.Name = "InputValueLabel"
        Me.InputValueLabel.AutoSize = True
        Me.InputValueLabel.Location = New System.Drawing.Point(12, 113)
        Me.InputValueLabel.TabIndex = 11
        Me.InputValueLabel.Text = "Sensor output"
        '
        'InputValueTextBox
        '
        Me.InputValueTextBox.Name = "InputValueTextBox"
        Me.InputValueTextBox.Location = New System.Drawing.Point(130, 110)
        Me.InputValueTextBox.Size = New System.Drawing.Size(70, 20)
        Me.InputValueTextBox.TabIndex = 12
        '
        'ToValueButton
        '
        Me.ToValueButton.Name = "ToValueButton"
        Me.ToValueButton.Location = New System.Drawing.Point(210, 109)
        Me.ToValueButton.Size = New System.Drawing.Size(40, 23)
        Me.ToValueButton.TabIndex = 13
        Me.ToValueButton.Text = "->"
        '
        'ToInputButton
        '
        Me.ToInputButton.Name = "ToInputButton"
        Me.ToInputButton.Location = New System.Drawing.Point(250, 109)
        Me.ToInputButton.Size = New System.Drawing.Size(40, 23)
        Me.ToInputButton.TabIndex = 14
        Me.ToInputButton.Text = "<-"
        '
        'OutputValueTextBox
        '
        Me.OutputValueTextBox.Name = "OutputValueTextBox"
        Me.OutputValueTextBox.Location = New System.Drawing.Point(295, 110)
        Me.OutputValueTextBox.Size = New System.Drawing.Size(65, 20)
        Me.OutputValueTextBox.TabIndex = 15
        '
        'Close_Button
        '
        Me.Close_Button.Name = "Close_Button"
        Me.Close_Button.Location = New System.Drawing.Point(287, 145)
        Me.Close_Button.Size = New System.Drawing.Size(75, 23)
        Me.Close_Button.TabIndex = 16
        Me.Close_Button.Text = "Close"
        Me.Close_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'SensorToolkitForm
        '
        Me.CancelButton = Me.Close_Button
        Me.ClientSize = New System.Drawing.Size(374, 178)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sensor Toolkit"
        Me.Controls.Add(Me.InputRangeLabel)
        Me.Controls.Add(Me.InputLowTextBox)
        Me.Controls.Add(Me.InputToLabel)
        Me.Controls.Add(Me.InputHighTextBox)
        Me.Controls.Add(Me.InputUnitComboBox)
        Me.Controls.Add(Me.OutputRangeLabel)
        Me.Controls.Add(Me.OutputLowTextBox)
        Me.Controls.Add(Me.OutputToLabel)
        Me.Controls.Add(Me.OutputHighTextBox)
        Me.Controls.Add(Me.OutputUnitTextBox)
        Me.Controls.Add(Me.ScalingLabel)
        Me.Controls.Add(Me.InputValueLabel)
        Me.Controls.Add(Me.InputValueTextBox)
        Me.Controls.Add(Me.ToValueButton)
        Me.Controls.Add(Me.ToInputButton)
        Me.Controls.Add(Me.OutputValueTextBox)
        Me.Controls.Add(Me.Close_Button)
        Me.Name = "SensorToolkitForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents InputRangeLabel As System.Windows.Forms.Label
    Friend WithEvents InputLowTextBox As System.Windows.Forms.TextBox
    Friend WithEvents InputToLabel As System.Windows.Forms.Label
    Friend WithEvents InputHighTextBox As System.Windows.Forms.TextBox
    Friend WithEvents InputUnitComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents OutputRangeLabel As System.Windows.Forms.Label
    Friend WithEvents OutputLowTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OutputToLabel As System.Windows.Forms.Label
    Friend WithEvents OutputHighTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OutputUnitTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ScalingLabel As System.Windows.Forms.Label
    Friend WithEvents InputValueLabel As System.Windows.Forms.Label
    Friend WithEvents InputValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ToValueButton As System.Windows.Forms.Button
    Friend WithEvents ToInputButton As System.Windows.Forms.Button
    Friend WithEvents OutputValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Close_Button As System.Windows.Forms.Button

End Class
