<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShowCommsForm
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
        Me.CommsRichTextBox = New System.Windows.Forms.RichTextBox()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.HexCheckBox = New System.Windows.Forms.CheckBox()
        Me.PauseCheckBox = New System.Windows.Forms.CheckBox()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'CommsRichTextBox
        '
        Me.CommsRichTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.CommsRichTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CommsRichTextBox.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.CommsRichTextBox.Name = "CommsRichTextBox"
        Me.CommsRichTextBox.ReadOnly = True
        Me.CommsRichTextBox.TabIndex = 0
        Me.CommsRichTextBox.WordWrap = False
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.HexCheckBox)
        Me.ButtonPanel.Controls.Add(Me.PauseCheckBox)
        Me.ButtonPanel.Controls.Add(Me.ClearButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.Size = New System.Drawing.Size(560, 32)
        Me.ButtonPanel.TabIndex = 1
        '
        'HexCheckBox
        '
        Me.HexCheckBox.AutoSize = True
        Me.HexCheckBox.Location = New System.Drawing.Point(8, 8)
        Me.HexCheckBox.Name = "HexCheckBox"
        Me.HexCheckBox.TabIndex = 0
        Me.HexCheckBox.Text = "Hex"
        '
        'PauseCheckBox
        '
        Me.PauseCheckBox.AutoSize = True
        Me.PauseCheckBox.Location = New System.Drawing.Point(70, 8)
        Me.PauseCheckBox.Name = "PauseCheckBox"
        Me.PauseCheckBox.TabIndex = 1
        Me.PauseCheckBox.Text = "Pause"
        '
        'ClearButton
        '
        Me.ClearButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClearButton.Location = New System.Drawing.Point(477, 4)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(75, 23)
        Me.ClearButton.TabIndex = 2
        Me.ClearButton.Text = "Clear"
        '
        'ShowCommsForm
        '
        Me.ClientSize = New System.Drawing.Size(560, 360)
        Me.Controls.Add(Me.CommsRichTextBox)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Name = "ShowCommsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.Text = "Comms"
        Me.ButtonPanel.ResumeLayout(False)
        Me.ButtonPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CommsRichTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents HexCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PauseCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ClearButton As System.Windows.Forms.Button

End Class
