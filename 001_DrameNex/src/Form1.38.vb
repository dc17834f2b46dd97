Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart18()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.DevelopToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SimulatorRunToolStripMenuItem, Me.SimulatorSettingsToolStripMenuItem, Me.SimulatorControlToolStripMenuItem, Me.ToolStripSeparator12, Me.LoadLoggerInfoFileToolStripMenuItem})
        Me.DevelopToolStripMenuItem.Name = "DevelopToolStripMenuItem"
        Me.DevelopToolStripMenuItem.Size = New System.Drawing.Size(70, 20)
        Me.DevelopToolStripMenuItem.Text = "&Simulator"
        '
        'SimulatorRunToolStripMenuItem
        '
        Me.SimulatorRunToolStripMenuItem.Name = "SimulatorRunToolStripMenuItem"
        Me.SimulatorRunToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.SimulatorRunToolStripMenuItem.Text = "Run"
        '
        'SimulatorSettingsToolStripMenuItem
        '
        Me.SimulatorSettingsToolStripMenuItem.Name = "SimulatorSettingsToolStripMenuItem"
        Me.SimulatorSettingsToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.SimulatorSettingsToolStripMenuItem.Text = "Settings"
        '
        'SimulatorControlToolStripMenuItem
        '
        Me.SimulatorControlToolStripMenuItem.Name = "SimulatorControlToolStripMenuItem"
        Me.SimulatorControlToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.SimulatorControlToolStripMenuItem.Text = "Control"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(182, 6)
        '
        'LoadLoggerInfoFileToolStripMenuItem
        '
        Me.LoadLoggerInfoFileToolStripMenuItem.Name = "LoadLoggerInfoFileToolStripMenuItem"
        Me.LoadLoggerInfoFileToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.LoadLoggerInfoFileToolStripMenuItem.Text = "Load Logger Info File"
        '
        'DiagnosticsToolStripMenuItem
        '
        Me.DiagnosticsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveLoggerInfoToolStripMenuItem, Me.ToolStripSeparator7, Me.MemoryTestToolStripMenuItem, Me.MagneticSensorToolStripMenuItem, Me.OrientationToolStripMenuItem, Me.TempHistToolStripMenuItem, Me.WaterSamplingValveToolStripMenuItem, Me.DigitalOutputsValvesToolStripMenuItem, Me.ShowTablesToolStripMenuItem, Me.ToolStripSeparator8, Me.NotepadToolStripMenuItem, Me.CheckConfigurationToolStripMenuItem, Me.ScanHeadersToolStripMenuItem, Me.ToolStripSeparator10, Me.ShowCommsToolStripMenuItem, Me.ShowQueueToolStripMenuItem})
        Me.DiagnosticsToolStripMenuItem.Name = "DiagnosticsToolStripMenuItem"
        Me.DiagnosticsToolStripMenuItem.Size = New System.Drawing.Size(80, 20)
        Me.DiagnosticsToolStripMenuItem.Text = "&Diagnostics"
        '
        'SaveLoggerInfoToolStripMenuItem
        '
        Me.SaveLoggerInfoToolStripMenuItem.Name = "SaveLoggerInfoToolStripMenuItem"
        Me.SaveLoggerInfoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.SaveLoggerInfoToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SaveLoggerInfoToolStripMenuItem.Text = "Save Logger &Info"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(197, 6)
        '
        'MemoryTestToolStripMenuItem
        '
        Me.MemoryTestToolStripMenuItem.Name = "MemoryTestToolStripMenuItem"
        Me.MemoryTestToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.MemoryTestToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.MemoryTestToolStripMenuItem.Text = "Memory Test"
        '
        'MagneticSensorToolStripMenuItem
        '
        Me.MagneticSensorToolStripMenuItem.Name = "MagneticSensorToolStripMenuItem"
        Me.MagneticSensorToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.MagneticSensorToolStripMenuItem.Text = "Magnetic Sensor"
        '
        'OrientationToolStripMenuItem
        '
        Me.OrientationToolStripMenuItem.Name = "OrientationToolStripMenuItem"
        Me.OrientationToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.OrientationToolStripMenuItem.Text = "&Orientation"
        '
        'TempHistToolStripMenuItem
        '
        Me.TempHistToolStripMenuItem.Name = "TempHistToolStripMenuItem"
        Me.TempHistToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.TempHistToolStripMenuItem.Text = "&Temperature Histogram"
        '
        'WaterSamplingValveToolStripMenuItem
        '
        Me.WaterSamplingValveToolStripMenuItem.Name = "WaterSamplingValveToolStripMenuItem"
        Me.WaterSamplingValveToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.WaterSamplingValveToolStripMenuItem.Text = "Water Sampling Valve"
        '
        'DigitalOutputsValvesToolStripMenuItem
        '
        Me.DigitalOutputsValvesToolStripMenuItem.Name = "DigitalOutputsValvesToolStripMenuItem"
        Me.DigitalOutputsValvesToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.DigitalOutputsValvesToolStripMenuItem.Text = "Digital Outputs / Valves"
        '
        'ShowTablesToolStripMenuItem
        '
        Me.ShowTablesToolStripMenuItem.Name = "ShowTablesToolStripMenuItem"
        Me.ShowTablesToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+T"
        Me.ShowTablesToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ShowTablesToolStripMenuItem.Text = "Show Tables"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(197, 6)
        '
        'NotepadToolStripMenuItem
        '
        Me.NotepadToolStripMenuItem.Name = "NotepadToolStripMenuItem"
        Me.NotepadToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.NotepadToolStripMenuItem.Text = "&Notepad"
        '
        'CheckConfigurationToolStripMenuItem
        '
        Me.CheckConfigurationToolStripMenuItem.Name = "CheckConfigurationToolStripMenuItem"
        Me.CheckConfigurationToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.CheckConfigurationToolStripMenuItem.Text = "&Check Configuration"
        '
        'ScanHeadersToolStripMenuItem
        '
        Me.ScanHeadersToolStripMenuItem.Name = "ScanHeadersToolStripMenuItem"
        Me.ScanHeadersToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ScanHeadersToolStripMenuItem.Text = "Scan Data &Headers"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(197, 6)
        '
        'ShowCommsToolStripMenuItem
        '
        Me.ShowCommsToolStripMenuItem.Name = "ShowCommsToolStripMenuItem"
        Me.ShowCommsToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ShowCommsToolStripMenuItem.Text = "Show &Comms"
        '
        'ShowQueueToolStripMenuItem
        '
        Me.ShowQueueToolStripMenuItem.Name = "ShowQueueToolStripMenuItem"
        Me.ShowQueueToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ShowQueueToolStripMenuItem.Text = "Show &Queue"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GraphAndValuesToolStripMenuItem, Me.OpenDataFilesDirectoryToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'GraphAndValuesToolStripMenuItem
        '
        Me.GraphAndValuesToolStripMenuItem.Name = "GraphAndValuesToolStripMenuItem"
        Me.GraphAndValuesToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+G"
        Me.GraphAndValuesToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.GraphAndValuesToolStripMenuItem.Text = "Graph and Values"
        '
        'OpenDataFilesDirectoryToolStripMenuItem
        '
        Me.OpenDataFilesDirectoryToolStripMenuItem.Name = "OpenDataFilesDirectoryToolStripMenuItem"
        Me.OpenDataFilesDirectoryToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.OpenDataFilesDirectoryToolStripMenuItem.Text = "Open Data Files directory"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem, Me.SnapshotToolStripMenuItem, Me.ReportIssueToolStripMenuItem, Me.toolStripSeparator5, Me.LicenceToolStripMenuItem1, Me.ToolStripSeparator13, Me.ShortcutKeysToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Enabled = False
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        Me.ContentsToolStripMenuItem.Visible = False
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Enabled = False
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.IndexToolStripMenuItem.Text = "&Index"
        Me.IndexToolStripMenuItem.Visible = False
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Enabled = False
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.SearchToolStripMenuItem.Text = "&Search"
        Me.SearchToolStripMenuItem.Visible = False
        '
        'SnapshotToolStripMenuItem
        '
        Me.SnapshotToolStripMenuItem.Name = "SnapshotToolStripMenuItem"
        Me.SnapshotToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.SnapshotToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.SnapshotToolStripMenuItem.Text = "Snapshot"
        '
        'ReportIssueToolStripMenuItem
        '
        Me.ReportIssueToolStripMenuItem.Name = "ReportIssueToolStripMenuItem"
        Me.ReportIssueToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.ReportIssueToolStripMenuItem.Text = "&Report Issue"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(162, 6)
        '
        'LicenceToolStripMenuItem1
        '
        Me.LicenceToolStripMenuItem1.Name = "LicenceToolStripMenuItem1"
        Me.LicenceToolStripMenuItem1.Size = New System.Drawing.Size(165, 22)
        Me.LicenceToolStripMenuItem1.Text = "Licence"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(162, 6)
        '
        'ShortcutKeysToolStripMenuItem
        '
        Me.ShortcutKeysToolStripMenuItem.Name = "ShortcutKeysToolStripMenuItem"
        Me.ShortcutKeysToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.ShortcutKeysToolStripMenuItem.Text = "&Shortcut Keys"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActivityToolStripStatusLabel, Me.ConnectedToolStripStatusLabel, Me.PortToolStripStatusLabel, Me.RateToolStripStatusLabel, Me.ChainIDToolStripStatusLabel, Me.WiFiConnectionToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 533)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(616, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ActivityToolStripStatusLabel
        '
        Me.ActivityToolStripStatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActivityToolStripStatusLabel.Name = "ActivityToolStripStatusLabel"
        Me.ActivityToolStripStatusLabel.Size = New System.Drawing.Size(495, 17)
        Me.ActivityToolStripStatusLabel.Spring = True
        Me.ActivityToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ConnectedToolStripStatusLabel
        '
        Me.ConnectedToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ConnectedToolStripStatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConnectedToolStripStatusLabel.Name = "ConnectedToolStripStatusLabel"
        Me.ConnectedToolStripStatusLabel.Size = New System.Drawing.Size(29, 17)
        Me.ConnectedToolStripStatusLabel.Text = "con"
        '
        'PortToolStripStatusLabel
        '
        Me.PortToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.PortToolStripStatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortToolStripStatusLabel.Name = "PortToolStripStatusLabel"
        Me.PortToolStripStatusLabel.Size = New System.Drawing.Size(29, 17)
        Me.PortToolStripStatusLabel.Text = "port"
        '
        'RateToolStripStatusLabel
        '
        Me.RateToolStripStatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RateToolStripStatusLabel.Name = "RateToolStripStatusLabel"
        Me.RateToolStripStatusLabel.Size = New System.Drawing.Size(25, 17)
        Me.RateToolStripStatusLabel.Text = "rate"
        '
        'ChainIDToolStripStatusLabel
        '
        Me.ChainIDToolStripStatusLabel.Name = "ChainIDToolStripStatusLabel"
        Me.ChainIDToolStripStatusLabel.Size = New System.Drawing.Size(23, 17)
        Me.ChainIDToolStripStatusLabel.Text = "cid"
        '
        'WiFiConnectionToolStripStatusLabel
        '
        Me.WiFiConnectionToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.WiFiConnectionToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.WiFiConnectionToolStripStatusLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WiFiConnectionToolStripStatusLabel.Name = "WiFiConnectionToolStripStatusLabel"
        Me.WiFiConnectionToolStripStatusLabel.Size = New System.Drawing.Size(30, 19)
        Me.WiFiConnectionToolStripStatusLabel.Text = "wifi"
        Me.WiFiConnectionToolStripStatusLabel.Visible = False
        '
        'SecondsTickTimer
        '
        Me.SecondsTickTimer.Interval = 1000
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 1000000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'NpChangesPanel
        '
        Me.NpChangesPanel.BackColor = System.Drawing.SystemColors.Control
        Me.NpChangesPanel.Controls.Add(Me.NpChangesLabel)
        Me.NpChangesPanel.Controls.Add(Me.NpUndoButton)
        Me.NpChangesPanel.Controls.Add(Me.NpSaveButton)
        Me.NpChangesPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.NpChangesPanel.Location = New System.Drawing.Point(0, 506)
        Me.NpChangesPanel.Name = "NpChangesPanel"
        Me.NpChangesPanel.Size = New System.Drawing.Size(616, 27)
        Me.NpChangesPanel.TabIndex = 4
        '
        'NpChangesLabel
        '
        Me.NpChangesLabel.AutoSize = True
        Me.NpChangesLabel.ForeColor = System.Drawing.Color.White
        Me.NpChangesLabel.Location = New System.Drawing.Point(9, 7)
        Me.NpChangesLabel.Name = "NpChangesLabel"
        Me.NpChangesLabel.Size = New System.Drawing.Size(12, 13)
        Me.NpChangesLabel.TabIndex = 4
        Me.NpChangesLabel.Text = "x"
        Me.NpChangesLabel.Visible = False
        '
        'NpUndoButton
        '
        Me.NpUndoButton.Location = New System.Drawing.Point(516, 2)
        Me.NpUndoButton.Name = "NpUndoButton"
        Me.NpUndoButton.Size = New System.Drawing.Size(96, 23)
        Me.NpUndoButton.TabIndex = 3
        Me.NpUndoButton.Text = "Undo changes"
        Me.NpUndoButton.UseVisualStyleBackColor = True
        Me.NpUndoButton.Visible = False
        '
        'NpSaveButton
        '
        Me.NpSaveButton.Location = New System.Drawing.Point(417, 2)
        Me.NpSaveButton.Name = "NpSaveButton"
        Me.NpSaveButton.Size = New System.Drawing.Size(96, 23)
        Me.NpSaveButton.TabIndex = 2
        Me.NpSaveButton.Text = "Save changes"
        Me.NpSaveButton.UseVisualStyleBackColor = True
        Me.NpSaveButton.Visible = False
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.Location = New System.Drawing.Point(197, 44)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(33, 13)
        Me.Label133.TabIndex = 2
        Me.Label133.Text = "hours"
        Me.Label133.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label137)
        Me.Panel1.Controls.Add(Me.NumericUpDown1)
        Me.Panel1.Location = New System.Drawing.Point(15, 65)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(201, 22)
        Me.Panel1.TabIndex = 33
        '
        'Label137
        '
        Me.Label137.Location = New System.Drawing.Point(3, 3)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(119, 13)
        Me.Label137.TabIndex = 3
        Me.Label137.Text = "Modulo Number:"
        Me.Label137.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(128, 1)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown1.TabIndex = 4
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(143, 42)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown2.TabIndex = 1
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label138
        '
        Me.Label138.Location = New System.Drawing.Point(18, 20)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(119, 13)
        Me.Label138.TabIndex = 0
        Me.Label138.Text = "Number of Low Points:"
        Me.Label138.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label139
        '
        Me.Label139.Location = New System.Drawing.Point(18, 44)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(119, 13)
        Me.Label139.TabIndex = 0
        Me.Label139.Text = "Low Point timeout:"
        Me.Label139.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Enabled = False
        Me.NumericUpDown3.Location = New System.Drawing.Point(143, 18)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NumericUpDown3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown3.TabIndex = 1
        Me.NumericUpDown3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label133)
        Me.GroupBox8.Controls.Add(Me.Panel1)
        Me.GroupBox8.Controls.Add(Me.NumericUpDown2)
        Me.GroupBox8.Controls.Add(Me.Label138)
        Me.GroupBox8.Controls.Add(Me.Label139)
        Me.GroupBox8.Controls.Add(Me.NumericUpDown3)
        Me.GroupBox8.Location = New System.Drawing.Point(160, 20)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox8.Size = New System.Drawing.Size(294, 96)
        Me.GroupBox8.TabIndex = 34
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Closed Loop Communication"
        '
        'HourglassPictureBox
        '
        Me.HourglassPictureBox.Image = CType(resources.GetObject("HourglassPictureBox.Image"), System.Drawing.Image)
        Me.HourglassPictureBox.Location = New System.Drawing.Point(301, 200)
        Me.HourglassPictureBox.Name = "HourglassPictureBox"
        Me.HourglassPictureBox.Size = New System.Drawing.Size(13, 22)
        Me.HourglassPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HourglassPictureBox.TabIndex = 10
        Me.HourglassPictureBox.TabStop = False
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(616, 555)
        Me.Controls.Add(Me.HourglassPictureBox)
        Me.Controls.Add(Me.MainTabControl)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.NpChangesPanel)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MainTabControl.ResumeLayout(False)
        Me.LocalTab.ResumeLayout(False)
        Me.PasswordPanel.ResumeLayout(False)
        Me.PasswordPanel.PerformLayout()
        Me.C4_GeneralTab.ResumeLayout(False)
        Me.GPSLocationGroupBox.ResumeLayout(False)
        Me.GPSLocationGroupBox.PerformLayout()
        Me.GPSLocationPanel.ResumeLayout(False)
        Me.GPSLocationPanel.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.CopyContextMenuStrip.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TextBoxContextMenuStrip.ResumeLayout(False)
        Me.C4_ChannelsTab.ResumeLayout(False)
        Me.C4_ChannelsTab.PerformLayout()
        Me.HiResEventGroupBox.ResumeLayout(False)
        Me.HiResEventGroupBox.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.CTabLVContextMenu.ResumeLayout(False)
        Me.C4_AlarmsTab.ResumeLayout(False)
        Me.C4_AlarmsTab.PerformLayout()
        CType(Me.AlarmIconsAdvancedPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RepeatDataSendOnAlarmGroupBox.ResumeLayout(False)
        Me.RepeatDataSendOnAlarmGroupBox.PerformLayout()
        CType(Me.C4_RepeatIntervalNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C4_NumberOfRepeatsNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThresholdAlarmsTimeWindowGroupBox.ResumeLayout(False)
        CType(Me.AlarmIconsExtraPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlarmIconsLowPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlarmIconsHighPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ATabLVContextMenu.ResumeLayout(False)
        Me.C4_IndexTab.ResumeLayout(False)
        Me.ITabSnapshotGroupBox.ResumeLayout(False)
        Me.IndexTabListView.ResumeLayout(False)
        Me.IndexTabListView.PerformLayout()
        Me.C4_RemoteCommsTab.ResumeLayout(False)
        Me.C4_RemoteCommsTab.PerformLayout()
        Me.SubDailyPanel.ResumeLayout(False)
        Me.SubDailyPanel.PerformLayout()
        Me.SubDaily3Panel.ResumeLayout(False)
        Me.SubDaily3Panel.PerformLayout()
        Me.SubDaily2Panel.ResumeLayout(False)
        Me.SubDaily2Panel.PerformLayout()
        Me.C4_RCTabControl.ResumeLayout(False)
        Me.C4_RCBearerTab.ResumeLayout(False)
        Me.GPRSPanel.ResumeLayout(False)
        Me.GPRSPanel.PerformLayout()
        Me.SecondaryAPNGroupBox.ResumeLayout(False)
        Me.SecondaryAPNGroupBox.PerformLayout()
        Me.ServerGroupBox.ResumeLayout(False)
        Me.ServerGroupBox.PerformLayout()
        Me.WITSServerGroupBox.ResumeLayout(False)
        Me.WITSServerGroupBox.PerformLayout()
        Me.PrimaryAPNGroupBox.ResumeLayout(False)
        Me.PrimaryAPNGroupBox.PerformLayout()
        Me.OfficeSMSPanel.ResumeLayout(False)
        Me.OfficeSMSPanel.PerformLayout()
        Me.OfficeSMS2Panel.ResumeLayout(False)
        Me.OfficeSMS2Panel.PerformLayout()
        Me.DataNumbersPanel.ResumeLayout(False)
        Me.DataNumbersPanel.PerformLayout()
        Me.C4_RCSIMTab.ResumeLayout(False)
        Me.C4_RCSIMTab.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.SMSMessagesGroupBox.ResumeLayout(False)
        Me.SMSMessagesGroupBox.PerformLayout()
        Me.C4_RCModemTab.ResumeLayout(False)
        Me.C4_RCModemTab.PerformLayout()
        Me.AlwaysOnGroupBox.ResumeLayout(False)
        Me.AlwaysOnGroupBox.PerformLayout()
        CType(Me.SMSPollIntervalNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C4_RCLPPTab.ResumeLayout(False)
        Me.C4_RCLPPTab.PerformLayout()
        Me.LPPGroupBox.ResumeLayout(False)
        Me.LPPGroupBox.PerformLayout()
        Me.ConfidMsgPanel2.ResumeLayout(False)
        Me.ConfidMsgPanel2.PerformLayout()
        CType(Me.ConfidMsgIntervalNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ConfidMsgPanel1.ResumeLayout(False)
        Me.PagerSMSExtraPanel.ResumeLayout(False)
        Me.PagerSMSExtraPanel.PerformLayout()
        Me.MSISDNContextMenuStrip.ResumeLayout(False)
        CType(Me.LPnumberNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C4_RCAdvancedTab.ResumeLayout(False)
        Me.ModemSendOptionsPanel.ResumeLayout(False)
        Me.ModemSendOptionsPanel.PerformLayout()
        Me.ErrorCategoryPanel.ResumeLayout(False)
        Me.ErrorCategoryPanel.PerformLayout()
        CType(Me.ErrorCategoryInfoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorCategoryNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C4_PowerTab.ResumeLayout(False)
        Me.C4_PowerTab.PerformLayout()
        Me.C4_ClockedsOutputTab.ResumeLayout(False)
        Me.C4_ClockedsOutputTab.PerformLayout()
        Me.CO1GroupBox.ResumeLayout(False)
        Me.CO1GroupBox.PerformLayout()
        Me.CO1WarningPanel.ResumeLayout(False)
        Me.CO1WarningPanel.PerformLayout()
        CType(Me.CO1WarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CO1TestGroupBox.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.CO1GraphPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CO2GroupBox.ResumeLayout(False)
        Me.CO2GroupBox.PerformLayout()
        Me.CO2TestGroupBox.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.CO2WarningPanel.ResumeLayout(False)
        Me.CO2WarningPanel.PerformLayout()
        CType(Me.CO2WarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CO2GraphPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C4_PressureControlTab.ResumeLayout(False)
        Me.C4_PresConTabControl.ResumeLayout(False)
        Me.C4_PresCon_StatusTab.ResumeLayout(False)
        Me.C4_PresCon_StatusTab.PerformLayout()
        Me.C4_InletPanel.ResumeLayout(False)
        Me.C4_OutletPanel.ResumeLayout(False)
        Me.C4_Flow1Panel.ResumeLayout(False)
        Me.C4_Flow2Panel.ResumeLayout(False)
        Me.C4_LowPoint2Label.ResumeLayout(False)
        Me.C4_LowPoint2Label.PerformLayout()
        CType(Me.C4_LowPoint2TransmitterPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LowPoint1Label.ResumeLayout(False)
        Me.LowPoint1Label.PerformLayout()
        CType(Me.C4_LowPoint1TransmitterPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C4_InletProfilePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C4_InletProfilePictureBox.ResumeLayout(False)
        Me.C4_InletProfilePictureBox.PerformLayout()
        CType(Me.C4_OutletProfile2PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C4_OutletProfile2PictureBox.ResumeLayout(False)
        Me.C4_OutletProfile2PictureBox.PerformLayout()
        CType(Me.C4_BypassValvePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C4_InletTargetPanel.ResumeLayout(False)
        Me.C4_InletTargetPanel.PerformLayout()
        CType(Me.C4_InletThresholdNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C4_InletTargetValueNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C4_OutletTargetPanel.ResumeLayout(False)
        Me.C4_OutletTargetPanel.PerformLayout()
        CType(Me.C4_OutletThresholdNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C4_OutletTargetValueNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C4_PRVPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C4_PRVPictureBox.ResumeLayout(False)
        CType(Me.C4_OutletProfile1PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C4_OutletProfile1PictureBox.ResumeLayout(False)
        Me.C4_OutletProfile1PictureBox.PerformLayout()
        Me.C4_FlowTargetPanel.ResumeLayout(False)
        Me.C4_FlowTargetPanel.PerformLayout()
        CType(Me.C4_FlowThresholdNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C4_FlowTargetValueNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OutletOffsetPanel.ResumeLayout(False)
        Me.OutletOffsetPanel.PerformLayout()
        Me.C4_PresCon_ModesTab.ResumeLayout(False)
        Me.MiscellaneousGroupBox.ResumeLayout(False)
        Me.MiscellaneousGroupBox.PerformLayout()
        Me.ScheduledSwitchDailyProfilePanel.ResumeLayout(False)
        Me.ScheduledSwitchDailyProfilePanel.PerformLayout()
        Me.BypassValvePanel.ResumeLayout(False)
        Me.BypassValvePanel.PerformLayout()
        CType(Me.BypassValveHeadlossNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me._420FeedbackPanel.ResumeLayout(False)
        Me._420FeedbackPanel.PerformLayout()
        CType(Me.OutletProtectionThresholdNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InletGroupBox.ResumeLayout(False)
        Me.InletGroupBox.PerformLayout()
        Me.InletSettingsPanel.ResumeLayout(False)
        Me.InletProfilePanel.ResumeLayout(False)
        CType(Me.InletProfileWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C4_OutletGroupBox.ResumeLayout(False)
        Me.C4_OutletGroupBox.PerformLayout()
        Me.ControlResponseGroupBox.ResumeLayout(False)
        Me.ControlResponseGroupBox.PerformLayout()
        CType(Me.CRIncrementNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CRDecrementPanel.ResumeLayout(False)
        Me.CRDecrementPanel.PerformLayout()
        CType(Me.CRDecrementNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowRegulationGroupBox.ResumeLayout(False)
        Me.FlowRegulationGroupBox.PerformLayout()
        Me.FlowRegFailsafePanel.ResumeLayout(False)
        Me.FlowRegFailsafePanel.PerformLayout()
        CType(Me.FlowRegFailsafePressureNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FlowRegScalerNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FlowRegSamplingIntervalNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OutletProfilePanel.ResumeLayout(False)
        CType(Me.OutletProfileWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OutletAltProfilePanel.ResumeLayout(False)
        Me.OutletAltProfilePanel.PerformLayout()
        CType(Me.OutletAltProfileWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlarmDecayPanel.ResumeLayout(False)
        Me.AlarmDecayPanel.PerformLayout()
        Me.AlarmDecaySettingsPanel.ResumeLayout(False)
        Me.AlarmDecaySettingsPanel.PerformLayout()
        CType(Me.AlarmDecayNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AveragingNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TankLevelGroupBox.ResumeLayout(False)
        Me.TankLevelGroupBox.PerformLayout()
        Me.TankLevelSettingsPanel.ResumeLayout(False)
        Me.TankLevelSettingsPanel.PerformLayout()
        CType(Me.TankLevelTimeoutNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TankLevelFillOffsetNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClosedLoopCommsGroupBox.ResumeLayout(False)
        Me.ClosedLoopCommsGroupBox.PerformLayout()
        Me.ModuloNumberPanel.ResumeLayout(False)
        CType(Me.ModuloNumberNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LowPointsTimeoutNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LowPointsNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C4_PresCon_SettingsTab.ResumeLayout(False)
        Me.C4_PresCon_SettingsTab.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.VmaxNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VminNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FailsafeThresholdPanel.ResumeLayout(False)
        Me.FailsafeThresholdPanel.PerformLayout()
        CType(Me.FailsafeThresholdNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C4_ValveParametersGroupBox.ResumeLayout(False)
        Me.C4_ValveParametersGroupBox.PerformLayout()
        CType(Me.C4_ExhaustValveDeadbandNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C4_InletValveDeadbandNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C4_ExhaustValveCoefficientNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C4_InletValveCoefficientNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.RequiredReservoirNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ReservoirPanel.ResumeLayout(False)
        Me.ReservoirPanel.PerformLayout()
        CType(Me.PumpTimeoutNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReservoirThresholdNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ValveOpTimeoutsGroupBox.ResumeLayout(False)
        Me.ValveOpTimeoutsGroupBox.PerformLayout()
        CType(Me.C4_ExhaustTimeoutNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C4_InletTimeoutNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C4_WiFiNFCTab.ResumeLayout(False)
        Me.NFCGroupBox.ResumeLayout(False)
        Me.NFCGroupBox.PerformLayout()
        Me.WiFiGroupBox.ResumeLayout(False)
        Me.WiFiGroupBox.PerformLayout()
        Me.WiFiAdvancedPanel.ResumeLayout(False)
        Me.WiFiAdvancedPanel.PerformLayout()
        CType(Me.WiFiInactivityTimeoutNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WiFiNoConnectTimeoutNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.N4_GeneralTab.ResumeLayout(False)
        Me.N4_GeneralTab_CellModGroupBox.ResumeLayout(False)
        Me.N4_GeneralTab_CellModGroupBox.PerformLayout()
        CType(Me.N4_EMUserIDWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N4_EMUserIDNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.N4_GeneralTab_ClocksGroupBox.ResumeLayout(False)
        Me.N4_GeneralTab_ClocksGroupBox.PerformLayout()
        CType(Me.N4_SetLoggerClockPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N4_SetCellularModuleClockPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.N4_GeneralTab_LoggerGroupBox.ResumeLayout(False)
        Me.N4_GeneralTab_LoggerGroupBox.PerformLayout()
        CType(Me.N4_LoggerVersionPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N4_LoggerUserCountNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N4_LoggerUnitID_NUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.N4_GeneralTab_ScratchpadGroupBox.ResumeLayout(False)
        Me.N4_GeneralTab_ScratchpadGroupBox.PerformLayout()
        Me.N4_ChannelsTab.ResumeLayout(False)
        Me.N4_Channels_TabControl.ResumeLayout(False)
        Me.C4_Channels_SummaryTab.ResumeLayout(False)
        Me.N4_Channels_A1Tab.ResumeLayout(False)
        Me.N4_Channels_A1Tab.PerformLayout()
        CType(Me.A1_OffsetNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A1_High_ThresholdNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A1_NALow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A1_CurLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A1_High_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A1_Low_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A1_CurHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A1_NAHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A1_Low_ThresholdNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThresholdCurrentlyLowPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThresholdNormal2HighPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThresholdCurrentlyHighPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThresholdHigh2NormalPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.N4_Channels_A2Tab.ResumeLayout(False)
        Me.N4_Channels_A2Tab.PerformLayout()
        CType(Me.A2_OffsetNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A2_High_ThresholdNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A2_NALow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A2_CurLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A2_High_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A2_Low_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A2_CurHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A2_NAHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A2_Low_ThresholdNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.N4_Channels_A3Tab.ResumeLayout(False)
        Me.N4_Channels_A3Tab.PerformLayout()
        CType(Me.A3_OffsetNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A3_High_ThresholdNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A3_NALow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A3_CurLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A3_High_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A3_Low_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A3_CurHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A3_NAHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A3_Low_ThresholdNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).EndInit()
        Me.N4_Channels_A4Tab.ResumeLayout(False)
        Me.N4_Channels_A4Tab.PerformLayout()
        CType(Me.A4_OffsetNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A4_High_ThresholdNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A4_NALow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A4_CurLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A4_High_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A4_Low_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A4_CurHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A4_NAHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.A4_Low_ThresholdNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).EndInit()
        Me.N4_Channels_DFTab.ResumeLayout(False)
        Me.N4_Channels_DFTab.PerformLayout()
        CType(Me.DF_High_ThresholdNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DF_NALow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DF_CurLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DF_High_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DF_Low_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DF_CurHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DF_NAHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DF_Low_ThresholdNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox62, System.ComponentModel.ISupportInitialize).EndInit()
        Me.N4_Channels_C1Tab.ResumeLayout(False)
        Me.N4_Channels_C1Tab.PerformLayout()
        CType(Me.C1_High_ThresholdNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1_NALow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1_CurLow_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1_High_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1_Low_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1_CurHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1_NAHigh_AlarmStatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1_Low_ThresholdNUD, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

End Class
