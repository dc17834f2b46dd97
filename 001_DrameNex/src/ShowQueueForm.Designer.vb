<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShowQueueForm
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
        Me.QueueListView = New System.Windows.Forms.ListView()
        Me.IndexColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.PriorityColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.EventColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.CommandColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.SingleStepCheckBox = New System.Windows.Forms.CheckBox()
        Me.StepButton = New System.Windows.Forms.Button()
        Me.DelayLabel = New System.Windows.Forms.Label()
        Me.DelayNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.ButtonPanel.SuspendLayout()
        CType(Me.DelayNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'QueueListView
        '
        Me.QueueListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.IndexColumnHeader, Me.PriorityColumnHeader, Me.EventColumnHeader, Me.CommandColumnHeader})
        Me.QueueListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QueueListView.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.QueueListView.FullRowSelect = True
        Me.QueueListView.Name = "QueueListView"
        Me.QueueListView.TabIndex = 0
        Me.QueueListView.View = System.Windows.Forms.View.Details
        '
        'IndexColumnHeader
        '
        Me.IndexColumnHeader.Text = "#"
        Me.IndexColumnHeader.Width = 30
        '
        'PriorityColumnHeader
        '
        Me.PriorityColumnHeader.Text = "Priority"
        Me.PriorityColumnHeader.Width = 55
        '
        'EventColumnHeader
        '
        Me.EventColumnHeader.Text = "Event"
        Me.EventColumnHeader.Width = 170
        '
        'CommandColumnHeader
        '
        Me.CommandColumnHeader.Text = "Command"
        Me.CommandColumnHeader.Width = 300
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.SingleStepCheckBox)
        Me.ButtonPanel.Controls.Add(Me.StepButton)
        Me.ButtonPanel.Controls.Add(Me.DelayLabel)
        Me.ButtonPanel.Controls.Add(Me.DelayNumericUpDown)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.Size = New System.Drawing.Size(560, 32)
        Me.ButtonPanel.TabIndex = 1
        '
        'SingleStepCheckBox
        '
        Me.SingleStepCheckBox.AutoSize = True
        Me.SingleStepCheckBox.Location = New System.Drawing.Point(8, 8)
        Me.SingleStepCheckBox.Name = "SingleStepCheckBox"
        Me.SingleStepCheckBox.TabIndex = 0
        Me.SingleStepCheckBox.Text = "Single step"
        '
        'StepButton
        '
        Me.StepButton.Enabled = False
        Me.StepButton.Location = New System.Drawing.Point(100, 4)
        Me.StepButton.Name = "StepButton"
        Me.StepButton.Size = New System.Drawing.Size(75, 23)
        Me.StepButton.TabIndex = 1
        Me.StepButton.Text = "Step"
        '
        'DelayLabel
        '
        Me.DelayLabel.AutoSize = True
        Me.DelayLabel.Location = New System.Drawing.Point(200, 9)
        Me.DelayLabel.Name = "DelayLabel"
        Me.DelayLabel.TabIndex = 2
        Me.DelayLabel.Text = "Delay after each change (s)"
        '
        'DelayNumericUpDown
        '
        Me.DelayNumericUpDown.Location = New System.Drawing.Point(370, 6)
        Me.DelayNumericUpDown.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.DelayNumericUpDown.Name = "DelayNumericUpDown"
        Me.DelayNumericUpDown.Size = New System.Drawing.Size(50, 20)
        Me.DelayNumericUpDown.TabIndex = 3
        '
        'ShowQueueForm
        '
        Me.ClientSize = New System.Drawing.Size(560, 300)
        Me.Controls.Add(Me.QueueListView)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Name = "ShowQueueForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.Text = "Queue"
        Me.ButtonPanel.ResumeLayout(False)
        Me.ButtonPanel.PerformLayout()
        CType(Me.DelayNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents QueueListView As System.Windows.Forms.ListView
    Friend WithEvents IndexColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents PriorityColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents EventColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents CommandColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents SingleStepCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents StepButton As System.Windows.Forms.Button
    Friend WithEvents DelayLabel As System.Windows.Forms.Label
    Friend WithEvents DelayNumericUpDown As System.Windows.Forms.NumericUpDown

End Class
