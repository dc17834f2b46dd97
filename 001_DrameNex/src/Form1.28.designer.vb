Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Logger_ExtPwrLow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Logger_ExtPwrLow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Logger_ExtPwrLow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Logger_ExtPwr_LiveLabel As System.Windows.Forms.Label
    Friend WithEvents Label158 As System.Windows.Forms.Label
    Friend WithEvents Label163 As System.Windows.Forms.Label
    Friend WithEvents Label182 As System.Windows.Forms.Label
    Friend WithEvents Label183 As System.Windows.Forms.Label
    Friend WithEvents Label185 As System.Windows.Forms.Label
    Friend WithEvents Label186 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents ThresholdNormal2LowPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents ThresholdLow2NormalPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox

    Friend WithEvents EM_PVBattery_LiveLabel As System.Windows.Forms.Label
    Friend WithEvents EM_PVBattery_ThresholdNUD As System.Windows.Forms.NumericUpDown

    Friend WithEvents EM_PVBatteryNALow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents EM_PVBatteryNALow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents EM_PVBatteryNALow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents EM_PVBatteryNALow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox

    Friend WithEvents EM_PVBatteryLow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents EM_PVBatteryLow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents EM_PVBatteryLow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents EM_PVBatteryLow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox

    Friend WithEvents EM_ExtPwrNALow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents EM_ExtPwrNALow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents EM_ExtPwrNALow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents EM_ExtPwrNALow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox

    Friend WithEvents EM_ExtPwrLow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents EM_ExtPwrLow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents EM_ExtPwrLow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents EM_ExtPwrLow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents EM_ExtPwr_LiveLabel As System.Windows.Forms.Label
    Friend WithEvents Label162 As System.Windows.Forms.Label
    Friend WithEvents Label165 As System.Windows.Forms.Label
    Friend WithEvents Label166 As System.Windows.Forms.Label
    Friend WithEvents Label167 As System.Windows.Forms.Label
    Friend WithEvents Label168 As System.Windows.Forms.Label
    Friend WithEvents Label188 As System.Windows.Forms.Label
    Friend WithEvents Label189 As System.Windows.Forms.Label
    Friend WithEvents EM_ExtPwr_ThresholdNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label191 As System.Windows.Forms.Label

    Friend WithEvents EM_HLC_LiveLabel As System.Windows.Forms.Label
    Friend WithEvents Label194 As System.Windows.Forms.Label
End Class
