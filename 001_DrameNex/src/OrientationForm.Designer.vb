<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OrientationForm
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
        Me.DialPictureBox = New System.Windows.Forms.PictureBox()
        Me.XLabel = New System.Windows.Forms.Label()
        Me.YLabel = New System.Windows.Forms.Label()
        Me.ZLabel = New System.Windows.Forms.Label()
        Me.RotationLabel = New System.Windows.Forms.Label()
        Me.TiltLabel = New System.Windows.Forms.Label()
        Me.ReadingsLabel = New System.Windows.Forms.Label()
        Me.CloseButton1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'DialPictureBox
        '
        Me.DialPictureBox.Location = New System.Drawing.Point(12, 12)
        Me.DialPictureBox.Size = New System.Drawing.Size(180, 180)
        Me.DialPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DialPictureBox.BackColor = System.Drawing.Color.White
        Me.DialPictureBox.TabIndex = 0
        Me.DialPictureBox.TabStop = False
        Me.DialPictureBox.Name = "DialPictureBox"
        '
        'XLabel
        '
        Me.XLabel.Location = New System.Drawing.Point(204, 16)
        Me.XLabel.Size = New System.Drawing.Size(168, 16)
        Me.XLabel.TabIndex = 1
        Me.XLabel.Text = "X:"
        Me.XLabel.Name = "XLabel"
        '
        'YLabel
        '
        Me.YLabel.Location = New System.Drawing.Point(204, 36)
        Me.YLabel.Size = New System.Drawing.Size(168, 16)
        Me.YLabel.TabIndex = 2
        Me.YLabel.Text = "Y:"
        Me.YLabel.Name = "YLabel"
        '
        'ZLabel
        '
        Me.ZLabel.Location = New System.Drawing.Point(204, 56)
        Me.ZLabel.Size = New System.Drawing.Size(168, 16)
        Me.ZLabel.TabIndex = 3
        Me.ZLabel.Text = "Z:"
        Me.ZLabel.Name = "ZLabel"
        '
        'RotationLabel
        '
        Me.RotationLabel.Location = New System.Drawing.Point(204, 86)
        Me.RotationLabel.Size = New System.Drawing.Size(168, 16)
        Me.RotationLabel.TabIndex = 4
        Me.RotationLabel.Text = ""
        Me.RotationLabel.Name = "RotationLabel"
        '
        'TiltLabel
        '
        Me.TiltLabel.Location = New System.Drawing.Point(204, 106)
        Me.TiltLabel.Size = New System.Drawing.Size(168, 16)
        Me.TiltLabel.TabIndex = 5
        Me.TiltLabel.Text = ""
        Me.TiltLabel.Name = "TiltLabel"
        '
        'ReadingsLabel
        '
        Me.ReadingsLabel.Location = New System.Drawing.Point(204, 136)
        Me.ReadingsLabel.Size = New System.Drawing.Size(168, 30)
        Me.ReadingsLabel.TabIndex = 6
        Me.ReadingsLabel.Text = ""
        Me.ReadingsLabel.Name = "ReadingsLabel"
        '
        'CloseButton1
        '
        Me.CloseButton1.Location = New System.Drawing.Point(297, 203)
        Me.CloseButton1.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton1.TabIndex = 7
        Me.CloseButton1.Text = "Close"
        Me.CloseButton1.UseVisualStyleBackColor = True
        Me.CloseButton1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton1.Name = "CloseButton1"
        '
        'OrientationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton1
        Me.ClientSize = New System.Drawing.Size(384, 236)
        Me.Controls.Add(Me.DialPictureBox)
        Me.Controls.Add(Me.XLabel)
        Me.Controls.Add(Me.YLabel)
        Me.Controls.Add(Me.ZLabel)
        Me.Controls.Add(Me.RotationLabel)
        Me.Controls.Add(Me.TiltLabel)
        Me.Controls.Add(Me.ReadingsLabel)
        Me.Controls.Add(Me.CloseButton1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OrientationForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Orientation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DialPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents XLabel As System.Windows.Forms.Label
    Friend WithEvents YLabel As System.Windows.Forms.Label
    Friend WithEvents ZLabel As System.Windows.Forms.Label
    Friend WithEvents RotationLabel As System.Windows.Forms.Label
    Friend WithEvents TiltLabel As System.Windows.Forms.Label
    Friend WithEvents ReadingsLabel As System.Windows.Forms.Label
    Friend WithEvents CloseButton1 As System.Windows.Forms.Button

End Class

