<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditCP_Parent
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
        Me.ProfileLabel = New System.Windows.Forms.Label()
        Me.ProfileComboBox = New System.Windows.Forms.ComboBox()
        Me.PositionLabel = New System.Windows.Forms.Label()
        Me.GraphPictureBox = New System.Windows.Forms.PictureBox()
        Me.ValueLabel = New System.Windows.Forms.Label()
        Me.ValueNUD = New System.Windows.Forms.NumericUpDown()
        Me.UnitsLabel = New System.Windows.Forms.Label()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.RestoreButton = New System.Windows.Forms.Button()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.WriteButton = New System.Windows.Forms.Button()
        Me.CloseButton1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ProfileLabel
        '
        Me.ProfileLabel.Location = New System.Drawing.Point(12, 15)
        Me.ProfileLabel.Size = New System.Drawing.Size(50, 16)
        Me.ProfileLabel.TabIndex = 0
        Me.ProfileLabel.Text = "Profile:"
        Me.ProfileLabel.Name = "ProfileLabel"
        '
        'ProfileComboBox
        '
        Me.ProfileComboBox.Location = New System.Drawing.Point(64, 12)
        Me.ProfileComboBox.Size = New System.Drawing.Size(130, 21)
        Me.ProfileComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProfileComboBox.TabIndex = 1
        Me.ProfileComboBox.Enabled = False
        Me.ProfileComboBox.Name = "ProfileComboBox"
        '
        'PositionLabel
        '
        Me.PositionLabel.Location = New System.Drawing.Point(210, 15)
        Me.PositionLabel.Size = New System.Drawing.Size(482, 16)
        Me.PositionLabel.TabIndex = 2
        Me.PositionLabel.Text = ""
        Me.PositionLabel.Name = "PositionLabel"
        '
        'GraphPictureBox
        '
        Me.GraphPictureBox.Location = New System.Drawing.Point(12, 40)
        Me.GraphPictureBox.Size = New System.Drawing.Size(680, 300)
        Me.GraphPictureBox.BackColor = System.Drawing.Color.White
        Me.GraphPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GraphPictureBox.Cursor = System.Windows.Forms.Cursors.Cross
        Me.GraphPictureBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GraphPictureBox.TabIndex = 3
        Me.GraphPictureBox.TabStop = False
        Me.GraphPictureBox.Name = "GraphPictureBox"
        '
        'ValueLabel
        '
        Me.ValueLabel.Location = New System.Drawing.Point(12, 353)
        Me.ValueLabel.Size = New System.Drawing.Size(90, 16)
        Me.ValueLabel.TabIndex = 4
        Me.ValueLabel.Text = "Set selection to:"
        Me.ValueLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ValueLabel.Name = "ValueLabel"
        '
        'ValueNUD
        '
        Me.ValueNUD.Location = New System.Drawing.Point(104, 351)
        Me.ValueNUD.Size = New System.Drawing.Size(70, 20)
        Me.ValueNUD.TabIndex = 5
        Me.ValueNUD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ValueNUD.Name = "ValueNUD"
        '
        'UnitsLabel
        '
        Me.UnitsLabel.Location = New System.Drawing.Point(178, 353)
        Me.UnitsLabel.Size = New System.Drawing.Size(50, 16)
        Me.UnitsLabel.TabIndex = 6
        Me.UnitsLabel.Text = ""
        Me.UnitsLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UnitsLabel.Name = "UnitsLabel"
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(232, 349)
        Me.ApplyButton.Size = New System.Drawing.Size(75, 23)
        Me.ApplyButton.TabIndex = 7
        Me.ApplyButton.Text = "Apply"
        Me.ApplyButton.UseVisualStyleBackColor = True
        Me.ApplyButton.Enabled = False
        Me.ApplyButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ApplyButton.Name = "ApplyButton"
        '
        'RestoreButton
        '
        Me.RestoreButton.Location = New System.Drawing.Point(313, 349)
        Me.RestoreButton.Size = New System.Drawing.Size(75, 23)
        Me.RestoreButton.TabIndex = 8
        Me.RestoreButton.Text = "Restore"
        Me.RestoreButton.UseVisualStyleBackColor = True
        Me.RestoreButton.Enabled = False
        Me.RestoreButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RestoreButton.Name = "RestoreButton"
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(12, 388)
        Me.StatusLabel.Size = New System.Drawing.Size(440, 16)
        Me.StatusLabel.TabIndex = 9
        Me.StatusLabel.Text = ""
        Me.StatusLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StatusLabel.Name = "StatusLabel"
        '
        'WriteButton
        '
        Me.WriteButton.Location = New System.Drawing.Point(536, 385)
        Me.WriteButton.Size = New System.Drawing.Size(75, 23)
        Me.WriteButton.TabIndex = 10
        Me.WriteButton.Text = "Write"
        Me.WriteButton.UseVisualStyleBackColor = True
        Me.WriteButton.Enabled = False
        Me.WriteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WriteButton.Name = "WriteButton"
        '
        'CloseButton1
        '
        Me.CloseButton1.Location = New System.Drawing.Point(617, 385)
        Me.CloseButton1.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton1.TabIndex = 11
        Me.CloseButton1.Text = "Close"
        Me.CloseButton1.UseVisualStyleBackColor = True
        Me.CloseButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton1.Name = "CloseButton1"
        '
        'EditCP_Parent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 420)
        Me.Controls.Add(Me.ProfileLabel)
        Me.Controls.Add(Me.ProfileComboBox)
        Me.Controls.Add(Me.PositionLabel)
        Me.Controls.Add(Me.GraphPictureBox)
        Me.Controls.Add(Me.ValueLabel)
        Me.Controls.Add(Me.ValueNUD)
        Me.Controls.Add(Me.UnitsLabel)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.RestoreButton)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.WriteButton)
        Me.Controls.Add(Me.CloseButton1)
        Me.MinimumSize = New System.Drawing.Size(560, 360)
        Me.Name = "EditCP_Parent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Control Profile"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ProfileLabel As System.Windows.Forms.Label
    Friend WithEvents ProfileComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PositionLabel As System.Windows.Forms.Label
    Friend WithEvents GraphPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ValueLabel As System.Windows.Forms.Label
    Friend WithEvents ValueNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents UnitsLabel As System.Windows.Forms.Label
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents RestoreButton As System.Windows.Forms.Button
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents WriteButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton1 As System.Windows.Forms.Button

End Class

