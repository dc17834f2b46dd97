<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditChannelForm
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ChannelLabel = New System.Windows.Forms.Label()
        Me.PeriodLabel = New System.Windows.Forms.Label()
        Me.PeriodNUD = New System.Windows.Forms.NumericUpDown()
        Me.PeriodValueLabel = New System.Windows.Forms.Label()
        Me.ThresholdLabel = New System.Windows.Forms.Label()
        Me.ThresholdNUD = New System.Windows.Forms.NumericUpDown()
        Me.ThresholdValueLabel = New System.Windows.Forms.Label()
        Me.PullUpCheckBox = New System.Windows.Forms.CheckBox()
        Me.DebounceCheckBox = New System.Windows.Forms.CheckBox()
        Me.FieldsGroupBox = New System.Windows.Forms.GroupBox()
        Me.FieldsPanel = New System.Windows.Forms.Panel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        CType(Me.PeriodNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThresholdNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChannelLabel
        '
        Me.ChannelLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ChannelLabel.Location = New System.Drawing.Point(12, 9)
        Me.ChannelLabel.Size = New System.Drawing.Size(376, 18)
        Me.ChannelLabel.Name = "ChannelLabel"
        Me.ChannelLabel.TabIndex = 0
        '
        'PeriodLabel
        '
        Me.PeriodLabel.AutoSize = True
        Me.PeriodLabel.Location = New System.Drawing.Point(12, 38)
        Me.PeriodLabel.Text = "Logging period (x timebase):"
        Me.PeriodLabel.Name = "PeriodLabel"
        Me.PeriodLabel.TabIndex = 1
        '
        'PeriodNUD
        '
        Me.PeriodNUD.Location = New System.Drawing.Point(185, 36)
        Me.PeriodNUD.Size = New System.Drawing.Size(55, 20)
        Me.PeriodNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.PeriodNUD.Name = "PeriodNUD"
        Me.PeriodNUD.TabIndex = 2
        '
        'PeriodValueLabel
        '
        Me.PeriodValueLabel.AutoSize = True
        Me.PeriodValueLabel.Location = New System.Drawing.Point(247, 38)
        Me.PeriodValueLabel.Name = "PeriodValueLabel"
        Me.PeriodValueLabel.TabIndex = 3
        '
        'ThresholdLabel
        '
        Me.ThresholdLabel.AutoSize = True
        Me.ThresholdLabel.Location = New System.Drawing.Point(12, 64)
        Me.ThresholdLabel.Text = "Threshold (steps, 0 = off):"
        Me.ThresholdLabel.Name = "ThresholdLabel"
        Me.ThresholdLabel.TabIndex = 4
        '
        'ThresholdNUD
        '
        Me.ThresholdNUD.Location = New System.Drawing.Point(185, 62)
        Me.ThresholdNUD.Size = New System.Drawing.Size(55, 20)
        Me.ThresholdNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.ThresholdNUD.Name = "ThresholdNUD"
        Me.ThresholdNUD.TabIndex = 5
        '
        'ThresholdValueLabel
        '
        Me.ThresholdValueLabel.AutoSize = True
        Me.ThresholdValueLabel.Location = New System.Drawing.Point(247, 64)
        Me.ThresholdValueLabel.Name = "ThresholdValueLabel"
        Me.ThresholdValueLabel.TabIndex = 6
        '
        'PullUpCheckBox
        '
        Me.PullUpCheckBox.AutoSize = True
        Me.PullUpCheckBox.Location = New System.Drawing.Point(15, 90)
        Me.PullUpCheckBox.Text = "Input pull-up"
        Me.PullUpCheckBox.Name = "PullUpCheckBox"
        Me.PullUpCheckBox.TabIndex = 7
        '
        'DebounceCheckBox
        '
        Me.DebounceCheckBox.AutoSize = True
        Me.DebounceCheckBox.Location = New System.Drawing.Point(185, 90)
        Me.DebounceCheckBox.Text = "Input debounce"
        Me.DebounceCheckBox.Name = "DebounceCheckBox"
        Me.DebounceCheckBox.TabIndex = 8
        '
        'FieldsGroupBox
        '
        Me.FieldsGroupBox.Location = New System.Drawing.Point(12, 116)
        Me.FieldsGroupBox.Size = New System.Drawing.Size(376, 172)
        Me.FieldsGroupBox.Text = "Notepad fields"
        Me.FieldsGroupBox.Name = "FieldsGroupBox"
        Me.FieldsGroupBox.TabIndex = 9
        '
        'FieldsPanel
        '
        Me.FieldsPanel.AutoScroll = True
        Me.FieldsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FieldsPanel.Name = "FieldsPanel"
        Me.FieldsPanel.TabIndex = 10
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(232, 297)
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.Text = "OK"
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.TabIndex = 11
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(313, 297)
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.TabIndex = 12
        Me.FieldsGroupBox.Controls.Add(Me.FieldsPanel)
        '
        'EditChannelForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(400, 330)
        Me.Controls.Add(Me.ChannelLabel)
        Me.Controls.Add(Me.PeriodLabel)
        Me.Controls.Add(Me.PeriodNUD)
        Me.Controls.Add(Me.PeriodValueLabel)
        Me.Controls.Add(Me.ThresholdLabel)
        Me.Controls.Add(Me.ThresholdNUD)
        Me.Controls.Add(Me.ThresholdValueLabel)
        Me.Controls.Add(Me.PullUpCheckBox)
        Me.Controls.Add(Me.DebounceCheckBox)
        Me.Controls.Add(Me.FieldsGroupBox)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "EditChannelForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Channel Settings"
        CType(Me.PeriodNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThresholdNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ChannelLabel As System.Windows.Forms.Label
    Friend WithEvents PeriodLabel As System.Windows.Forms.Label
    Friend WithEvents PeriodNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents PeriodValueLabel As System.Windows.Forms.Label
    Friend WithEvents ThresholdLabel As System.Windows.Forms.Label
    Friend WithEvents ThresholdNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents ThresholdValueLabel As System.Windows.Forms.Label
    Friend WithEvents PullUpCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DebounceCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FieldsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents FieldsPanel As System.Windows.Forms.Panel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
