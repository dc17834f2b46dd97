<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccessTechnologyAndBandsForm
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
        Me.AcTLabel = New System.Windows.Forms.Label()
        Me.AcTComboBox = New System.Windows.Forms.ComboBox()
        Me.NBPrefCheckBox = New System.Windows.Forms.CheckBox()
        Me.Bands2GLabel = New System.Windows.Forms.Label()
        Me.Bands2GComboBox = New System.Windows.Forms.ComboBox()
        Me.Bands3GLabel = New System.Windows.Forms.Label()
        Me.Bands3GComboBox = New System.Windows.Forms.ComboBox()
        Me.Bands3GCheckedListBox = New System.Windows.Forms.CheckedListBox()
        Me.Bands4GLabel = New System.Windows.Forms.Label()
        Me.Bands4GCheckedListBox = New System.Windows.Forms.CheckedListBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'AcTLabel
        '
        Me.AcTLabel.AutoSize = True
        Me.AcTLabel.Location = New System.Drawing.Point(12, 15)
        Me.AcTLabel.Name = "AcTLabel"
        Me.AcTLabel.Text = "Access technology:"
        '
        'AcTComboBox
        '
        Me.AcTComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AcTComboBox.Location = New System.Drawing.Point(120, 12)
        Me.AcTComboBox.Name = "AcTComboBox"
        Me.AcTComboBox.Size = New System.Drawing.Size(260, 21)
        Me.AcTComboBox.TabIndex = 0
        '
        'NBPrefCheckBox
        '
        Me.NBPrefCheckBox.AutoSize = True
        Me.NBPrefCheckBox.Location = New System.Drawing.Point(120, 40)
        Me.NBPrefCheckBox.Name = "NBPrefCheckBox"
        Me.NBPrefCheckBox.TabIndex = 1
        Me.NBPrefCheckBox.Text = "NB-IoT preferred (otherwise LTE-M)"
        '
        'Bands2GLabel
        '
        Me.Bands2GLabel.AutoSize = True
        Me.Bands2GLabel.Location = New System.Drawing.Point(12, 71)
        Me.Bands2GLabel.Name = "Bands2GLabel"
        Me.Bands2GLabel.Text = "2G bands:"
        '
        'Bands2GComboBox
        '
        Me.Bands2GComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Bands2GComboBox.Location = New System.Drawing.Point(120, 68)
        Me.Bands2GComboBox.Name = "Bands2GComboBox"
        Me.Bands2GComboBox.Size = New System.Drawing.Size(260, 21)
        Me.Bands2GComboBox.TabIndex = 2
        '
        'Bands3GLabel
        '
        Me.Bands3GLabel.AutoSize = True
        Me.Bands3GLabel.Location = New System.Drawing.Point(12, 101)
        Me.Bands3GLabel.Name = "Bands3GLabel"
        Me.Bands3GLabel.Text = "3G bands:"
        '
        'Bands3GComboBox
        '
        Me.Bands3GComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Bands3GComboBox.Location = New System.Drawing.Point(120, 98)
        Me.Bands3GComboBox.Name = "Bands3GComboBox"
        Me.Bands3GComboBox.Size = New System.Drawing.Size(260, 21)
        Me.Bands3GComboBox.TabIndex = 3
        '
        'Bands3GCheckedListBox
        '
        Me.Bands3GCheckedListBox.CheckOnClick = True
        Me.Bands3GCheckedListBox.Location = New System.Drawing.Point(120, 98)
        Me.Bands3GCheckedListBox.MultiColumn = True
        Me.Bands3GCheckedListBox.Name = "Bands3GCheckedListBox"
        Me.Bands3GCheckedListBox.Size = New System.Drawing.Size(260, 64)
        Me.Bands3GCheckedListBox.TabIndex = 4
        '
        'Bands4GLabel
        '
        Me.Bands4GLabel.AutoSize = True
        Me.Bands4GLabel.Location = New System.Drawing.Point(12, 173)
        Me.Bands4GLabel.Name = "Bands4GLabel"
        Me.Bands4GLabel.Text = "4G bands:"
        '
        'Bands4GCheckedListBox
        '
        Me.Bands4GCheckedListBox.CheckOnClick = True
        Me.Bands4GCheckedListBox.ColumnWidth = 50
        Me.Bands4GCheckedListBox.Location = New System.Drawing.Point(120, 170)
        Me.Bands4GCheckedListBox.MultiColumn = True
        Me.Bands4GCheckedListBox.Name = "Bands4GCheckedListBox"
        Me.Bands4GCheckedListBox.Size = New System.Drawing.Size(260, 124)
        Me.Bands4GCheckedListBox.TabIndex = 5
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(224, 304)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 6
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(305, 304)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 7
        Me.Cancel_Button.Text = "Cancel"
        '
        'AccessTechnologyAndBandsForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(392, 336)
        Me.Controls.Add(Me.AcTLabel)
        Me.Controls.Add(Me.AcTComboBox)
        Me.Controls.Add(Me.NBPrefCheckBox)
        Me.Controls.Add(Me.Bands2GLabel)
        Me.Controls.Add(Me.Bands2GComboBox)
        Me.Controls.Add(Me.Bands3GLabel)
        Me.Controls.Add(Me.Bands3GComboBox)
        Me.Controls.Add(Me.Bands3GCheckedListBox)
        Me.Controls.Add(Me.Bands4GLabel)
        Me.Controls.Add(Me.Bands4GCheckedListBox)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AccessTechnologyAndBandsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Access Technologies And Bands"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents AcTLabel As System.Windows.Forms.Label
    Friend WithEvents AcTComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents NBPrefCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Bands2GLabel As System.Windows.Forms.Label
    Friend WithEvents Bands2GComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Bands3GLabel As System.Windows.Forms.Label
    Friend WithEvents Bands3GComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Bands3GCheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents Bands4GLabel As System.Windows.Forms.Label
    Friend WithEvents Bands4GCheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
