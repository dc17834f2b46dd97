<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewBatteryForm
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
        Me.IntBattPromptLabel = New System.Windows.Forms.Label()
        Me.IntBattLabel = New System.Windows.Forms.Label()
        Me.ExtBattPromptLabel = New System.Windows.Forms.Label()
        Me.ExtBattLabel = New System.Windows.Forms.Label()
        Me.CellPromptLabel = New System.Windows.Forms.Label()
        Me.CellLabel = New System.Windows.Forms.Label()
        Me.IntBattCheckBox = New System.Windows.Forms.CheckBox()
        Me.ExtBattCheckBox = New System.Windows.Forms.CheckBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'IntBattPromptLabel
        '
        Me.IntBattPromptLabel.Location = New System.Drawing.Point(12, 12)
        Me.IntBattPromptLabel.AutoSize = True
        Me.IntBattPromptLabel.Text = "Internal battery:"
        Me.IntBattPromptLabel.Name = "IntBattPromptLabel"
        '
        'IntBattLabel
        '
        Me.IntBattLabel.Location = New System.Drawing.Point(110, 12)
        Me.IntBattLabel.Size = New System.Drawing.Size(282, 32)
        Me.IntBattLabel.Text = "Reading..."
        Me.IntBattLabel.Name = "IntBattLabel"
        '
        'ExtBattPromptLabel
        '
        Me.ExtBattPromptLabel.Location = New System.Drawing.Point(12, 50)
        Me.ExtBattPromptLabel.AutoSize = True
        Me.ExtBattPromptLabel.Text = "External battery:"
        Me.ExtBattPromptLabel.Name = "ExtBattPromptLabel"
        '
        'ExtBattLabel
        '
        Me.ExtBattLabel.Location = New System.Drawing.Point(110, 50)
        Me.ExtBattLabel.Size = New System.Drawing.Size(282, 32)
        Me.ExtBattLabel.Text = "Reading..."
        Me.ExtBattLabel.Name = "ExtBattLabel"
        '
        'CellPromptLabel
        '
        Me.CellPromptLabel.Location = New System.Drawing.Point(12, 88)
        Me.CellPromptLabel.AutoSize = True
        Me.CellPromptLabel.Text = "Cell record:"
        Me.CellPromptLabel.Name = "CellPromptLabel"
        '
        'CellLabel
        '
        Me.CellLabel.Location = New System.Drawing.Point(110, 88)
        Me.CellLabel.Size = New System.Drawing.Size(282, 32)
        Me.CellLabel.Text = ""
        Me.CellLabel.Name = "CellLabel"
        '
        'IntBattCheckBox
        '
        Me.IntBattCheckBox.Location = New System.Drawing.Point(15, 126)
        Me.IntBattCheckBox.AutoSize = True
        Me.IntBattCheckBox.Enabled = False
        Me.IntBattCheckBox.TabIndex = 0
        Me.IntBattCheckBox.Text = "&Internal battery has been replaced"
        Me.IntBattCheckBox.Name = "IntBattCheckBox"
        '
        'ExtBattCheckBox
        '
        Me.ExtBattCheckBox.Location = New System.Drawing.Point(15, 150)
        Me.ExtBattCheckBox.AutoSize = True
        Me.ExtBattCheckBox.Enabled = False
        Me.ExtBattCheckBox.TabIndex = 1
        Me.ExtBattCheckBox.Text = "&External battery has been replaced"
        Me.ExtBattCheckBox.Name = "ExtBattCheckBox"
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(12, 176)
        Me.StatusLabel.Size = New System.Drawing.Size(380, 20)
        Me.StatusLabel.Text = ""
        Me.StatusLabel.Name = "StatusLabel"
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(236, 201)
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.Enabled = False
        Me.OK_Button.TabIndex = 2
        Me.OK_Button.Text = "OK"
        Me.OK_Button.Name = "OK_Button"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(317, 201)
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.TabIndex = 3
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'NewBatteryForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 236)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.ExtBattCheckBox)
        Me.Controls.Add(Me.IntBattCheckBox)
        Me.Controls.Add(Me.CellLabel)
        Me.Controls.Add(Me.CellPromptLabel)
        Me.Controls.Add(Me.ExtBattLabel)
        Me.Controls.Add(Me.ExtBattPromptLabel)
        Me.Controls.Add(Me.IntBattLabel)
        Me.Controls.Add(Me.IntBattPromptLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "NewBatteryForm"
        Me.Text = "New Battery"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents IntBattPromptLabel As System.Windows.Forms.Label
    Friend WithEvents IntBattLabel As System.Windows.Forms.Label
    Friend WithEvents ExtBattPromptLabel As System.Windows.Forms.Label
    Friend WithEvents ExtBattLabel As System.Windows.Forms.Label
    Friend WithEvents CellPromptLabel As System.Windows.Forms.Label
    Friend WithEvents CellLabel As System.Windows.Forms.Label
    Friend WithEvents IntBattCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ExtBattCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
