<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StartupOptions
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
        Me.ReasonLabel = New System.Windows.Forms.Label()
        Me.ContinueRadioButton = New System.Windows.Forms.RadioButton()
        Me.ExistingRadioButton = New System.Windows.Forms.RadioButton()
        Me.TerminalRadioButton = New System.Windows.Forms.RadioButton()
        Me.PortComboBox = New System.Windows.Forms.ComboBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ReasonLabel
        '
        Me.ReasonLabel.Location = New System.Drawing.Point(12, 9)
        Me.ReasonLabel.Name = "ReasonLabel"
        Me.ReasonLabel.Size = New System.Drawing.Size(330, 32)
        Me.ReasonLabel.TabIndex = 0
        '
        'ContinueRadioButton
        '
        Me.ContinueRadioButton.AutoSize = True
        Me.ContinueRadioButton.Location = New System.Drawing.Point(15, 48)
        Me.ContinueRadioButton.Name = "ContinueRadioButton"
        Me.ContinueRadioButton.TabIndex = 1
        Me.ContinueRadioButton.Text = "Start DrameNex"
        '
        'ExistingRadioButton
        '
        Me.ExistingRadioButton.AutoSize = True
        Me.ExistingRadioButton.Location = New System.Drawing.Point(15, 74)
        Me.ExistingRadioButton.Name = "ExistingRadioButton"
        Me.ExistingRadioButton.TabIndex = 2
        Me.ExistingRadioButton.Text = "Switch to the DrameNex already running"
        '
        'TerminalRadioButton
        '
        Me.TerminalRadioButton.AutoSize = True
        Me.TerminalRadioButton.Location = New System.Drawing.Point(15, 100)
        Me.TerminalRadioButton.Name = "TerminalRadioButton"
        Me.TerminalRadioButton.TabIndex = 3
        Me.TerminalRadioButton.Text = "Open the Terminal on port"
        '
        'PortComboBox
        '
        Me.PortComboBox.Location = New System.Drawing.Point(200, 99)
        Me.PortComboBox.Name = "PortComboBox"
        Me.PortComboBox.Size = New System.Drawing.Size(142, 21)
        Me.PortComboBox.TabIndex = 4
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(186, 136)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 5
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(267, 136)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 6
        Me.Cancel_Button.Text = "Cancel"
        '
        'StartupOptions
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(354, 171)
        Me.Controls.Add(Me.ReasonLabel)
        Me.Controls.Add(Me.ContinueRadioButton)
        Me.Controls.Add(Me.ExistingRadioButton)
        Me.Controls.Add(Me.TerminalRadioButton)
        Me.Controls.Add(Me.PortComboBox)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "StartupOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Startup Options"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReasonLabel As System.Windows.Forms.Label
    Friend WithEvents ContinueRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ExistingRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TerminalRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents PortComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
