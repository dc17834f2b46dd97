<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalibrateForm_N4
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
        Me.LiveCaptionLabel = New System.Windows.Forms.Label()
        Me.LiveValueLabel = New System.Windows.Forms.Label()
        Me.RawCaptionLabel = New System.Windows.Forms.Label()
        Me.RawValueLabel = New System.Windows.Forms.Label()
        Me.OffsetLabel = New System.Windows.Forms.Label()
        Me.OffsetNUD = New System.Windows.Forms.NumericUpDown()
        Me.ScalerLabel = New System.Windows.Forms.Label()
        Me.ScalerNUD = New System.Windows.Forms.NumericUpDown()
        Me.InUseLabel = New System.Windows.Forms.Label()
        Me.StoredLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.WriteButton = New System.Windows.Forms.Button()
        Me.Close_Button = New System.Windows.Forms.Button()
        CType(Me.OffsetNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScalerNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LiveCaptionLabel
        '
        Me.LiveCaptionLabel.Location = New System.Drawing.Point(12, 12)
        Me.LiveCaptionLabel.Size = New System.Drawing.Size(130, 16)
        Me.LiveCaptionLabel.Text = "Live value:"
        Me.LiveCaptionLabel.Name = "LiveCaptionLabel"
        '
        'LiveValueLabel
        '
        Me.LiveValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LiveValueLabel.Location = New System.Drawing.Point(148, 10)
        Me.LiveValueLabel.Size = New System.Drawing.Size(150, 18)
        Me.LiveValueLabel.Name = "LiveValueLabel"
        '
        'RawCaptionLabel
        '
        Me.RawCaptionLabel.Location = New System.Drawing.Point(12, 36)
        Me.RawCaptionLabel.Size = New System.Drawing.Size(130, 16)
        Me.RawCaptionLabel.Text = "Raw reading:"
        Me.RawCaptionLabel.Name = "RawCaptionLabel"
        '
        'RawValueLabel
        '
        Me.RawValueLabel.Location = New System.Drawing.Point(148, 36)
        Me.RawValueLabel.Size = New System.Drawing.Size(150, 16)
        Me.RawValueLabel.Name = "RawValueLabel"
        '
        'OffsetLabel
        '
        Me.OffsetLabel.Location = New System.Drawing.Point(12, 66)
        Me.OffsetLabel.Size = New System.Drawing.Size(130, 16)
        Me.OffsetLabel.Text = "Zero offset (counts):"
        Me.OffsetLabel.Name = "OffsetLabel"
        '
        'OffsetNUD
        '
        Me.OffsetNUD.Location = New System.Drawing.Point(148, 64)
        Me.OffsetNUD.Maximum = 127
        Me.OffsetNUD.Minimum = -128
        Me.OffsetNUD.Size = New System.Drawing.Size(70, 20)
        Me.OffsetNUD.TabIndex = 0
        Me.OffsetNUD.Name = "OffsetNUD"
        '
        'ScalerLabel
        '
        Me.ScalerLabel.Location = New System.Drawing.Point(12, 94)
        Me.ScalerLabel.Size = New System.Drawing.Size(130, 16)
        Me.ScalerLabel.Text = "Scaler (all inputs):"
        Me.ScalerLabel.Name = "ScalerLabel"
        '
        'ScalerNUD
        '
        Me.ScalerNUD.Location = New System.Drawing.Point(148, 92)
        Me.ScalerNUD.Maximum = 255
        Me.ScalerNUD.Size = New System.Drawing.Size(70, 20)
        Me.ScalerNUD.TabIndex = 1
        Me.ScalerNUD.Name = "ScalerNUD"
        '
        'InUseLabel
        '
        Me.InUseLabel.Location = New System.Drawing.Point(12, 124)
        Me.InUseLabel.Size = New System.Drawing.Size(286, 16)
        Me.InUseLabel.Name = "InUseLabel"
        '
        'StoredLabel
        '
        Me.StoredLabel.Location = New System.Drawing.Point(12, 144)
        Me.StoredLabel.Size = New System.Drawing.Size(286, 16)
        Me.StoredLabel.Name = "StoredLabel"
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(12, 172)
        Me.StatusLabel.Size = New System.Drawing.Size(130, 30)
        Me.StatusLabel.Name = "StatusLabel"
        '
        'WriteButton
        '
        Me.WriteButton.Location = New System.Drawing.Point(142, 170)
        Me.WriteButton.Size = New System.Drawing.Size(75, 23)
        Me.WriteButton.TabIndex = 2
        Me.WriteButton.Text = "&Write"
        Me.WriteButton.Name = "WriteButton"
        '
        'Close_Button
        '
        Me.Close_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close_Button.Location = New System.Drawing.Point(223, 170)
        Me.Close_Button.Size = New System.Drawing.Size(75, 23)
        Me.Close_Button.TabIndex = 3
        Me.Close_Button.Text = "Close"
        Me.Close_Button.Name = "Close_Button"
        '
        'CalibrateForm_N4
        '
        Me.CancelButton = Me.Close_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(310, 205)
        Me.Controls.Add(Me.Close_Button)
        Me.Controls.Add(Me.WriteButton)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.StoredLabel)
        Me.Controls.Add(Me.InUseLabel)
        Me.Controls.Add(Me.ScalerNUD)
        Me.Controls.Add(Me.ScalerLabel)
        Me.Controls.Add(Me.OffsetNUD)
        Me.Controls.Add(Me.OffsetLabel)
        Me.Controls.Add(Me.RawValueLabel)
        Me.Controls.Add(Me.RawCaptionLabel)
        Me.Controls.Add(Me.LiveValueLabel)
        Me.Controls.Add(Me.LiveCaptionLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "CalibrateForm_N4"
        Me.Text = "Calibrate"
        CType(Me.OffsetNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScalerNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LiveCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents LiveValueLabel As System.Windows.Forms.Label
    Friend WithEvents RawCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents RawValueLabel As System.Windows.Forms.Label
    Friend WithEvents OffsetLabel As System.Windows.Forms.Label
    Friend WithEvents OffsetNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents ScalerLabel As System.Windows.Forms.Label
    Friend WithEvents ScalerNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents InUseLabel As System.Windows.Forms.Label
    Friend WithEvents StoredLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents WriteButton As System.Windows.Forms.Button
    Friend WithEvents Close_Button As System.Windows.Forms.Button
End Class
