Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ThresholdHigh2NormalPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents N4_Channels_A2Tab As System.Windows.Forms.TabPage
    Friend WithEvents Label197 As System.Windows.Forms.Label
    Friend WithEvents A2_Low_AlarmTimeLabel As System.Windows.Forms.Label
    Friend WithEvents A2_High_ThresholdNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents A2_NALow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents Label199 As System.Windows.Forms.Label
    Friend WithEvents A2_NALow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Label200 As System.Windows.Forms.Label
    Friend WithEvents A2_NALow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label201 As System.Windows.Forms.Label
    Friend WithEvents A2_NALow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label208 As System.Windows.Forms.Label
    Friend WithEvents A2_CurLow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents A2_CurLow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents A2_CurLow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A2_High_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A2_CurLow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A2_High_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A2_Low_ClearButton As System.Windows.Forms.Button
    Friend WithEvents A2_High_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents A2_Low_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents A2_High_ClearButton As System.Windows.Forms.Button
    Friend WithEvents A2_Low_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A2_CurHigh_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A2_Low_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A2_CurHigh_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A2_NAHigh_ClearButton As System.Windows.Forms.Button
    Friend WithEvents A2_CurHigh_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents A2_NAHigh_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents A2_CurHigh_ClearButton As System.Windows.Forms.Button
    Friend WithEvents A2_NAHigh_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A2_Low_ThresholdNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents A2_NAHigh_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label212 As System.Windows.Forms.Label
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents A2_High_AlarmTimeLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents N4_Channels_A3Tab As System.Windows.Forms.TabPage
    Friend WithEvents Label198 As System.Windows.Forms.Label
End Class
