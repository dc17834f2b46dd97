<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ResetLoggerForm_N4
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
        Me.PromptLabel = New System.Windows.Forms.Label()
        Me.ClearProfilesCheckBox = New System.Windows.Forms.CheckBox()
        Me.UseCurrentIDCheckBox = New System.Windows.Forms.CheckBox()
        Me.NVUnitIDLabel = New System.Windows.Forms.Label()
        Me.SetClockCheckBox = New System.Windows.Forms.CheckBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'PromptLabel
        '
        Me.PromptLabel.Location = New System.Drawing.Point(12, 9)
        Me.PromptLabel.Size = New System.Drawing.Size(330, 32)
        Me.PromptLabel.Name = "PromptLabel"
        '
        'ClearProfilesCheckBox
        '
        Me.ClearProfilesCheckBox.AutoSize = True
        Me.ClearProfilesCheckBox.Location = New System.Drawing.Point(15, 48)
        Me.ClearProfilesCheckBox.TabIndex = 0
        Me.ClearProfilesCheckBox.Text = "Clear the pressure control profiles"
        Me.ClearProfilesCheckBox.Name = "ClearProfilesCheckBox"
        '
        'UseCurrentIDCheckBox
        '
        Me.UseCurrentIDCheckBox.AutoSize = True
        Me.UseCurrentIDCheckBox.Location = New System.Drawing.Point(15, 74)
        Me.UseCurrentIDCheckBox.TabIndex = 1
        Me.UseCurrentIDCheckBox.Text = "Keep the current unit ID"
        Me.UseCurrentIDCheckBox.Name = "UseCurrentIDCheckBox"
        '
        'NVUnitIDLabel
        '
        Me.NVUnitIDLabel.Location = New System.Drawing.Point(32, 95)
        Me.NVUnitIDLabel.Size = New System.Drawing.Size(310, 16)
        Me.NVUnitIDLabel.Name = "NVUnitIDLabel"
        '
        'SetClockCheckBox
        '
        Me.SetClockCheckBox.AutoSize = True
        Me.SetClockCheckBox.Location = New System.Drawing.Point(15, 118)
        Me.SetClockCheckBox.TabIndex = 2
        Me.SetClockCheckBox.Text = "Set the logger clock after the reset"
        Me.SetClockCheckBox.Name = "SetClockCheckBox"
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(186, 150)
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 3
        Me.OK_Button.Text = "&Reset"
        Me.OK_Button.Name = "OK_Button"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(267, 150)
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.TabIndex = 4
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'ResetLoggerForm_N4
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(354, 185)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.SetClockCheckBox)
        Me.Controls.Add(Me.NVUnitIDLabel)
        Me.Controls.Add(Me.UseCurrentIDCheckBox)
        Me.Controls.Add(Me.ClearProfilesCheckBox)
        Me.Controls.Add(Me.PromptLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "ResetLoggerForm_N4"
        Me.Text = "Reset Logger"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PromptLabel As System.Windows.Forms.Label
    Friend WithEvents ClearProfilesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents UseCurrentIDCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents NVUnitIDLabel As System.Windows.Forms.Label
    Friend WithEvents SetClockCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
