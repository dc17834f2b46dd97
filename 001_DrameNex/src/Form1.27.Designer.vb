Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Ch2_FirstTimeLabel As System.Windows.Forms.Label
    Friend WithEvents Ch2_DialOnClearCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch2_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch2_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch2_ClearButton As System.Windows.Forms.Button
    Friend WithEvents Label177 As System.Windows.Forms.Label
    Friend WithEvents Label180 As System.Windows.Forms.Label
    Friend WithEvents N4_ScanTimeNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label179 As System.Windows.Forms.Label
    Friend WithEvents Ch1_LivePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch8_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch7_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch6_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch5_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch4_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch3_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch2_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch1_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch8_LivePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch7_LivePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch6_LivePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch5_LivePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch4_LivePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch3_LivePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch2_LivePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Logger_Battery_LiveLabel As System.Windows.Forms.Label
    Friend WithEvents Logger_Battery_ThresholdNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents Logger_Watchdog_ClearButton As System.Windows.Forms.Button
    Friend WithEvents Logger_Watchdog_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Logger_Watchdog_DialOnALarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Logger_Watchdog_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Logger_BatteryNALow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents Logger_BatteryNALow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Logger_BatteryNALow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Logger_BatteryNALow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Logger_BatteryLow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents Logger_BatteryLow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Logger_BatteryLow_DialOnALarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Logger_BatteryLow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Logger_ExtPwrNALow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents Logger_ExtPwrNALow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Logger_ExtPwrNALow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Logger_ExtPwrNALow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Logger_ExtPwrLow_ClearButton As System.Windows.Forms.Button
End Class
