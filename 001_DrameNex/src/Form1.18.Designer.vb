Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents NpUndoButton As System.Windows.Forms.Button
    Friend WithEvents NpSaveButton As System.Windows.Forms.Button
    Friend WithEvents NpChangesLabel As System.Windows.Forms.Label

    Friend WithEvents IndexDataSendCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SendBurstOfDataUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents RxMsgCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DataModeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DataModeLabel As System.Windows.Forms.Label
    Friend WithEvents DailyRxMsgCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents ModemSendOptionsPanel As System.Windows.Forms.Panel
    Friend WithEvents EditAlarmProfileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HiResEventGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents HiResEventWindowEndDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents HiResEventWindowStartDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents HiResEventAlldayLabel As System.Windows.Forms.Label
    Friend WithEvents SaveLoggerInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents ErrorCategoryNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents ErrorCategoryPanel As System.Windows.Forms.Panel
    Friend WithEvents ViewLastNonRegToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasswordPanel As System.Windows.Forms.Panel
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ChangePasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContactWITSMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents C4_ClockedsOutputTab As System.Windows.Forms.TabPage
    Friend WithEvents CO1EnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CO1GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CO1Phase2EndDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents CO1Phase2StartDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents CO1Phase1EndDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents CO1Phase1StartDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents CO1NumComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents CO1Phase1StateLabel As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents CO1Phase2StateLabel As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents SubDaily2Panel As System.Windows.Forms.Panel
    Friend WithEvents IndexEnterTimer As System.Windows.Forms.Timer
    Friend WithEvents CTabAdvancedButton As System.Windows.Forms.Button
    Friend WithEvents C4_PowerTab As System.Windows.Forms.TabPage
    Friend WithEvents C4_WiFiNFCTab As System.Windows.Forms.TabPage
    Friend WithEvents NFCGroupBox As System.Windows.Forms.GroupBox

End Class
