<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DigitalOutputsValvesForm_N4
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
        Me.OutputsGroupBox = New System.Windows.Forms.GroupBox()
        Me.Output1CheckBox = New System.Windows.Forms.CheckBox()
        Me.Output2CheckBox = New System.Windows.Forms.CheckBox()
        Me.Output3CheckBox = New System.Windows.Forms.CheckBox()
        Me.Output4CheckBox = New System.Windows.Forms.CheckBox()
        Me.Output5CheckBox = New System.Windows.Forms.CheckBox()
        Me.Output6CheckBox = New System.Windows.Forms.CheckBox()
        Me.Output7CheckBox = New System.Windows.Forms.CheckBox()
        Me.Output8CheckBox = New System.Windows.Forms.CheckBox()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.Close_Button = New System.Windows.Forms.Button()
        Me.OutputsGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'OutputsGroupBox
        '
        Me.OutputsGroupBox.Controls.Add(Me.Output1CheckBox)
        Me.OutputsGroupBox.Controls.Add(Me.Output2CheckBox)
        Me.OutputsGroupBox.Controls.Add(Me.Output3CheckBox)
        Me.OutputsGroupBox.Controls.Add(Me.Output4CheckBox)
        Me.OutputsGroupBox.Controls.Add(Me.Output5CheckBox)
        Me.OutputsGroupBox.Controls.Add(Me.Output6CheckBox)
        Me.OutputsGroupBox.Controls.Add(Me.Output7CheckBox)
        Me.OutputsGroupBox.Controls.Add(Me.Output8CheckBox)
        Me.OutputsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.OutputsGroupBox.Size = New System.Drawing.Size(260, 100)
        Me.OutputsGroupBox.Text = "Outputs (ticked = on)"
        Me.OutputsGroupBox.Name = "OutputsGroupBox"
        '
        'Output1CheckBox .. Output8CheckBox
        '
        Me.Output1CheckBox.Location = New System.Drawing.Point(12, 20)
        Me.Output1CheckBox.Size = New System.Drawing.Size(110, 17)
        Me.Output1CheckBox.TabIndex = 0
        Me.Output1CheckBox.Text = "Output 1"
        Me.Output1CheckBox.Name = "Output1CheckBox"
        Me.Output2CheckBox.Location = New System.Drawing.Point(12, 40)
        Me.Output2CheckBox.Size = New System.Drawing.Size(110, 17)
        Me.Output2CheckBox.TabIndex = 1
        Me.Output2CheckBox.Text = "Output 2"
        Me.Output2CheckBox.Name = "Output2CheckBox"
        Me.Output3CheckBox.Location = New System.Drawing.Point(12, 60)
        Me.Output3CheckBox.Size = New System.Drawing.Size(110, 17)
        Me.Output3CheckBox.TabIndex = 2
        Me.Output3CheckBox.Text = "Output 3"
        Me.Output3CheckBox.Name = "Output3CheckBox"
        Me.Output4CheckBox.Location = New System.Drawing.Point(12, 80)
        Me.Output4CheckBox.Size = New System.Drawing.Size(110, 17)
        Me.Output4CheckBox.TabIndex = 3
        Me.Output4CheckBox.Text = "Output 4"
        Me.Output4CheckBox.Name = "Output4CheckBox"
        Me.Output5CheckBox.Location = New System.Drawing.Point(136, 20)
        Me.Output5CheckBox.Size = New System.Drawing.Size(110, 17)
        Me.Output5CheckBox.TabIndex = 4
        Me.Output5CheckBox.Text = "Output 5"
        Me.Output5CheckBox.Name = "Output5CheckBox"
        Me.Output6CheckBox.Location = New System.Drawing.Point(136, 40)
        Me.Output6CheckBox.Size = New System.Drawing.Size(110, 17)
        Me.Output6CheckBox.TabIndex = 5
        Me.Output6CheckBox.Text = "Output 6"
        Me.Output6CheckBox.Name = "Output6CheckBox"
        Me.Output7CheckBox.Location = New System.Drawing.Point(136, 60)
        Me.Output7CheckBox.Size = New System.Drawing.Size(110, 17)
        Me.Output7CheckBox.TabIndex = 6
        Me.Output7CheckBox.Text = "Output 7"
        Me.Output7CheckBox.Name = "Output7CheckBox"
        Me.Output8CheckBox.Location = New System.Drawing.Point(136, 80)
        Me.Output8CheckBox.Size = New System.Drawing.Size(110, 17)
        Me.Output8CheckBox.TabIndex = 7
        Me.Output8CheckBox.Text = "Output 8"
        Me.Output8CheckBox.Name = "Output8CheckBox"
        '
        'InfoLabel
        '
        Me.InfoLabel.Location = New System.Drawing.Point(12, 118)
        Me.InfoLabel.Size = New System.Drawing.Size(260, 30)
        Me.InfoLabel.Text = "The outputs are put back as they were when this window closes."
        Me.InfoLabel.Name = "InfoLabel"
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(12, 156)
        Me.StatusLabel.Size = New System.Drawing.Size(175, 30)
        Me.StatusLabel.Name = "StatusLabel"
        '
        'Close_Button
        '
        Me.Close_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close_Button.Location = New System.Drawing.Point(197, 156)
        Me.Close_Button.Size = New System.Drawing.Size(75, 23)
        Me.Close_Button.TabIndex = 1
        Me.Close_Button.Text = "Close"
        Me.Close_Button.Name = "Close_Button"
        '
        'DigitalOutputsValvesForm_N4
        '
        Me.CancelButton = Me.Close_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 191)
        Me.Controls.Add(Me.Close_Button)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.InfoLabel)
        Me.Controls.Add(Me.OutputsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "DigitalOutputsValvesForm_N4"
        Me.Text = "Digital Outputs / Valves"
        Me.OutputsGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents OutputsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Output1CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Output2CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Output3CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Output4CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Output5CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Output6CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Output7CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Output8CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents Close_Button As System.Windows.Forms.Button
End Class
