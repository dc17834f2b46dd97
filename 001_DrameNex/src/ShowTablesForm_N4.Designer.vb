<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShowTablesForm_N4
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
        Me.TablesListBox = New System.Windows.Forms.ListBox()
        Me.HexTextBox = New System.Windows.Forms.TextBox()
        Me.Close_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TablesListBox
        '
        Me.TablesListBox.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.TablesListBox.IntegralHeight = False
        Me.TablesListBox.Location = New System.Drawing.Point(12, 12)
        Me.TablesListBox.Size = New System.Drawing.Size(250, 400)
        Me.TablesListBox.TabIndex = 0
        Me.TablesListBox.Name = "TablesListBox"
        '
        'HexTextBox
        '
        Me.HexTextBox.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.HexTextBox.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.HexTextBox.Location = New System.Drawing.Point(268, 12)
        Me.HexTextBox.MaxLength = 0
        Me.HexTextBox.Multiline = True
        Me.HexTextBox.ReadOnly = True
        Me.HexTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.HexTextBox.Size = New System.Drawing.Size(520, 400)
        Me.HexTextBox.TabIndex = 1
        Me.HexTextBox.WordWrap = False
        Me.HexTextBox.Name = "HexTextBox"
        '
        'Close_Button
        '
        Me.Close_Button.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Close_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close_Button.Location = New System.Drawing.Point(713, 420)
        Me.Close_Button.Size = New System.Drawing.Size(75, 23)
        Me.Close_Button.TabIndex = 2
        Me.Close_Button.Text = "Close"
        Me.Close_Button.Name = "Close_Button"
        '
        'ShowTablesForm_N4
        '
        Me.CancelButton = Me.Close_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 455)
        Me.Controls.Add(Me.Close_Button)
        Me.Controls.Add(Me.HexTextBox)
        Me.Controls.Add(Me.TablesListBox)
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "ShowTablesForm_N4"
        Me.Text = "N4 Tables"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TablesListBox As System.Windows.Forms.ListBox
    Friend WithEvents HexTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Close_Button As System.Windows.Forms.Button
End Class
