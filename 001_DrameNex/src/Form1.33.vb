Option Explicit On

Imports System.IO.Ports
Imports System.Web.Script.Serialization
Imports System.Drawing.Printing
Imports Microsoft.Win32

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

#Region "Component designer code"

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Flow", "10 l/s", "●", "", "●"}, -1)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Flow", "", ""}, -1)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("!! Columns added by code")
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("!! LV width set by code")
        Me.TBCutToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.TBCutToolStripMenuItem.Text = "Cut"
        Me.TBCopyToolStripMenuItem.Name = "TBCopyToolStripMenuItem"
        Me.TBCopyToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+C"
        Me.TBCopyToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.TBCopyToolStripMenuItem.Text = "Copy"
        Me.TBPasteToolStripMenuItem.Name = "TBPasteToolStripMenuItem"
        Me.TBPasteToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+V"
        Me.TBPasteToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.TBPasteToolStripMenuItem.Text = "Paste"
        Me.TBDeleteToolStripMenuItem.Name = "TBDeleteToolStripMenuItem"
        Me.TBDeleteToolStripMenuItem.ShortcutKeyDisplayString = "Del"
        Me.TBDeleteToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.TBDeleteToolStripMenuItem.Text = "Delete"
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(161, 6)
        Me.TBSelectAllToolStripMenuItem.Name = "TBSelectAllToolStripMenuItem"
        Me.TBSelectAllToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+A"
        Me.TBSelectAllToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.TBSelectAllToolStripMenuItem.Text = "Select All"
        '
        'GTabNpChangesLabel
        '
        Me.GTabNpChangesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GTabNpChangesLabel.Location = New System.Drawing.Point(18, 243)
        Me.GTabNpChangesLabel.Name = "GTabNpChangesLabel"
        Me.GTabNpChangesLabel.Size = New System.Drawing.Size(440, 23)
        Me.GTabNpChangesLabel.TabIndex = 15
        Me.GTabNpChangesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NpMainPromptLabel6
        '
        Me.NpMainPromptLabel6.Location = New System.Drawing.Point(7, 160)
        Me.NpMainPromptLabel6.Name = "NpMainPromptLabel6"
        Me.NpMainPromptLabel6.Size = New System.Drawing.Size(111, 20)
        Me.NpMainPromptLabel6.TabIndex = 11
        Me.NpMainPromptLabel6.Text = "Site Ref:"
        Me.NpMainPromptLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NpMainValueTextBox6
        '
        Me.NpMainValueTextBox6.BackColor = System.Drawing.SystemColors.Window
        Me.NpMainValueTextBox6.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.NpMainValueTextBox6.Location = New System.Drawing.Point(124, 161)
        Me.NpMainValueTextBox6.Name = "NpMainValueTextBox6"
        Me.NpMainValueTextBox6.Size = New System.Drawing.Size(447, 20)
        Me.NpMainValueTextBox6.TabIndex = 12
        '
        'NpMainPromptLabel5
        '
        Me.NpMainPromptLabel5.Location = New System.Drawing.Point(7, 138)
        Me.NpMainPromptLabel5.Name = "NpMainPromptLabel5"
        Me.NpMainPromptLabel5.Size = New System.Drawing.Size(111, 20)
        Me.NpMainPromptLabel5.TabIndex = 9
        Me.NpMainPromptLabel5.Text = "Site Ref:"
        Me.NpMainPromptLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NpMainValueTextBox5
        '
        Me.NpMainValueTextBox5.BackColor = System.Drawing.SystemColors.Window
        Me.NpMainValueTextBox5.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.NpMainValueTextBox5.Location = New System.Drawing.Point(124, 139)
        Me.NpMainValueTextBox5.Name = "NpMainValueTextBox5"
        Me.NpMainValueTextBox5.Size = New System.Drawing.Size(447, 20)
        Me.NpMainValueTextBox5.TabIndex = 10
        '
        'NpMainPromptLabel4
        '
        Me.NpMainPromptLabel4.Location = New System.Drawing.Point(7, 116)
        Me.NpMainPromptLabel4.Name = "NpMainPromptLabel4"
        Me.NpMainPromptLabel4.Size = New System.Drawing.Size(111, 20)
        Me.NpMainPromptLabel4.TabIndex = 7
        Me.NpMainPromptLabel4.Text = "Site Ref:"
        Me.NpMainPromptLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NpMainValueTextBox4
        '
        Me.NpMainValueTextBox4.BackColor = System.Drawing.SystemColors.Window
        Me.NpMainValueTextBox4.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.NpMainValueTextBox4.Location = New System.Drawing.Point(124, 117)
        Me.NpMainValueTextBox4.Name = "NpMainValueTextBox4"
        Me.NpMainValueTextBox4.Size = New System.Drawing.Size(447, 20)
        Me.NpMainValueTextBox4.TabIndex = 8
        '
        'NpMainPromptLabel3
        '
        Me.NpMainPromptLabel3.Location = New System.Drawing.Point(7, 94)
        Me.NpMainPromptLabel3.Name = "NpMainPromptLabel3"
        Me.NpMainPromptLabel3.Size = New System.Drawing.Size(111, 20)
        Me.NpMainPromptLabel3.TabIndex = 5
        Me.NpMainPromptLabel3.Text = "Site Ref:"
        Me.NpMainPromptLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NpMainPromptLabel2
        '
        Me.NpMainPromptLabel2.Location = New System.Drawing.Point(7, 72)
        Me.NpMainPromptLabel2.Name = "NpMainPromptLabel2"
        Me.NpMainPromptLabel2.Size = New System.Drawing.Size(111, 20)
        Me.NpMainPromptLabel2.TabIndex = 3
        Me.NpMainPromptLabel2.Text = "PMAC ID:"
        Me.NpMainPromptLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NpMainPromptLabel1
        '
        Me.NpMainPromptLabel1.Location = New System.Drawing.Point(7, 50)
        Me.NpMainPromptLabel1.Name = "NpMainPromptLabel1"
        Me.NpMainPromptLabel1.Size = New System.Drawing.Size(111, 20)
        Me.NpMainPromptLabel1.TabIndex = 1
        Me.NpMainPromptLabel1.Text = "Site Name:"
        Me.NpMainPromptLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NpMainValueTextBox3
        '
        Me.NpMainValueTextBox3.BackColor = System.Drawing.SystemColors.Window
        Me.NpMainValueTextBox3.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.NpMainValueTextBox3.Location = New System.Drawing.Point(124, 95)
        Me.NpMainValueTextBox3.Name = "NpMainValueTextBox3"
        Me.NpMainValueTextBox3.Size = New System.Drawing.Size(447, 20)
        Me.NpMainValueTextBox3.TabIndex = 6
        '
        'NpMainValueTextBox1
        '
        Me.NpMainValueTextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.NpMainValueTextBox1.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.NpMainValueTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NpMainValueTextBox1.Location = New System.Drawing.Point(124, 51)
        Me.NpMainValueTextBox1.Name = "NpMainValueTextBox1"
        Me.NpMainValueTextBox1.ReadOnly = True
        Me.NpMainValueTextBox1.Size = New System.Drawing.Size(447, 20)
        Me.NpMainValueTextBox1.TabIndex = 2
        '
        'NpMainValueTextBox2
        '
        Me.NpMainValueTextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.NpMainValueTextBox2.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.NpMainValueTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NpMainValueTextBox2.Location = New System.Drawing.Point(124, 73)
        Me.NpMainValueTextBox2.MaxLength = 20
        Me.NpMainValueTextBox2.Name = "NpMainValueTextBox2"
        Me.NpMainValueTextBox2.Size = New System.Drawing.Size(447, 20)
        Me.NpMainValueTextBox2.TabIndex = 4
        '
        'NpTitleLabel
        '
        Me.NpTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NpTitleLabel.Location = New System.Drawing.Point(7, 16)
        Me.NpTitleLabel.Name = "NpTitleLabel"
        Me.NpTitleLabel.Size = New System.Drawing.Size(564, 23)
        Me.NpTitleLabel.TabIndex = 0
        Me.NpTitleLabel.Text = "Title"
        Me.NpTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'C4_ChannelsTab
        '
        Me.C4_ChannelsTab.BackColor = System.Drawing.Color.Transparent
        Me.C4_ChannelsTab.Controls.Add(Me.SensorToolkitButton)
        Me.C4_ChannelsTab.Controls.Add(Me.ZeroButton)
        Me.C4_ChannelsTab.Controls.Add(Me.CTabAdvancedButton)
        Me.C4_ChannelsTab.Controls.Add(Me.HiResEventGroupBox)
        Me.C4_ChannelsTab.Controls.Add(Me.CTabCancelInputButton)
        Me.C4_ChannelsTab.Controls.Add(Me.CTabEditValueButton)
        Me.C4_ChannelsTab.Controls.Add(Me.CTabNoChannelsLabel)
        Me.C4_ChannelsTab.Controls.Add(Me.GroupBox7)
        Me.C4_ChannelsTab.Controls.Add(Me.CTabEditChannelButton)
        Me.C4_ChannelsTab.Controls.Add(Me.C4_ChannelsTab_ListView)
        Me.C4_ChannelsTab.Controls.Add(Me.CTabLiveInputButton)
        Me.C4_ChannelsTab.Controls.Add(Me.CTabReadDataButton)
        Me.C4_ChannelsTab.Location = New System.Drawing.Point(4, 22)
        Me.C4_ChannelsTab.Name = "C4_ChannelsTab"
        Me.C4_ChannelsTab.Size = New System.Drawing.Size(608, 456)
        Me.C4_ChannelsTab.TabIndex = 2
        Me.C4_ChannelsTab.Text = "Channels"
        '
        'SensorToolkitButton
        '
        Me.SensorToolkitButton.Location = New System.Drawing.Point(399, 397)
        Me.SensorToolkitButton.Name = "SensorToolkitButton"
        Me.SensorToolkitButton.Size = New System.Drawing.Size(83, 23)
        Me.SensorToolkitButton.TabIndex = 11
        Me.SensorToolkitButton.Text = "Sensor Toolkit"
        Me.SensorToolkitButton.UseVisualStyleBackColor = True
        '
        'ZeroButton
        '
        Me.ZeroButton.Location = New System.Drawing.Point(498, 305)
        Me.ZeroButton.Name = "ZeroButton"
        Me.ZeroButton.Size = New System.Drawing.Size(83, 23)
        Me.ZeroButton.TabIndex = 10
        Me.ZeroButton.Text = "Zero"
        Me.ZeroButton.UseVisualStyleBackColor = True
        '
        'CTabAdvancedButton
        '
        Me.CTabAdvancedButton.Location = New System.Drawing.Point(498, 397)
        Me.CTabAdvancedButton.Name = "CTabAdvancedButton"
        Me.CTabAdvancedButton.Size = New System.Drawing.Size(83, 23)
        Me.CTabAdvancedButton.TabIndex = 9
        Me.CTabAdvancedButton.Text = "Advanced"
        Me.CTabAdvancedButton.UseVisualStyleBackColor = True
        '
        'HiResEventGroupBox
        '
        Me.HiResEventGroupBox.Controls.Add(Me.HiResEventAlldayLabel)
        Me.HiResEventGroupBox.Controls.Add(Me.HiResEventWindowEndDateTimePicker)
        Me.HiResEventGroupBox.Controls.Add(Me.Label68)
        Me.HiResEventGroupBox.Controls.Add(Me.HiResEventWindowStartDateTimePicker)
        Me.HiResEventGroupBox.Controls.Add(Me.Label67)
        Me.HiResEventGroupBox.Location = New System.Drawing.Point(10, 373)
        Me.HiResEventGroupBox.Name = "HiResEventGroupBox"
        Me.HiResEventGroupBox.Size = New System.Drawing.Size(371, 71)
        Me.HiResEventGroupBox.TabIndex = 8
        Me.HiResEventGroupBox.TabStop = False
        Me.HiResEventGroupBox.Text = "High Resolution Event"
        '
        'HiResEventAlldayLabel
        '
        Me.HiResEventAlldayLabel.AutoSize = True
        Me.HiResEventAlldayLabel.Location = New System.Drawing.Point(292, 29)
        Me.HiResEventAlldayLabel.Name = "HiResEventAlldayLabel"
        Me.HiResEventAlldayLabel.Size = New System.Drawing.Size(43, 13)
        Me.HiResEventAlldayLabel.TabIndex = 10
        Me.HiResEventAlldayLabel.Text = "(all day)"
        '
        'HiResEventWindowEndDateTimePicker
        '
        Me.HiResEventWindowEndDateTimePicker.CustomFormat = "HH:mm"
        Me.HiResEventWindowEndDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.HiResEventWindowEndDateTimePicker.Location = New System.Drawing.Point(218, 25)
        Me.HiResEventWindowEndDateTimePicker.Name = "HiResEventWindowEndDateTimePicker"
        Me.HiResEventWindowEndDateTimePicker.ShowUpDown = True
        Me.HiResEventWindowEndDateTimePicker.Size = New System.Drawing.Size(58, 20)
        Me.HiResEventWindowEndDateTimePicker.TabIndex = 9
        Me.HiResEventWindowEndDateTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(198, 29)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(17, 13)
        Me.Label68.TabIndex = 8
        Me.Label68.Text = "to"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HiResEventWindowStartDateTimePicker
        '
        Me.HiResEventWindowStartDateTimePicker.CustomFormat = "HH:mm"
        Me.HiResEventWindowStartDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.HiResEventWindowStartDateTimePicker.Location = New System.Drawing.Point(134, 25)
        Me.HiResEventWindowStartDateTimePicker.Name = "HiResEventWindowStartDateTimePicker"
        Me.HiResEventWindowStartDateTimePicker.ShowUpDown = True
        Me.HiResEventWindowStartDateTimePicker.Size = New System.Drawing.Size(58, 20)
        Me.HiResEventWindowStartDateTimePicker.TabIndex = 7
        Me.HiResEventWindowStartDateTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(22, 29)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(106, 13)
        Me.Label67.TabIndex = 6
        Me.Label67.Text = "Record events from"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CTabCancelInputButton
        '
        Me.CTabCancelInputButton.Location = New System.Drawing.Point(498, 271)
        Me.CTabCancelInputButton.Name = "CTabCancelInputButton"
        Me.CTabCancelInputButton.Size = New System.Drawing.Size(83, 23)
        Me.CTabCancelInputButton.TabIndex = 4
        Me.CTabCancelInputButton.Text = "Cancel Input"
        Me.CTabCancelInputButton.UseVisualStyleBackColor = True
        '
        'CTabEditValueButton
        '
        Me.CTabEditValueButton.Location = New System.Drawing.Point(399, 305)
        Me.CTabEditValueButton.Name = "CTabEditValueButton"
        Me.CTabEditValueButton.Size = New System.Drawing.Size(83, 23)
        Me.CTabEditValueButton.TabIndex = 6
        Me.CTabEditValueButton.Text = "Edit Value"
        Me.CTabEditValueButton.UseVisualStyleBackColor = True
        '
        'CTabNoChannelsLabel
        '
        Me.CTabNoChannelsLabel.AutoSize = True
        Me.CTabNoChannelsLabel.BackColor = System.Drawing.SystemColors.Window
        Me.CTabNoChannelsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CTabNoChannelsLabel.Location = New System.Drawing.Point(215, 123)
        Me.CTabNoChannelsLabel.Name = "CTabNoChannelsLabel"
        Me.CTabNoChannelsLabel.Size = New System.Drawing.Size(158, 20)
        Me.CTabNoChannelsLabel.TabIndex = 1
        Me.CTabNoChannelsLabel.Text = "No channels enabled"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TimebaseLabel)
        Me.GroupBox7.Controls.Add(Me.Label8)
        Me.GroupBox7.Controls.Add(Me.TimeResComboBox)
        Me.GroupBox7.Controls.Add(Me.TimebaseValueComboBox)
        Me.GroupBox7.Controls.Add(Me.TimebaseUnitComboBox)
        Me.GroupBox7.Location = New System.Drawing.Point(10, 271)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(371, 96)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Recording Parameters"
        '
        'TimebaseLabel
        '
        Me.TimebaseLabel.Location = New System.Drawing.Point(22, 30)
        Me.TimebaseLabel.Name = "TimebaseLabel"
        Me.TimebaseLabel.Size = New System.Drawing.Size(190, 13)
        Me.TimebaseLabel.TabIndex = 0
        Me.TimebaseLabel.Text = "(..)"
        Me.TimebaseLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(22, 60)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(190, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Event/State/Threshold time resolution:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TimeResComboBox
        '
        Me.TimeResComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TimeResComboBox.FormattingEnabled = True
        Me.TimeResComboBox.Location = New System.Drawing.Point(218, 57)
        Me.TimeResComboBox.Name = "TimeResComboBox"
        Me.TimeResComboBox.Size = New System.Drawing.Size(92, 21)
        Me.TimeResComboBox.TabIndex = 4
        '
        'TimebaseValueComboBox
        '
        Me.TimebaseValueComboBox.FormattingEnabled = True
        Me.TimebaseValueComboBox.Location = New System.Drawing.Point(218, 27)
        Me.TimebaseValueComboBox.Name = "TimebaseValueComboBox"
        Me.TimebaseValueComboBox.Size = New System.Drawing.Size(44, 21)
        Me.TimebaseValueComboBox.TabIndex = 1
        '
        'TimebaseUnitComboBox
        '
        Me.TimebaseUnitComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TimebaseUnitComboBox.FormattingEnabled = True
        Me.TimebaseUnitComboBox.Location = New System.Drawing.Point(268, 27)
        Me.TimebaseUnitComboBox.Name = "TimebaseUnitComboBox"
        Me.TimebaseUnitComboBox.Size = New System.Drawing.Size(86, 21)
        Me.TimebaseUnitComboBox.TabIndex = 2
        '
        'CTabEditChannelButton
        '
        Me.CTabEditChannelButton.Location = New System.Drawing.Point(399, 339)
        Me.CTabEditChannelButton.Name = "CTabEditChannelButton"
        Me.CTabEditChannelButton.Size = New System.Drawing.Size(83, 23)
        Me.CTabEditChannelButton.TabIndex = 7
        Me.CTabEditChannelButton.Text = "Edit Channel"
        Me.CTabEditChannelButton.UseVisualStyleBackColor = True
        '
        'C4_ChannelsTab_ListView
        '
        Me.C4_ChannelsTab_ListView.BackColor = System.Drawing.SystemColors.Window
        Me.C4_ChannelsTab_ListView.ContextMenuStrip = Me.CTabLVContextMenu
        Me.C4_ChannelsTab_ListView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C4_ChannelsTab_ListView.FullRowSelect = True
        Me.C4_ChannelsTab_ListView.GridLines = True
        Me.C4_ChannelsTab_ListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.C4_ChannelsTab_ListView.HideSelection = False
        Me.C4_ChannelsTab_ListView.Location = New System.Drawing.Point(8, 14)
        Me.C4_ChannelsTab_ListView.Name = "C4_ChannelsTab_ListView"
        Me.C4_ChannelsTab_ListView.ShowItemToolTips = True
        Me.C4_ChannelsTab_ListView.Size = New System.Drawing.Size(592, 239)
        Me.C4_ChannelsTab_ListView.SmallImageList = Me.DummyImageList
        Me.C4_ChannelsTab_ListView.TabIndex = 0
        Me.C4_ChannelsTab_ListView.UseCompatibleStateImageBehavior = False
        Me.C4_ChannelsTab_ListView.View = System.Windows.Forms.View.Details
        '
        'CTabLVContextMenu
        '
        Me.CTabLVContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CTabLiveInputContextMenuItem, Me.CTabCancelInputContextMenuItem, Me.CTabEditValueContextMenuItem, Me.ZeroToolStripMenuItem, Me.CTabEditChannelContextMenuItem, Me.CTabReadDataContextMenuItem, Me.ToolStripSeparator6, Me.CTabCopyAllContextMenuItem, Me.CTabSelectAllContextMenuItem, Me.ToolStripSeparator1, Me.CTabShowHiddenContextMenuItem, Me.CTabResetColumnsContextMenuItem})
        Me.CTabLVContextMenu.Name = "ContextMenuStrip1"
        Me.CTabLVContextMenu.ShowCheckMargin = True
        Me.CTabLVContextMenu.ShowImageMargin = False
        Me.CTabLVContextMenu.Size = New System.Drawing.Size(198, 236)
        '
        'CTabLiveInputContextMenuItem
        '
        Me.CTabLiveInputContextMenuItem.Name = "CTabLiveInputContextMenuItem"
        Me.CTabLiveInputContextMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.CTabLiveInputContextMenuItem.Text = LV_LIVEINPUT
        '
        'CTabCancelInputContextMenuItem
        '
        Me.CTabCancelInputContextMenuItem.Name = "CTabCancelInputContextMenuItem"
        Me.CTabCancelInputContextMenuItem.ShortcutKeyDisplayString = "Esc"
        Me.CTabCancelInputContextMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.CTabCancelInputContextMenuItem.Text = "Cancel Input"
        '
        'CTabEditValueContextMenuItem
        '
        Me.CTabEditValueContextMenuItem.Name = "CTabEditValueContextMenuItem"
        Me.CTabEditValueContextMenuItem.ShortcutKeyDisplayString = "F1"
        Me.CTabEditValueContextMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.CTabEditValueContextMenuItem.Text = "Edit Value"
        '
        'ZeroToolStripMenuItem
        '
        Me.ZeroToolStripMenuItem.Name = "ZeroToolStripMenuItem"
        Me.ZeroToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.ZeroToolStripMenuItem.Text = "Zero"
        '
        'CTabEditChannelContextMenuItem
        '
        Me.CTabEditChannelContextMenuItem.Name = "CTabEditChannelContextMenuItem"
        Me.CTabEditChannelContextMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.CTabEditChannelContextMenuItem.Text = "Edit Channel"
        '
        'CTabReadDataContextMenuItem
        '
        Me.CTabReadDataContextMenuItem.Name = "CTabReadDataContextMenuItem"
        Me.CTabReadDataContextMenuItem.ShortcutKeyDisplayString = "Ctrl+R"
        Me.CTabReadDataContextMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.CTabReadDataContextMenuItem.Text = "Read Data"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(194, 6)
        '
        'CTabCopyAllContextMenuItem
        '
        Me.CTabCopyAllContextMenuItem.Name = "CTabCopyAllContextMenuItem"
        Me.CTabCopyAllContextMenuItem.ShortcutKeyDisplayString = "Ctrl+C"
        Me.CTabCopyAllContextMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.CTabCopyAllContextMenuItem.Text = "Copy All"
        '
        'CTabSelectAllContextMenuItem
        '
        Me.CTabSelectAllContextMenuItem.Name = "CTabSelectAllContextMenuItem"
        Me.CTabSelectAllContextMenuItem.ShortcutKeyDisplayString = "Ctrl+A"
        Me.CTabSelectAllContextMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.CTabSelectAllContextMenuItem.Text = "Select All"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(194, 6)
        '
        'CTabShowHiddenContextMenuItem
        '
        Me.CTabShowHiddenContextMenuItem.CheckOnClick = True
        Me.CTabShowHiddenContextMenuItem.Enabled = False
        Me.CTabShowHiddenContextMenuItem.Name = "CTabShowHiddenContextMenuItem"
        Me.CTabShowHiddenContextMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.CTabShowHiddenContextMenuItem.Text = "Show Hidden Channels"
        '
        'CTabResetColumnsContextMenuItem
        '
        Me.CTabResetColumnsContextMenuItem.Name = "CTabResetColumnsContextMenuItem"
        Me.CTabResetColumnsContextMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.CTabResetColumnsContextMenuItem.Text = "Reset Columns"
        '
        'DummyImageList
        '
        Me.DummyImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.DummyImageList.ImageSize = New System.Drawing.Size(1, 23)
        Me.DummyImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'CTabLiveInputButton
        '
        Me.CTabLiveInputButton.Location = New System.Drawing.Point(399, 271)
        Me.CTabLiveInputButton.Name = "CTabLiveInputButton"
        Me.CTabLiveInputButton.Size = New System.Drawing.Size(83, 23)
        Me.CTabLiveInputButton.TabIndex = 3
        Me.CTabLiveInputButton.Text = LV_LIVEINPUT
        Me.CTabLiveInputButton.UseVisualStyleBackColor = True
        '
        'CTabReadDataButton
        '
        Me.CTabReadDataButton.Location = New System.Drawing.Point(498, 339)
        Me.CTabReadDataButton.Name = "CTabReadDataButton"
        Me.CTabReadDataButton.Size = New System.Drawing.Size(83, 23)
        Me.CTabReadDataButton.TabIndex = 5
        Me.CTabReadDataButton.Text = "Read data"
        Me.CTabReadDataButton.UseVisualStyleBackColor = True
        '
        'C4_AlarmsTab
        '
        Me.C4_AlarmsTab.BackColor = System.Drawing.Color.Transparent
        Me.C4_AlarmsTab.Controls.Add(Me.AlarmIconsAdvancedPictureBox)
        Me.C4_AlarmsTab.Controls.Add(Me.ATabEditChannelButton)
        Me.C4_AlarmsTab.Controls.Add(Me.RepeatDataSendOnAlarmGroupBox)
        Me.C4_AlarmsTab.Controls.Add(Me.ThresholdAlarmsTimeWindowGroupBox)
        Me.C4_AlarmsTab.Controls.Add(Me.AlarmIconsExtraPictureBox)
        Me.C4_AlarmsTab.Controls.Add(Me.AlarmIconsLowPictureBox)
        Me.C4_AlarmsTab.Controls.Add(Me.AlarmIconsHighPictureBox)
        Me.C4_AlarmsTab.Controls.Add(Me.AlarmsTabListView)
        Me.C4_AlarmsTab.Location = New System.Drawing.Point(4, 22)
        Me.C4_AlarmsTab.Name = "C4_AlarmsTab"
        Me.C4_AlarmsTab.Size = New System.Drawing.Size(608, 456)
        Me.C4_AlarmsTab.TabIndex = 4
        Me.C4_AlarmsTab.Text = "Alarms"
        '
        'AlarmIconsAdvancedPictureBox
        '
        Me.AlarmIconsAdvancedPictureBox.Image = CType(resources.GetObject("AlarmIconsAdvancedPictureBox.Image"), System.Drawing.Image)
        Me.AlarmIconsAdvancedPictureBox.Location = New System.Drawing.Point(562, 16)
        Me.AlarmIconsAdvancedPictureBox.Name = "AlarmIconsAdvancedPictureBox"
        Me.AlarmIconsAdvancedPictureBox.Size = New System.Drawing.Size(36, 24)
        Me.AlarmIconsAdvancedPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.AlarmIconsAdvancedPictureBox.TabIndex = 10
        Me.AlarmIconsAdvancedPictureBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.AlarmIconsAdvancedPictureBox, "x")
        '
        'ATabEditChannelButton
        '
        Me.ATabEditChannelButton.Location = New System.Drawing.Point(498, 270)
        Me.ATabEditChannelButton.Name = "ATabEditChannelButton"
        Me.ATabEditChannelButton.Size = New System.Drawing.Size(83, 23)
        Me.ATabEditChannelButton.TabIndex = 1
        Me.ATabEditChannelButton.Text = "Edit Channel"
        Me.ATabEditChannelButton.UseVisualStyleBackColor = True
        '
        'RepeatDataSendOnAlarmGroupBox
        '
        Me.RepeatDataSendOnAlarmGroupBox.Controls.Add(Me.NumberOfRepeatsNoteLabel)
        Me.RepeatDataSendOnAlarmGroupBox.Controls.Add(Me.Label127)
        Me.RepeatDataSendOnAlarmGroupBox.Controls.Add(Me.Label126)
        Me.RepeatDataSendOnAlarmGroupBox.Controls.Add(Me.C4_RepeatIntervalNUD)
        Me.RepeatDataSendOnAlarmGroupBox.Controls.Add(Me.Label125)
        Me.RepeatDataSendOnAlarmGroupBox.Controls.Add(Me.C4_NumberOfRepeatsNUD)
        Me.RepeatDataSendOnAlarmGroupBox.Location = New System.Drawing.Point(221, 310)
        Me.RepeatDataSendOnAlarmGroupBox.Name = "RepeatDataSendOnAlarmGroupBox"
        Me.RepeatDataSendOnAlarmGroupBox.Size = New System.Drawing.Size(250, 76)
        Me.RepeatDataSendOnAlarmGroupBox.TabIndex = 3
        Me.RepeatDataSendOnAlarmGroupBox.TabStop = False
        Me.RepeatDataSendOnAlarmGroupBox.Text = "Repeat Data Send On Alarm"
        '
        'NumberOfRepeatsNoteLabel
        '
        Me.NumberOfRepeatsNoteLabel.AutoSize = True
        Me.NumberOfRepeatsNoteLabel.Location = New System.Drawing.Point(173, 21)
        Me.NumberOfRepeatsNoteLabel.Name = "NumberOfRepeatsNoteLabel"
        Me.NumberOfRepeatsNoteLabel.Size = New System.Drawing.Size(65, 13)
        Me.NumberOfRepeatsNoteLabel.TabIndex = 2
        Me.NumberOfRepeatsNoteLabel.Text = "(continuous)"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(173, 45)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(28, 13)
        Me.Label127.TabIndex = 5
        Me.Label127.Text = "mins"
        '
        'Label126
        '
        Me.Label126.Location = New System.Drawing.Point(12, 45)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(104, 13)
        Me.Label126.TabIndex = 3
        Me.Label126.Text = "Repeat interval:"
        Me.Label126.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'C4_RepeatIntervalNUD
        '
        Me.C4_RepeatIntervalNUD.Location = New System.Drawing.Point(122, 43)
        Me.C4_RepeatIntervalNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C4_RepeatIntervalNUD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.C4_RepeatIntervalNUD.Name = "C4_RepeatIntervalNUD"
        Me.C4_RepeatIntervalNUD.Size = New System.Drawing.Size(45, 20)
        Me.C4_RepeatIntervalNUD.TabIndex = 4
        Me.C4_RepeatIntervalNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C4_RepeatIntervalNUD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label125
        '
        Me.Label125.Location = New System.Drawing.Point(12, 21)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(104, 13)
        Me.Label125.TabIndex = 0
        Me.Label125.Text = "Number of repeats:"
        Me.Label125.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'C4_NumberOfRepeatsNUD
        '
        Me.C4_NumberOfRepeatsNUD.Location = New System.Drawing.Point(122, 19)
        Me.C4_NumberOfRepeatsNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C4_NumberOfRepeatsNUD.Name = "C4_NumberOfRepeatsNUD"
        Me.C4_NumberOfRepeatsNUD.Size = New System.Drawing.Size(45, 20)
        Me.C4_NumberOfRepeatsNUD.TabIndex = 1
        Me.C4_NumberOfRepeatsNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ThresholdAlarmsTimeWindowGroupBox
        '
        Me.ThresholdAlarmsTimeWindowGroupBox.Controls.Add(Me.ThresholdAlarmTimeWindowEndComboBox)
        Me.ThresholdAlarmsTimeWindowGroupBox.Controls.Add(Me.ThresholdAlarmTimeWindowStartComboBox)
        Me.ThresholdAlarmsTimeWindowGroupBox.Controls.Add(Me.Label122)
        Me.ThresholdAlarmsTimeWindowGroupBox.Controls.Add(Me.Label27)
        Me.ThresholdAlarmsTimeWindowGroupBox.Location = New System.Drawing.Point(41, 310)
        Me.ThresholdAlarmsTimeWindowGroupBox.Name = "ThresholdAlarmsTimeWindowGroupBox"
        Me.ThresholdAlarmsTimeWindowGroupBox.Size = New System.Drawing.Size(174, 76)
        Me.ThresholdAlarmsTimeWindowGroupBox.TabIndex = 2
        Me.ThresholdAlarmsTimeWindowGroupBox.TabStop = False
        Me.ThresholdAlarmsTimeWindowGroupBox.Text = "Threshold Alarms Time Window"
        '
        'ThresholdAlarmTimeWindowEndComboBox
        '
        Me.ThresholdAlarmTimeWindowEndComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ThresholdAlarmTimeWindowEndComboBox.FormattingEnabled = True
        Me.ThresholdAlarmTimeWindowEndComboBox.Location = New System.Drawing.Point(57, 42)
        Me.ThresholdAlarmTimeWindowEndComboBox.Name = "ThresholdAlarmTimeWindowEndComboBox"
        Me.ThresholdAlarmTimeWindowEndComboBox.Size = New System.Drawing.Size(58, 21)
        Me.ThresholdAlarmTimeWindowEndComboBox.TabIndex = 3
        '
        'ThresholdAlarmTimeWindowStartComboBox
        '
        Me.ThresholdAlarmTimeWindowStartComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ThresholdAlarmTimeWindowStartComboBox.FormattingEnabled = True
        Me.ThresholdAlarmTimeWindowStartComboBox.Location = New System.Drawing.Point(57, 18)
        Me.ThresholdAlarmTimeWindowStartComboBox.Name = "ThresholdAlarmTimeWindowStartComboBox"
        Me.ThresholdAlarmTimeWindowStartComboBox.Size = New System.Drawing.Size(58, 21)
        Me.ThresholdAlarmTimeWindowStartComboBox.TabIndex = 1
        '
        'Label122
        '
        Me.Label122.Location = New System.Drawing.Point(14, 45)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(37, 13)
        Me.Label122.TabIndex = 2
        Me.Label122.Text = "End:"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(14, 21)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(37, 13)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Start:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'AlarmIconsExtraPictureBox
        '
        Me.AlarmIconsExtraPictureBox.Image = CType(resources.GetObject("AlarmIconsExtraPictureBox.Image"), System.Drawing.Image)
        Me.AlarmIconsExtraPictureBox.Location = New System.Drawing.Point(524, 16)
        Me.AlarmIconsExtraPictureBox.Name = "AlarmIconsExtraPictureBox"
        Me.AlarmIconsExtraPictureBox.Size = New System.Drawing.Size(38, 24)
        Me.AlarmIconsExtraPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.AlarmIconsExtraPictureBox.TabIndex = 6
        Me.AlarmIconsExtraPictureBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.AlarmIconsExtraPictureBox, "x")
        '
        'AlarmIconsLowPictureBox
        '
        Me.AlarmIconsLowPictureBox.Image = CType(resources.GetObject("AlarmIconsLowPictureBox.Image"), System.Drawing.Image)
        Me.AlarmIconsLowPictureBox.Location = New System.Drawing.Point(418, 16)
        Me.AlarmIconsLowPictureBox.Name = "AlarmIconsLowPictureBox"
        Me.AlarmIconsLowPictureBox.Size = New System.Drawing.Size(95, 24)
        Me.AlarmIconsLowPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.AlarmIconsLowPictureBox.TabIndex = 5
        Me.AlarmIconsLowPictureBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.AlarmIconsLowPictureBox, "x")
        '
        'AlarmIconsHighPictureBox
        '
        Me.AlarmIconsHighPictureBox.Image = CType(resources.GetObject("AlarmIconsHighPictureBox.Image"), System.Drawing.Image)
        Me.AlarmIconsHighPictureBox.Location = New System.Drawing.Point(241, 16)
        Me.AlarmIconsHighPictureBox.Name = "AlarmIconsHighPictureBox"
        Me.AlarmIconsHighPictureBox.Size = New System.Drawing.Size(95, 24)
        Me.AlarmIconsHighPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.AlarmIconsHighPictureBox.TabIndex = 4
        Me.AlarmIconsHighPictureBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.AlarmIconsHighPictureBox, "x")
        '
        'AlarmsTabListView
        '
        Me.AlarmsTabListView.BackColor = System.Drawing.SystemColors.Window
        Me.AlarmsTabListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.AlarmsLVColumnHeader1, Me.AlarmsLVColumnHeader2, Me.AlarmsLVColumnHeader3, Me.AlarmsLVColumnHeader4, Me.AlarmsLVColumnHeader5, Me.AlarmsLVColumnHeader6, Me.AlarmsLVColumnHeader7, Me.AlarmsLVColumnHeader8, Me.AlarmsLVColumnHeader9, Me.AlarmsLVColumnHeader10, Me.AlarmsLVColumnHeader11, Me.AlarmsLVColumnHeader12, Me.AlarmsLVColumnHeader13, Me.AlarmsLVColumnHeader14, Me.AlarmsLVColumnHeader15, Me.AlarmsLVColumnHeader16, Me.AlarmsLVColumnHeader17})
        Me.AlarmsTabListView.ContextMenuStrip = Me.ATabLVContextMenu
        Me.AlarmsTabListView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmsTabListView.FullRowSelect = True
        Me.AlarmsTabListView.GridLines = True
        Me.AlarmsTabListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.AlarmsTabListView.HideSelection = False
        Me.AlarmsTabListView.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.AlarmsTabListView.Location = New System.Drawing.Point(8, 14)
        Me.AlarmsTabListView.MultiSelect = False
        Me.AlarmsTabListView.Name = "AlarmsTabListView"
        Me.AlarmsTabListView.Scrollable = False
        Me.AlarmsTabListView.ShowItemToolTips = True
        Me.AlarmsTabListView.Size = New System.Drawing.Size(592, 239)
        Me.AlarmsTabListView.SmallImageList = Me.DummyImageList
        Me.AlarmsTabListView.TabIndex = 0
        Me.AlarmsTabListView.UseCompatibleStateImageBehavior = False
        Me.AlarmsTabListView.View = System.Windows.Forms.View.Details
        '
        'AlarmsLVColumnHeader1
        '
        Me.AlarmsLVColumnHeader1.Text = LV_MEASURAND
        Me.AlarmsLVColumnHeader1.Width = 149
        '
        'AlarmsLVColumnHeader2
        '
        Me.AlarmsLVColumnHeader2.Text = "High"
        Me.AlarmsLVColumnHeader2.Width = 82
        '
        'AlarmsLVColumnHeader3
        '
        Me.AlarmsLVColumnHeader3.Text = "High Threshold Alarm"
        Me.AlarmsLVColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.AlarmsLVColumnHeader3.Width = 19
        '
        'AlarmsLVColumnHeader4
        '
        Me.AlarmsLVColumnHeader4.Text = "High Threshold Alarm Time Window"
        Me.AlarmsLVColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.AlarmsLVColumnHeader4.Width = 19
        '
        'AlarmsLVColumnHeader5
        '
        Me.AlarmsLVColumnHeader5.Text = "Profile Alarm: Normal to High"
        Me.AlarmsLVColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.AlarmsLVColumnHeader5.Width = 19
        '
        'AlarmsLVColumnHeader6
        '
        Me.AlarmsLVColumnHeader6.Text = "Profile Alarm: Currently High"
        Me.AlarmsLVColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.AlarmsLVColumnHeader6.Width = 19
        '
        'AlarmsLVColumnHeader7
        '
        Me.AlarmsLVColumnHeader7.Text = "Profile Alarm: High to Normal"
        Me.AlarmsLVColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.AlarmsLVColumnHeader7.Width = 19
        '
        'AlarmsLVColumnHeader8
        '
        Me.AlarmsLVColumnHeader8.Text = "Low"
        Me.AlarmsLVColumnHeader8.Width = 82
        '
        'AlarmsLVColumnHeader9
        '
        Me.AlarmsLVColumnHeader9.Text = "Low Threshold Alarm"
        Me.AlarmsLVColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.AlarmsLVColumnHeader9.Width = 19
        '
        'AlarmsLVColumnHeader10
        '
        Me.AlarmsLVColumnHeader10.Text = "Low Threshold Alarm Time Window"
        Me.AlarmsLVColumnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.AlarmsLVColumnHeader10.Width = 19
        '
        'AlarmsLVColumnHeader11
        '
        Me.AlarmsLVColumnHeader11.Text = "Profile Alarm: Normal to Low"
        Me.AlarmsLVColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.AlarmsLVColumnHeader11.Width = 19
        '
        'AlarmsLVColumnHeader12
        '
        Me.AlarmsLVColumnHeader12.Text = "Profile Alarm: Currently Low"
        Me.AlarmsLVColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.AlarmsLVColumnHeader12.Width = 19
        '
        'AlarmsLVColumnHeader13
        '
        Me.AlarmsLVColumnHeader13.Text = "Profile Alarm: Low to Normal"
        Me.AlarmsLVColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.AlarmsLVColumnHeader13.Width = 19
        '
        'AlarmsLVColumnHeader14
        '
        Me.AlarmsLVColumnHeader14.Text = ""
        Me.AlarmsLVColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.AlarmsLVColumnHeader14.Width = 11
        '
        'AlarmsLVColumnHeader15
        '
        Me.AlarmsLVColumnHeader15.Text = "Profile Alarms available"
        Me.AlarmsLVColumnHeader15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.AlarmsLVColumnHeader15.Width = 19
        '
        'AlarmsLVColumnHeader16
        '
        Me.AlarmsLVColumnHeader16.Text = "Repeat data send on alarm"
        Me.AlarmsLVColumnHeader16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.AlarmsLVColumnHeader16.Width = 19
        '
        'AlarmsLVColumnHeader17
        '
        Me.AlarmsLVColumnHeader17.Text = "Advanced Alarms available"
        Me.AlarmsLVColumnHeader17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.AlarmsLVColumnHeader17.Width = 36
        '
        'ATabLVContextMenu
        '
        Me.ATabLVContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ATabEditChannelContextMenuItem, Me.ToolStripSeparator15, Me.ATabCopyAllContextMenuItem})
        Me.ATabLVContextMenu.Name = "ContextMenuStrip1"
        Me.ATabLVContextMenu.ShowCheckMargin = True
        Me.ATabLVContextMenu.ShowImageMargin = False
        Me.ATabLVContextMenu.Size = New System.Drawing.Size(162, 54)
        '
        'ATabEditChannelContextMenuItem
        '
        Me.ATabEditChannelContextMenuItem.Name = "ATabEditChannelContextMenuItem"
        Me.ATabEditChannelContextMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ATabEditChannelContextMenuItem.Text = "Edit Channel"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(158, 6)
        '
        'ATabCopyAllContextMenuItem
        '
        Me.ATabCopyAllContextMenuItem.Name = "ATabCopyAllContextMenuItem"
        Me.ATabCopyAllContextMenuItem.ShortcutKeyDisplayString = "Ctrl+C"
        Me.ATabCopyAllContextMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ATabCopyAllContextMenuItem.Text = "Copy All"
        '
        'C4_IndexTab
        '
        Me.C4_IndexTab.BackColor = System.Drawing.Color.Transparent
        Me.C4_IndexTab.Controls.Add(Me.ITabSnapshotGroupBox)
        Me.C4_IndexTab.Controls.Add(Me.ITabEditFormatButton)
        Me.C4_IndexTab.Controls.Add(Me.ITabCancelButton)
        Me.C4_IndexTab.Controls.Add(Me.ITabSaveButton)
        Me.C4_IndexTab.Controls.Add(Me.ITabEditValuesButton)
        Me.C4_IndexTab.Controls.Add(Me.IndexTabListView)
        Me.C4_IndexTab.Location = New System.Drawing.Point(4, 22)
        Me.C4_IndexTab.Name = "C4_IndexTab"
        Me.C4_IndexTab.Size = New System.Drawing.Size(608, 456)
        Me.C4_IndexTab.TabIndex = 5
        Me.C4_IndexTab.Text = LV_INDEX
        '
        'ITabSnapshotGroupBox
        '
        Me.ITabSnapshotGroupBox.Controls.Add(Me.ITabSnapshotIntervalLabel)
        Me.ITabSnapshotGroupBox.Controls.Add(Me.ITabSnapshotIntervalComboBox)
        Me.ITabSnapshotGroupBox.Controls.Add(Me.Label102)
        Me.ITabSnapshotGroupBox.Controls.Add(Me.ITabSnapshotTimeComboBox)
        Me.ITabSnapshotGroupBox.Location = New System.Drawing.Point(174, 358)
        Me.ITabSnapshotGroupBox.Name = "ITabSnapshotGroupBox"
        Me.ITabSnapshotGroupBox.Size = New System.Drawing.Size(256, 76)
        Me.ITabSnapshotGroupBox.TabIndex = 11
        Me.ITabSnapshotGroupBox.TabStop = False
        Me.ITabSnapshotGroupBox.Text = "Index snapshot"
        '
        'ITabSnapshotIntervalLabel
        '
        Me.ITabSnapshotIntervalLabel.Location = New System.Drawing.Point(20, 49)
        Me.ITabSnapshotIntervalLabel.Name = "ITabSnapshotIntervalLabel"
        Me.ITabSnapshotIntervalLabel.Size = New System.Drawing.Size(96, 13)
        Me.ITabSnapshotIntervalLabel.TabIndex = 5
        Me.ITabSnapshotIntervalLabel.Text = "and then every:"
        Me.ITabSnapshotIntervalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ITabSnapshotIntervalComboBox
        '
        Me.ITabSnapshotIntervalComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ITabSnapshotIntervalComboBox.FormattingEnabled = True
        Me.ITabSnapshotIntervalComboBox.Items.AddRange(New Object() {"day", "1 hour", "2 hours", "3 hours", "4 hours", "6 hours", "8 hours", "12 hours"})
        Me.ITabSnapshotIntervalComboBox.Location = New System.Drawing.Point(122, 46)
        Me.ITabSnapshotIntervalComboBox.Name = "ITabSnapshotIntervalComboBox"
        Me.ITabSnapshotIntervalComboBox.Size = New System.Drawing.Size(83, 21)
        Me.ITabSnapshotIntervalComboBox.TabIndex = 4
        '
        'Label102
        '
        Me.Label102.Location = New System.Drawing.Point(17, 25)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(99, 13)
        Me.Label102.TabIndex = 3
        Me.Label102.Text = "Take snapshot at:"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ITabSnapshotTimeComboBox
        '
        Me.ITabSnapshotTimeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ITabSnapshotTimeComboBox.FormattingEnabled = True
        Me.ITabSnapshotTimeComboBox.Location = New System.Drawing.Point(122, 22)
        Me.ITabSnapshotTimeComboBox.Name = "ITabSnapshotTimeComboBox"
        Me.ITabSnapshotTimeComboBox.Size = New System.Drawing.Size(112, 21)
        Me.ITabSnapshotTimeComboBox.TabIndex = 0
        '
        'ITabEditFormatButton
        '
        Me.ITabEditFormatButton.Location = New System.Drawing.Point(195, 316)
        Me.ITabEditFormatButton.Name = "ITabEditFormatButton"
        Me.ITabEditFormatButton.Size = New System.Drawing.Size(101, 23)
        Me.ITabEditFormatButton.TabIndex = 10
        Me.ITabEditFormatButton.Text = "Edit Format"
        Me.ITabEditFormatButton.UseVisualStyleBackColor = True
        '
        'ITabCancelButton
        '
        Me.ITabCancelButton.Location = New System.Drawing.Point(312, 316)
        Me.ITabCancelButton.Name = "ITabCancelButton"
        Me.ITabCancelButton.Size = New System.Drawing.Size(101, 23)
        Me.ITabCancelButton.TabIndex = 3
        Me.ITabCancelButton.Text = "Cancel"
        Me.ITabCancelButton.UseVisualStyleBackColor = True
        '
        'ITabSaveButton
        '
        Me.ITabSaveButton.Location = New System.Drawing.Point(312, 287)
        Me.ITabSaveButton.Name = "ITabSaveButton"
        Me.ITabSaveButton.Size = New System.Drawing.Size(101, 23)
        Me.ITabSaveButton.TabIndex = 2
        Me.ITabSaveButton.Text = "Save changes"
        Me.ITabSaveButton.UseVisualStyleBackColor = True
        '
        'ITabEditValuesButton
        '
        Me.ITabEditValuesButton.Location = New System.Drawing.Point(195, 287)
        Me.ITabEditValuesButton.Name = "ITabEditValuesButton"
        Me.ITabEditValuesButton.Size = New System.Drawing.Size(101, 23)
        Me.ITabEditValuesButton.TabIndex = 1
        Me.ITabEditValuesButton.Text = "Edit Values"
        Me.ITabEditValuesButton.UseVisualStyleBackColor = True
        '
        'IndexTabListView
        '
        Me.IndexTabListView.BackColor = System.Drawing.SystemColors.Window
        Me.IndexTabListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.IndexLVColumnHeader1, Me.IndexLVColumnHeader2, Me.IndexLVColumnHeader3, Me.IndexLVColumnHeader4})
        Me.IndexTabListView.Controls.Add(Me.Index8TextBox)
        Me.IndexTabListView.Controls.Add(Me.Index7TextBox)
        Me.IndexTabListView.Controls.Add(Me.Index6TextBox)
        Me.IndexTabListView.Controls.Add(Me.Index5TextBox)
        Me.IndexTabListView.Controls.Add(Me.Index4TextBox)
        Me.IndexTabListView.Controls.Add(Me.Index3TextBox)
        Me.IndexTabListView.Controls.Add(Me.Index2TextBox)
        Me.IndexTabListView.Controls.Add(Me.Index1TextBox)
        Me.IndexTabListView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IndexTabListView.FullRowSelect = True
        Me.IndexTabListView.GridLines = True
        Me.IndexTabListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.IndexTabListView.HideSelection = False
        Me.IndexTabListView.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem2, ListViewItem3, ListViewItem4})
        Me.IndexTabListView.Location = New System.Drawing.Point(76, 27)
        Me.IndexTabListView.MultiSelect = False
        Me.IndexTabListView.Name = "IndexTabListView"
        Me.IndexTabListView.Size = New System.Drawing.Size(462, 239)
        Me.IndexTabListView.SmallImageList = Me.DummyImageList
        Me.IndexTabListView.TabIndex = 0
        Me.IndexTabListView.TabStop = False
        Me.IndexTabListView.UseCompatibleStateImageBehavior = False
        Me.IndexTabListView.View = System.Windows.Forms.View.Details
        '
        'IndexLVColumnHeader1
        '
        Me.IndexLVColumnHeader1.Text = LV_MEASURAND
        Me.IndexLVColumnHeader1.Width = 149
        '
        'IndexLVColumnHeader2
        '
        Me.IndexLVColumnHeader2.Text = LV_INDEX
        Me.IndexLVColumnHeader2.Width = 88
        '
        'IndexLVColumnHeader3
        '
        Me.IndexLVColumnHeader3.Text = "Units"
        Me.IndexLVColumnHeader3.Width = 82
        '
        'IndexLVColumnHeader4
        '
        Me.IndexLVColumnHeader4.Text = "Index at 14/10/14 22:00"
        Me.IndexLVColumnHeader4.Width = 139
        '
        'Index8TextBox
        '
        Me.Index8TextBox.Location = New System.Drawing.Point(153, 193)
        Me.Index8TextBox.MaxLength = 10
        Me.Index8TextBox.Name = "Index8TextBox"
        Me.Index8TextBox.Size = New System.Drawing.Size(75, 20)
        Me.Index8TextBox.TabIndex = 19
        Me.Index8TextBox.Tag = "7"
        '
        'Index7TextBox
        '
        Me.Index7TextBox.Location = New System.Drawing.Point(153, 169)
        Me.Index7TextBox.MaxLength = 10
        Me.Index7TextBox.Name = "Index7TextBox"
        Me.Index7TextBox.Size = New System.Drawing.Size(75, 20)
        Me.Index7TextBox.TabIndex = 18
        Me.Index7TextBox.Tag = "6"
        '
        'Index6TextBox
        '
        Me.Index6TextBox.Location = New System.Drawing.Point(153, 145)
        Me.Index6TextBox.MaxLength = 10
        Me.Index6TextBox.Name = "Index6TextBox"
        Me.Index6TextBox.Size = New System.Drawing.Size(75, 20)
        Me.Index6TextBox.TabIndex = 17
        Me.Index6TextBox.Tag = "5"
        '
        'Index5TextBox
        '
        Me.Index5TextBox.Location = New System.Drawing.Point(153, 121)
        Me.Index5TextBox.MaxLength = 10
        Me.Index5TextBox.Name = "Index5TextBox"
        Me.Index5TextBox.Size = New System.Drawing.Size(75, 20)
        Me.Index5TextBox.TabIndex = 16
        Me.Index5TextBox.Tag = "4"
        '
        'Index4TextBox
        '
        Me.Index4TextBox.Location = New System.Drawing.Point(153, 97)
        Me.Index4TextBox.MaxLength = 10
        Me.Index4TextBox.Name = "Index4TextBox"
        Me.Index4TextBox.Size = New System.Drawing.Size(75, 20)
        Me.Index4TextBox.TabIndex = 15
        Me.Index4TextBox.Tag = "3"
        '
        'Index3TextBox
        '
        Me.Index3TextBox.Location = New System.Drawing.Point(153, 73)
        Me.Index3TextBox.MaxLength = 10
        Me.Index3TextBox.Name = "Index3TextBox"
        Me.Index3TextBox.Size = New System.Drawing.Size(75, 20)
        Me.Index3TextBox.TabIndex = 14
        Me.Index3TextBox.Tag = "2"
        '
        'Index2TextBox
        '
        Me.Index2TextBox.Location = New System.Drawing.Point(153, 49)
        Me.Index2TextBox.MaxLength = 10
        Me.Index2TextBox.Name = "Index2TextBox"
        Me.Index2TextBox.Size = New System.Drawing.Size(75, 20)
        Me.Index2TextBox.TabIndex = 13
        Me.Index2TextBox.Tag = "1"
        '
        'Index1TextBox
        '
        Me.Index1TextBox.Location = New System.Drawing.Point(153, 25)
        Me.Index1TextBox.MaxLength = 10
        Me.Index1TextBox.Name = "Index1TextBox"
        Me.Index1TextBox.Size = New System.Drawing.Size(75, 20)
        Me.Index1TextBox.TabIndex = 12
        Me.Index1TextBox.Tag = "0"
        '
        'C4_RemoteCommsTab
        '
        Me.C4_RemoteCommsTab.BackColor = System.Drawing.Color.Transparent
        Me.C4_RemoteCommsTab.Controls.Add(Me.Label60)
        Me.C4_RemoteCommsTab.Controls.Add(Me.SubDailyPanel)
        Me.C4_RemoteCommsTab.Controls.Add(Me.RetryLabel)
        Me.C4_RemoteCommsTab.Controls.Add(Me.RetryModeComboBox)
        Me.C4_RemoteCommsTab.Controls.Add(Me.RemoteCommsModeComboBox)
        Me.C4_RemoteCommsTab.Controls.Add(Me.C4_RCTabControl)
        Me.C4_RemoteCommsTab.Controls.Add(Me.C4_RegularCheckBox)
        Me.C4_RemoteCommsTab.Controls.Add(Me.C4_RegularIntervalComboBox)
        Me.C4_RemoteCommsTab.Controls.Add(Me.C4_RegularWakeupTimePicker)
        Me.C4_RemoteCommsTab.Controls.Add(Me.C4_RegularDayLabel)
        Me.C4_RemoteCommsTab.Controls.Add(Me.C4_RegularTimeLabel)
        Me.C4_RemoteCommsTab.Controls.Add(Me.C4_RegularDayComboBox)
        Me.C4_RemoteCommsTab.Controls.Add(Me.RxMsgCheckBox)
        Me.C4_RemoteCommsTab.Controls.Add(Me.ModemSendOptionsPanel)
        Me.C4_RemoteCommsTab.Location = New System.Drawing.Point(4, 22)
        Me.C4_RemoteCommsTab.Name = "C4_RemoteCommsTab"
        Me.C4_RemoteCommsTab.Size = New System.Drawing.Size(608, 456)
        Me.C4_RemoteCommsTab.TabIndex = 3
        Me.C4_RemoteCommsTab.Text = "Remote Comms"
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(9, 11)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(81, 13)
        Me.Label60.TabIndex = 0
        Me.Label60.Text = "Comms mode:"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'SubDailyPanel
        '
        Me.SubDailyPanel.Controls.Add(Me.SubDaily3Panel)
        Me.SubDailyPanel.Controls.Add(Me.C4_SubDailyDataIntervalComboBox)
        Me.SubDailyPanel.Controls.Add(Me.DataSyncLabel)
        Me.SubDailyPanel.Controls.Add(Me.C4_SubDailyDataSyncComboBox)
        Me.SubDailyPanel.Controls.Add(Me.C4_SubDailyDataCheckBox)
        Me.SubDailyPanel.Controls.Add(Me.SubDaily2Panel)
        Me.SubDailyPanel.Location = New System.Drawing.Point(34, 132)
        Me.SubDailyPanel.Name = "SubDailyPanel"
        Me.SubDailyPanel.Size = New System.Drawing.Size(543, 72)
        Me.SubDailyPanel.TabIndex = 12
        '
        'SubDaily3Panel
        '
        Me.SubDaily3Panel.Controls.Add(Me.C4_SubDailyRxCheckBox)
        Me.SubDaily3Panel.Controls.Add(Me.C4_SubDailyRxMsgIntervalComboBox)
        Me.SubDaily3Panel.Controls.Add(Me.RxMsgSyncLabel)
        Me.SubDaily3Panel.Controls.Add(Me.SubDailyRxMsgSyncComboBox)
        Me.SubDaily3Panel.Location = New System.Drawing.Point(0, 47)
        Me.SubDaily3Panel.Name = "SubDaily3Panel"
        Me.SubDaily3Panel.Size = New System.Drawing.Size(543, 24)
        Me.SubDaily3Panel.TabIndex = 5
        '
        'C4_SubDailyRxCheckBox
        '
        Me.C4_SubDailyRxCheckBox.AutoSize = True
        Me.C4_SubDailyRxCheckBox.Location = New System.Drawing.Point(11, 4)
        Me.C4_SubDailyRxCheckBox.Name = "C4_SubDailyRxCheckBox"
        Me.C4_SubDailyRxCheckBox.Size = New System.Drawing.Size(175, 17)
        Me.C4_SubDailyRxCheckBox.TabIndex = 0
        Me.C4_SubDailyRxCheckBox.Text = "Receive msgs sub-daily every..."
        Me.C4_SubDailyRxCheckBox.UseVisualStyleBackColor = True
        '
        'C4_SubDailyRxMsgIntervalComboBox
        '
        Me.C4_SubDailyRxMsgIntervalComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C4_SubDailyRxMsgIntervalComboBox.FormattingEnabled = True
        Me.C4_SubDailyRxMsgIntervalComboBox.Location = New System.Drawing.Point(207, 2)
        Me.C4_SubDailyRxMsgIntervalComboBox.Name = "C4_SubDailyRxMsgIntervalComboBox"
        Me.C4_SubDailyRxMsgIntervalComboBox.Size = New System.Drawing.Size(88, 21)
        Me.C4_SubDailyRxMsgIntervalComboBox.TabIndex = 1
        '
        'RxMsgSyncLabel
        '
        Me.RxMsgSyncLabel.Location = New System.Drawing.Point(300, 5)
        Me.RxMsgSyncLabel.Name = "RxMsgSyncLabel"
        Me.RxMsgSyncLabel.Size = New System.Drawing.Size(53, 13)
        Me.RxMsgSyncLabel.TabIndex = 2
        Me.RxMsgSyncLabel.Text = "Sync to:"
        Me.RxMsgSyncLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'SubDailyRxMsgSyncComboBox
        '
        Me.SubDailyRxMsgSyncComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SubDailyRxMsgSyncComboBox.FormattingEnabled = True
        Me.SubDailyRxMsgSyncComboBox.Items.AddRange(New Object() {"00:00", "-"})
        Me.SubDailyRxMsgSyncComboBox.Location = New System.Drawing.Point(359, 2)
        Me.SubDailyRxMsgSyncComboBox.Name = "SubDailyRxMsgSyncComboBox"
        Me.SubDailyRxMsgSyncComboBox.Size = New System.Drawing.Size(64, 21)
        Me.SubDailyRxMsgSyncComboBox.TabIndex = 3
        '
        'C4_SubDailyDataIntervalComboBox
        '
        Me.C4_SubDailyDataIntervalComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C4_SubDailyDataIntervalComboBox.FormattingEnabled = True
        Me.C4_SubDailyDataIntervalComboBox.Location = New System.Drawing.Point(207, 2)
        Me.C4_SubDailyDataIntervalComboBox.Name = "C4_SubDailyDataIntervalComboBox"
        Me.C4_SubDailyDataIntervalComboBox.Size = New System.Drawing.Size(88, 21)
    End Sub

#End Region

End Class
