Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents PortToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RateToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CTabReadDataButton As System.Windows.Forms.Button
    Friend WithEvents ConnectedToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LoggingModeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TimeResComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TimebaseValueComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TimebaseLabel As System.Windows.Forms.Label
    Friend WithEvents TimebaseUnitComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LoggerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReadDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CTabLiveInputButton As System.Windows.Forms.Button
    Friend WithEvents C4_ChannelsTab_ListView As System.Windows.Forms.ListView
    Friend WithEvents CTabLVContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CTabLiveInputContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CTabReadDataContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CTabEditChannelContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DummyImageList As System.Windows.Forms.ImageList
    Friend WithEvents IndexTabListView As System.Windows.Forms.ListView
    Friend WithEvents IndexLVColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents IndexLVColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CTabShowHiddenContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CTabResetColumnsContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents CTabEditChannelButton As System.Windows.Forms.Button
    Friend WithEvents ITabEditValuesButton As System.Windows.Forms.Button
    Friend WithEvents ITabCancelButton As System.Windows.Forms.Button
    Friend WithEvents ITabSaveButton As System.Windows.Forms.Button
    Friend WithEvents CTabNoChannelsLabel As System.Windows.Forms.Label
    Friend WithEvents DisconnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
