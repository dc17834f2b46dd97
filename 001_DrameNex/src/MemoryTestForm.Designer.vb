<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MemoryTestForm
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
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.StepLabel = New System.Windows.Forms.Label()
        Me.StepComboBox = New System.Windows.Forms.ComboBox()
        Me.TestProgressBar = New System.Windows.Forms.ProgressBar()
        Me.ResultsTextBox = New System.Windows.Forms.TextBox()
        Me.StartButton = New System.Windows.Forms.Button()
        Me.StopButton = New System.Windows.Forms.Button()
        Me.CloseButton1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'InfoLabel
        '
        Me.InfoLabel.Location = New System.Drawing.Point(12, 9)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(400, 42)
        Me.InfoLabel.TabIndex = 0
        '
        'StepLabel
        '
        Me.StepLabel.AutoSize = True
        Me.StepLabel.Location = New System.Drawing.Point(12, 59)
        Me.StepLabel.Name = "StepLabel"
        Me.StepLabel.Size = New System.Drawing.Size(105, 13)
        Me.StepLabel.TabIndex = 1
        Me.StepLabel.Text = "Test one location in:"
        '
        'StepComboBox
        '
        Me.StepComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StepComboBox.Items.AddRange(New Object() {"256 bytes", "1 KB", "4 KB", "16 KB"})
        Me.StepComboBox.Location = New System.Drawing.Point(130, 56)
        Me.StepComboBox.Name = "StepComboBox"
        Me.StepComboBox.Size = New System.Drawing.Size(90, 21)
        Me.StepComboBox.TabIndex = 2
        '
        'TestProgressBar
        '
        Me.TestProgressBar.Location = New System.Drawing.Point(12, 86)
        Me.TestProgressBar.Name = "TestProgressBar"
        Me.TestProgressBar.Size = New System.Drawing.Size(400, 18)
        Me.TestProgressBar.TabIndex = 3
        '
        'ResultsTextBox
        '
        Me.ResultsTextBox.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.ResultsTextBox.Location = New System.Drawing.Point(12, 112)
        Me.ResultsTextBox.Multiline = True
        Me.ResultsTextBox.Name = "ResultsTextBox"
        Me.ResultsTextBox.ReadOnly = True
        Me.ResultsTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ResultsTextBox.Size = New System.Drawing.Size(400, 160)
        Me.ResultsTextBox.TabIndex = 4
        '
        'StartButton
        '
        Me.StartButton.Location = New System.Drawing.Point(175, 282)
        Me.StartButton.Name = "StartButton"
        Me.StartButton.Size = New System.Drawing.Size(75, 23)
        Me.StartButton.TabIndex = 5
        Me.StartButton.Text = "Start"
        Me.StartButton.UseVisualStyleBackColor = True
        '
        'StopButton
        '
        Me.StopButton.Enabled = False
        Me.StopButton.Location = New System.Drawing.Point(256, 282)
        Me.StopButton.Name = "StopButton"
        Me.StopButton.Size = New System.Drawing.Size(75, 23)
        Me.StopButton.TabIndex = 6
        Me.StopButton.Text = "Stop"
        Me.StopButton.UseVisualStyleBackColor = True
        '
        'CloseButton1
        '
        Me.CloseButton1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton1.Location = New System.Drawing.Point(337, 282)
        Me.CloseButton1.Name = "CloseButton1"
        Me.CloseButton1.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton1.TabIndex = 7
        Me.CloseButton1.Text = "Close"
        Me.CloseButton1.UseVisualStyleBackColor = True
        '
        'MemoryTestForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton1
        Me.ClientSize = New System.Drawing.Size(424, 316)
        Me.Controls.Add(Me.InfoLabel)
        Me.Controls.Add(Me.StepLabel)
        Me.Controls.Add(Me.StepComboBox)
        Me.Controls.Add(Me.TestProgressBar)
        Me.Controls.Add(Me.ResultsTextBox)
        Me.Controls.Add(Me.StartButton)
        Me.Controls.Add(Me.StopButton)
        Me.Controls.Add(Me.CloseButton1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MemoryTestForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Memory Test"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents StepLabel As System.Windows.Forms.Label
    Friend WithEvents StepComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TestProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents ResultsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StartButton As System.Windows.Forms.Button
    Friend WithEvents StopButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton1 As System.Windows.Forms.Button

End Class
