Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents A4_NALow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents Label220 As System.Windows.Forms.Label
    Friend WithEvents A4_NALow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Label221 As System.Windows.Forms.Label
    Friend WithEvents A4_NALow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label222 As System.Windows.Forms.Label
    Friend WithEvents A4_NALow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label223 As System.Windows.Forms.Label
    Friend WithEvents A4_CurLow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents A4_CurLow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents A4_CurLow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A4_High_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A4_CurLow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A4_High_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A4_Low_ClearButton As System.Windows.Forms.Button
    Friend WithEvents A4_High_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents A4_Low_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents A4_High_ClearButton As System.Windows.Forms.Button
    Friend WithEvents A4_Low_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A4_CurHigh_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A4_Low_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A4_CurHigh_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A4_NAHigh_ClearButton As System.Windows.Forms.Button
    Friend WithEvents A4_CurHigh_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents A4_NAHigh_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents A4_CurHigh_ClearButton As System.Windows.Forms.Button
    Friend WithEvents A4_NAHigh_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A4_Low_ThresholdNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents A4_NAHigh_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label226 As System.Windows.Forms.Label
    Friend WithEvents PictureBox27 As System.Windows.Forms.PictureBox
    Friend WithEvents A4_High_AlarmTimeLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox28 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox29 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox30 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox31 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox32 As System.Windows.Forms.PictureBox
    Friend WithEvents N4_Channels_C1Tab As System.Windows.Forms.TabPage
    Friend WithEvents Label218 As System.Windows.Forms.Label
    Friend WithEvents C1_Low_AlarmTimeLabel As System.Windows.Forms.Label
    Friend WithEvents C1_High_ThresholdNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents C1_NALow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents Label227 As System.Windows.Forms.Label
    Friend WithEvents C1_NALow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
End Class
