Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label155 As System.Windows.Forms.Label
    Friend WithEvents N4_EMProductLabel As System.Windows.Forms.Label
    Friend WithEvents N4_EMClockLabel As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents N4_MQTTBrokerUserNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents N4_MQTTBrokerPasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents SMSWakeupGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents N4_SMSAcceptNo2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents N4_SMSAcceptNo1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents N4_IMEITextBox As System.Windows.Forms.TextBox
    Friend WithEvents N4_EMUserIDNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents N4_EditMQTTPasswordButton As System.Windows.Forms.Button
    Friend WithEvents IPWakeupGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label156 As System.Windows.Forms.Label
    Friend WithEvents N4_IPWakeupPortTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label157 As System.Windows.Forms.Label
    Friend WithEvents N4_IPWakeupURLTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FirmwareUpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents N4_Dialout3WarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents N4_Dialout2WarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents N4_Dialout1WarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents N4_EMUserIDWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents N4_ValvePowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ResetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents N4_PowerTab_CellModGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents N4_PowerTab_LoggerGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Logger_ExtPwr_ThresholdNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label161 As System.Windows.Forms.Label
    Friend WithEvents Label164 As System.Windows.Forms.Label
    Friend WithEvents N4_DigitalAlarmsTab_Panel As System.Windows.Forms.Panel
    Friend WithEvents Label169 As System.Windows.Forms.Label
    Friend WithEvents Label176 As System.Windows.Forms.Label
    Friend WithEvents Label175 As System.Windows.Forms.Label
    Friend WithEvents Label174 As System.Windows.Forms.Label
    Friend WithEvents Label173 As System.Windows.Forms.Label
    Friend WithEvents Label172 As System.Windows.Forms.Label
    Friend WithEvents Label171 As System.Windows.Forms.Label
    Friend WithEvents Label170 As System.Windows.Forms.Label
    Friend WithEvents Ch1_NoLabel As System.Windows.Forms.Label
    Friend WithEvents Ch1_LastTimeLabel As System.Windows.Forms.Label
    Friend WithEvents Ch1_FirstTimeLabel As System.Windows.Forms.Label
    Friend WithEvents Ch1_DialOnClearCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch1_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch1_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch1_ClearButton As System.Windows.Forms.Button
    Friend WithEvents Label196 As System.Windows.Forms.Label
    Friend WithEvents Ch8_LastTimeLabel As System.Windows.Forms.Label

End Class
