Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents C4_NALow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Label304 As System.Windows.Forms.Label
    Friend WithEvents C4_NALow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label305 As System.Windows.Forms.Label
    Friend WithEvents C4_NALow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label306 As System.Windows.Forms.Label
    Friend WithEvents C4_CurLow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents C4_CurLow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C4_CurLow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C4_High_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C4_CurLow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C4_High_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C4_Low_ClearButton As System.Windows.Forms.Button
    Friend WithEvents C4_High_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C4_Low_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C4_High_ClearButton As System.Windows.Forms.Button
    Friend WithEvents C4_Low_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C4_CurHigh_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C4_Low_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C4_CurHigh_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C4_NAHigh_ClearButton As System.Windows.Forms.Button
    Friend WithEvents C4_CurHigh_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C4_NAHigh_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C4_CurHigh_ClearButton As System.Windows.Forms.Button
    Friend WithEvents C4_NAHigh_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C4_Low_ThresholdNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents C4_NAHigh_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label307 As System.Windows.Forms.Label
    Friend WithEvents PictureBox63 As System.Windows.Forms.PictureBox
    Friend WithEvents C4_High_AlarmTimeLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox64 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox65 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox66 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox67 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox68 As System.Windows.Forms.PictureBox
    Friend WithEvents N4_Channels_DFTab As System.Windows.Forms.TabPage
    Friend WithEvents DF_StoredPointsLabel As System.Windows.Forms.Label
    Friend WithEvents Label284 As System.Windows.Forms.Label
    Friend WithEvents Label286 As System.Windows.Forms.Label
    Friend WithEvents Label292 As System.Windows.Forms.Label
    Friend WithEvents DF_Low_ThresholdUnitLabel As System.Windows.Forms.Label
    Friend WithEvents DF_High_ThresholdUnitLabel As System.Windows.Forms.Label
    Friend WithEvents Label299 As System.Windows.Forms.Label
    Friend WithEvents DF_RateComboBox As System.Windows.Forms.ComboBox
End Class
