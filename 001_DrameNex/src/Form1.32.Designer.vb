Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label228 As System.Windows.Forms.Label
    Friend WithEvents C1_NALow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label229 As System.Windows.Forms.Label
    Friend WithEvents C1_NALow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label230 As System.Windows.Forms.Label
    Friend WithEvents C1_CurLow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents C1_CurLow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C1_CurLow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C1_High_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C1_CurLow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C1_High_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C1_Low_ClearButton As System.Windows.Forms.Button
    Friend WithEvents C1_High_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C1_Low_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C1_High_ClearButton As System.Windows.Forms.Button
    Friend WithEvents C1_Low_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C1_CurHigh_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C1_Low_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C1_CurHigh_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C1_NAHigh_ClearButton As System.Windows.Forms.Button
    Friend WithEvents C1_CurHigh_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C1_NAHigh_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C1_CurHigh_ClearButton As System.Windows.Forms.Button
    Friend WithEvents C1_NAHigh_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C1_Low_ThresholdNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents C1_NAHigh_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label233 As System.Windows.Forms.Label
    Friend WithEvents PictureBox33 As System.Windows.Forms.PictureBox
    Friend WithEvents C1_High_AlarmTimeLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox34 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox35 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox36 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox37 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox38 As System.Windows.Forms.PictureBox
    Friend WithEvents N4_Channels_C2Tab As System.Windows.Forms.TabPage
    Friend WithEvents Label225 As System.Windows.Forms.Label
    Friend WithEvents C2_Low_AlarmTimeLabel As System.Windows.Forms.Label
    Friend WithEvents C2_High_ThresholdNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents C2_NALow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents Label234 As System.Windows.Forms.Label
    Friend WithEvents C2_NALow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Label235 As System.Windows.Forms.Label
    Friend WithEvents C2_NALow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label236 As System.Windows.Forms.Label
End Class
