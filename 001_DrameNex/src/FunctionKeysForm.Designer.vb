<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FunctionKeysForm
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
        Me.PageLabel = New System.Windows.Forms.Label()
        Me.PageComboBox = New System.Windows.Forms.ComboBox()
        Me.PageNameLabel = New System.Windows.Forms.Label()
        Me.PageNameTextBox = New System.Windows.Forms.TextBox()
        Me.KeysTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.HelpLabel = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'PageLabel
        '
        Me.PageLabel.AutoSize = True
        Me.PageLabel.Location = New System.Drawing.Point(12, 15)
        Me.PageLabel.Name = "PageLabel"
        Me.PageLabel.Text = "Page:"
        '
        'PageComboBox
        '
        Me.PageComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PageComboBox.Location = New System.Drawing.Point(70, 12)
        Me.PageComboBox.Name = "PageComboBox"
        Me.PageComboBox.Size = New System.Drawing.Size(150, 21)
        Me.PageComboBox.TabIndex = 0
        '
        'PageNameLabel
        '
        Me.PageNameLabel.AutoSize = True
        Me.PageNameLabel.Location = New System.Drawing.Point(236, 15)
        Me.PageNameLabel.Name = "PageNameLabel"
        Me.PageNameLabel.Text = "Name:"
        '
        'PageNameTextBox
        '
        Me.PageNameTextBox.Location = New System.Drawing.Point(282, 12)
        Me.PageNameTextBox.MaxLength = 32
        Me.PageNameTextBox.Name = "PageNameTextBox"
        Me.PageNameTextBox.Size = New System.Drawing.Size(150, 20)
        Me.PageNameTextBox.TabIndex = 1
        '
        'KeysTableLayoutPanel
        '
        Me.KeysTableLayoutPanel.ColumnCount = 2
        Me.KeysTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.KeysTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.KeysTableLayoutPanel.Location = New System.Drawing.Point(12, 42)
        Me.KeysTableLayoutPanel.Name = "KeysTableLayoutPanel"
        Me.KeysTableLayoutPanel.Size = New System.Drawing.Size(470, 262)
        Me.KeysTableLayoutPanel.TabIndex = 2
        '
        'HelpLabel
        '
        Me.HelpLabel.Location = New System.Drawing.Point(12, 318)
        Me.HelpLabel.Name = "HelpLabel"
        Me.HelpLabel.Size = New System.Drawing.Size(470, 60)
        Me.HelpLabel.Text = "Codes: $xx = byte in hex, $$ = $, $Tnn = wait nn tenths of a second, " & _
            "$Rnn = repeat nn times (00 = until stopped), $_ = send now, " & _
            "$CRC = CRC-16 (low byte first) and $CHK = checksum of the bytes before the code."
        '
        'CloseButton
        '
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(407, 384)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.TabIndex = 3
        Me.CloseButton.Text = "Close"
        '
        'FunctionKeysForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(494, 416)
        Me.Controls.Add(Me.PageLabel)
        Me.Controls.Add(Me.PageComboBox)
        Me.Controls.Add(Me.PageNameLabel)
        Me.Controls.Add(Me.PageNameTextBox)
        Me.Controls.Add(Me.KeysTableLayoutPanel)
        Me.Controls.Add(Me.HelpLabel)
        Me.Controls.Add(Me.CloseButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FunctionKeysForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Function Keys (Ctrl+F1 to Ctrl+F10)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PageLabel As System.Windows.Forms.Label
    Friend WithEvents PageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PageNameLabel As System.Windows.Forms.Label
    Friend WithEvents PageNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents KeysTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents HelpLabel As System.Windows.Forms.Label
    Friend WithEvents CloseButton As System.Windows.Forms.Button

End Class
