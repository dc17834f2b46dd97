<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SendBurstOfDataUpdatesForm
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
        Me.FirstIntervalLabel = New System.Windows.Forms.Label()
        Me.FirstIntervalNUD = New System.Windows.Forms.NumericUpDown()
        Me.UpdateIntervalLabel = New System.Windows.Forms.Label()
        Me.UpdateIntervalNUD = New System.Windows.Forms.NumericUpDown()
        Me.NoOfUpdatesLabel = New System.Windows.Forms.Label()
        Me.NoOfUpdatesNUD = New System.Windows.Forms.NumericUpDown()
        Me.SummaryLabel = New System.Windows.Forms.Label()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'FirstIntervalLabel
        '
        Me.FirstIntervalLabel.Location = New System.Drawing.Point(12, 16)
        Me.FirstIntervalLabel.AutoSize = True
        Me.FirstIntervalLabel.Text = "First update after (minutes):"
        Me.FirstIntervalLabel.Name = "FirstIntervalLabel"
        '
        'FirstIntervalNUD
        '
        Me.FirstIntervalNUD.Location = New System.Drawing.Point(250, 14)
        Me.FirstIntervalNUD.Size = New System.Drawing.Size(80, 20)
        Me.FirstIntervalNUD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FirstIntervalNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.FirstIntervalNUD.TabIndex = 0
        Me.FirstIntervalNUD.Name = "FirstIntervalNUD"
        '
        'UpdateIntervalLabel
        '
        Me.UpdateIntervalLabel.Location = New System.Drawing.Point(12, 44)
        Me.UpdateIntervalLabel.AutoSize = True
        Me.UpdateIntervalLabel.Text = "Then one update every (minutes):"
        Me.UpdateIntervalLabel.Name = "UpdateIntervalLabel"
        '
        'UpdateIntervalNUD
        '
        Me.UpdateIntervalNUD.Location = New System.Drawing.Point(250, 42)
        Me.UpdateIntervalNUD.Size = New System.Drawing.Size(80, 20)
        Me.UpdateIntervalNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UpdateIntervalNUD.TabIndex = 1
        Me.UpdateIntervalNUD.Name = "UpdateIntervalNUD"
        '
        'NoOfUpdatesLabel
        '
        Me.NoOfUpdatesLabel.Location = New System.Drawing.Point(12, 72)
        Me.NoOfUpdatesLabel.AutoSize = True
        Me.NoOfUpdatesLabel.Text = "Number of updates:"
        Me.NoOfUpdatesLabel.Name = "NoOfUpdatesLabel"
        '
        'NoOfUpdatesNUD
        '
        Me.NoOfUpdatesNUD.Location = New System.Drawing.Point(250, 70)
        Me.NoOfUpdatesNUD.Size = New System.Drawing.Size(80, 20)
        Me.NoOfUpdatesNUD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NoOfUpdatesNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NoOfUpdatesNUD.TabIndex = 2
        Me.NoOfUpdatesNUD.Name = "NoOfUpdatesNUD"
        '
        'SummaryLabel
        '
        Me.SummaryLabel.Location = New System.Drawing.Point(12, 100)
        Me.SummaryLabel.Size = New System.Drawing.Size(320, 64)
        Me.SummaryLabel.Text = ""
        Me.SummaryLabel.Name = "SummaryLabel"
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(174, 173)
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.TabIndex = 3
        Me.OK_Button.Text = "OK"
        Me.OK_Button.Name = "OK_Button"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(255, 173)
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.TabIndex = 4
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'SendBurstOfDataUpdatesForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 208)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.SummaryLabel)
        Me.Controls.Add(Me.NoOfUpdatesNUD)
        Me.Controls.Add(Me.NoOfUpdatesLabel)
        Me.Controls.Add(Me.UpdateIntervalNUD)
        Me.Controls.Add(Me.UpdateIntervalLabel)
        Me.Controls.Add(Me.FirstIntervalNUD)
        Me.Controls.Add(Me.FirstIntervalLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "SendBurstOfDataUpdatesForm"
        Me.Text = "Send Burst of Data Updates"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents FirstIntervalLabel As System.Windows.Forms.Label
    Friend WithEvents FirstIntervalNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents UpdateIntervalLabel As System.Windows.Forms.Label
    Friend WithEvents UpdateIntervalNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoOfUpdatesLabel As System.Windows.Forms.Label
    Friend WithEvents NoOfUpdatesNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents SummaryLabel As System.Windows.Forms.Label
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
