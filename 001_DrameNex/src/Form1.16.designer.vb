Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents C4_SubDailyDataCheckBox As CheckBox
    Friend WithEvents C4_SubDailyDataSyncComboBox As ComboBox
    Friend WithEvents DataSyncLabel As Label
    Friend WithEvents SubDailyPanel As Panel
    Friend WithEvents RemoteCommsModeComboBox As ComboBox
    Friend WithEvents ClockSyncCheckBox As CheckBox
    Friend WithEvents StatusMsgCheckBox As CheckBox
    Friend WithEvents DiagnosticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowCommsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotepadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LowPointsNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents ModuloNumberNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents VminNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents VmaxNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents LowPointsTimeoutNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents CTabEditValueButton As System.Windows.Forms.Button
    Friend WithEvents CTabEditValueContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C4_DisplayTab As System.Windows.Forms.TabPage
    Friend WithEvents ScanHeadersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowQueueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CTabSelectAllContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CTabCopyAllContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CTabCancelInputButton As System.Windows.Forms.Button
    Friend WithEvents CTabCancelInputContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MemoryTestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendLatestDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListenForMessagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GSMSignalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeaturesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C4_InletValveTimeoutWarningLabel As System.Windows.Forms.Label
    Friend WithEvents C4_ExhaustValveTimeoutWarningLabel As System.Windows.Forms.Label
    Friend WithEvents C4_LowPointTimeoutWarningLabel As System.Windows.Forms.Label
    Friend WithEvents ViewAlarmsRxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RetryLabel As System.Windows.Forms.Label
    Friend WithEvents RetryModeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents C4_PumpTimeoutWarningLabel As System.Windows.Forms.Label
    Friend WithEvents ControlResponseGroupBox As System.Windows.Forms.GroupBox
End Class
