<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SimulatorControlForm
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
        Me.InputsDataGridView = New System.Windows.Forms.DataGridView()
        Me.ChannelColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EventColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StateColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.FrequencyColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VoltageColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ShaftEncLabel = New System.Windows.Forms.Label()
        Me.ShaftEncNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.CableCheckBox = New System.Windows.Forms.CheckBox()
        Me.EnableClockCheckBox = New System.Windows.Forms.CheckBox()
        Me.MonitorGroupBox = New System.Windows.Forms.GroupBox()
        Me.MonitorTextBox = New System.Windows.Forms.TextBox()
        Me.MonitorTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.InputsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShaftEncNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MonitorGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'InputsDataGridView
        '
        Me.InputsDataGridView.AllowUserToAddRows = False
        Me.InputsDataGridView.AllowUserToDeleteRows = False
        Me.InputsDataGridView.AllowUserToResizeRows = False
        Me.InputsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.InputsDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ChannelColumn, Me.EventColumn, Me.StateColumn, Me.FrequencyColumn, Me.VoltageColumn})
        Me.InputsDataGridView.Location = New System.Drawing.Point(12, 12)
        Me.InputsDataGridView.Name = "InputsDataGridView"
        Me.InputsDataGridView.RowHeadersVisible = False
        Me.InputsDataGridView.Size = New System.Drawing.Size(386, 222)
        Me.InputsDataGridView.TabIndex = 0
        '
        'ChannelColumn
        '
        Me.ChannelColumn.HeaderText = "Input"
        Me.ChannelColumn.Name = "ChannelColumn"
        Me.ChannelColumn.ReadOnly = True
        Me.ChannelColumn.Width = 45
        '
        'EventColumn
        '
        Me.EventColumn.HeaderText = "Event (s)"
        Me.EventColumn.Name = "EventColumn"
        Me.EventColumn.Width = 85
        '
        'StateColumn
        '
        Me.StateColumn.HeaderText = "State"
        Me.StateColumn.Name = "StateColumn"
        Me.StateColumn.Width = 45
        '
        'FrequencyColumn
        '
        Me.FrequencyColumn.HeaderText = "Freq (0.01 Hz)"
        Me.FrequencyColumn.Name = "FrequencyColumn"
        Me.FrequencyColumn.Width = 105
        '
        'VoltageColumn
        '
        Me.VoltageColumn.HeaderText = "Voltage (mV)"
        Me.VoltageColumn.Name = "VoltageColumn"
        Me.VoltageColumn.Width = 85
        '
        'ShaftEncLabel
        '
        Me.ShaftEncLabel.AutoSize = True
        Me.ShaftEncLabel.Location = New System.Drawing.Point(12, 245)
        Me.ShaftEncLabel.Name = "ShaftEncLabel"
        Me.ShaftEncLabel.TabIndex = 1
        Me.ShaftEncLabel.Text = "Shaft encoder"
        '
        'ShaftEncNumericUpDown
        '
        Me.ShaftEncNumericUpDown.Location = New System.Drawing.Point(100, 242)
        Me.ShaftEncNumericUpDown.Maximum = New Decimal(New Integer() {16383, 0, 0, 0})
        Me.ShaftEncNumericUpDown.Name = "ShaftEncNumericUpDown"
        Me.ShaftEncNumericUpDown.Size = New System.Drawing.Size(70, 20)
        Me.ShaftEncNumericUpDown.TabIndex = 2
        '
        'CableCheckBox
        '
        Me.CableCheckBox.AutoSize = True
        Me.CableCheckBox.Location = New System.Drawing.Point(190, 243)
        Me.CableCheckBox.Name = "CableCheckBox"
        Me.CableCheckBox.TabIndex = 3
        Me.CableCheckBox.Text = "Cable attached"
        '
        'EnableClockCheckBox
        '
        Me.EnableClockCheckBox.AutoSize = True
        Me.EnableClockCheckBox.Location = New System.Drawing.Point(300, 243)
        Me.EnableClockCheckBox.Name = "EnableClockCheckBox"
        Me.EnableClockCheckBox.TabIndex = 4
        Me.EnableClockCheckBox.Text = "Clock"
        '
        'MonitorGroupBox
        '
        Me.MonitorGroupBox.Controls.Add(Me.MonitorTextBox)
        Me.MonitorGroupBox.Location = New System.Drawing.Point(12, 270)
        Me.MonitorGroupBox.Name = "MonitorGroupBox"
        Me.MonitorGroupBox.Size = New System.Drawing.Size(386, 120)
        Me.MonitorGroupBox.TabIndex = 5
        Me.MonitorGroupBox.TabStop = False
        Me.MonitorGroupBox.Text = "Monitor"
        '
        'MonitorTextBox
        '
        Me.MonitorTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MonitorTextBox.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.MonitorTextBox.Multiline = True
        Me.MonitorTextBox.Name = "MonitorTextBox"
        Me.MonitorTextBox.ReadOnly = True
        Me.MonitorTextBox.TabIndex = 0
        Me.MonitorTextBox.TabStop = False
        '
        'MonitorTimer
        '
        Me.MonitorTimer.Interval = 500
        '
        'SimulatorControlForm
        '
        Me.ClientSize = New System.Drawing.Size(410, 400)
        Me.Controls.Add(Me.InputsDataGridView)
        Me.Controls.Add(Me.ShaftEncLabel)
        Me.Controls.Add(Me.ShaftEncNumericUpDown)
        Me.Controls.Add(Me.CableCheckBox)
        Me.Controls.Add(Me.EnableClockCheckBox)
        Me.Controls.Add(Me.MonitorGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SimulatorControlForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.Text = "Simulator Control"
        CType(Me.InputsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShaftEncNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MonitorGroupBox.ResumeLayout(False)
        Me.MonitorGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents InputsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ChannelColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EventColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StateColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents FrequencyColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VoltageColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ShaftEncLabel As System.Windows.Forms.Label
    Friend WithEvents ShaftEncNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents CableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents EnableClockCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MonitorGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents MonitorTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MonitorTimer As System.Windows.Forms.Timer

End Class
