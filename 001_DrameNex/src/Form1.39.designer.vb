Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents C3_CurLow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C3_High_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C3_CurLow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C3_High_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C3_Low_ClearButton As System.Windows.Forms.Button
    Friend WithEvents C3_High_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C3_Low_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C3_High_ClearButton As System.Windows.Forms.Button
    Friend WithEvents C3_Low_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C3_CurHigh_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C3_Low_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C3_CurHigh_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C3_NAHigh_ClearButton As System.Windows.Forms.Button
    Friend WithEvents C3_CurHigh_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C3_NAHigh_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C3_CurHigh_ClearButton As System.Windows.Forms.Button
    Friend WithEvents C3_NAHigh_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C3_Low_ThresholdNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents C3_NAHigh_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label291 As System.Windows.Forms.Label
    Friend WithEvents PictureBox48 As System.Windows.Forms.PictureBox
    Friend WithEvents C3_High_AlarmTimeLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox49 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox51 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox54 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox55 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox56 As System.Windows.Forms.PictureBox
    Friend WithEvents N4_Channels_C4Tab As System.Windows.Forms.TabPage
    Friend WithEvents C4_StoredPointsLabel As System.Windows.Forms.Label
    Friend WithEvents Label294 As System.Windows.Forms.Label
    Friend WithEvents Label295 As System.Windows.Forms.Label
    Friend WithEvents Label296 As System.Windows.Forms.Label
    Friend WithEvents Label297 As System.Windows.Forms.Label
    Friend WithEvents C4_RateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents C4_RangeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents C4_UnitComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents C4_LiveLabel As System.Windows.Forms.Label
    Friend WithEvents C4_Low_ThresholdUnitLabel As System.Windows.Forms.Label
    Friend WithEvents C4_High_ThresholdUnitLabel As System.Windows.Forms.Label
    Friend WithEvents Label301 As System.Windows.Forms.Label
    Friend WithEvents C4_Low_AlarmTimeLabel As System.Windows.Forms.Label
    Friend WithEvents C4_High_ThresholdNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents C4_NALow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents Label303 As System.Windows.Forms.Label
End Class
