Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents A3_Low_AlarmTimeLabel As System.Windows.Forms.Label
    Friend WithEvents A3_High_ThresholdNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents A3_NALow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents Label213 As System.Windows.Forms.Label
    Friend WithEvents A3_NALow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Label214 As System.Windows.Forms.Label
    Friend WithEvents A3_NALow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label215 As System.Windows.Forms.Label
    Friend WithEvents A3_NALow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label216 As System.Windows.Forms.Label
    Friend WithEvents A3_CurLow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents A3_CurLow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents A3_CurLow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A3_High_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A3_CurLow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A3_High_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A3_Low_ClearButton As System.Windows.Forms.Button
    Friend WithEvents A3_High_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents A3_Low_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents A3_High_ClearButton As System.Windows.Forms.Button
    Friend WithEvents A3_Low_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A3_CurHigh_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A3_Low_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A3_CurHigh_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A3_NAHigh_ClearButton As System.Windows.Forms.Button
    Friend WithEvents A3_CurHigh_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents A3_NAHigh_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents A3_CurHigh_ClearButton As System.Windows.Forms.Button
    Friend WithEvents A3_NAHigh_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A3_Low_ThresholdNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents A3_NAHigh_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label219 As System.Windows.Forms.Label
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents A3_High_AlarmTimeLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox25 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox26 As System.Windows.Forms.PictureBox
    Friend WithEvents N4_Channels_A4Tab As System.Windows.Forms.TabPage
    Friend WithEvents Label211 As System.Windows.Forms.Label
    Friend WithEvents A4_Low_AlarmTimeLabel As System.Windows.Forms.Label
    Friend WithEvents A4_High_ThresholdNUD As System.Windows.Forms.NumericUpDown
End Class
