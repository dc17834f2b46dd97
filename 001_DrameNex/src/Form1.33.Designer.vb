Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents C2_NALow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label237 As System.Windows.Forms.Label
    Friend WithEvents C2_CurLow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents C2_CurLow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C2_CurLow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C2_High_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C2_CurLow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C2_High_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C2_Low_ClearButton As System.Windows.Forms.Button
    Friend WithEvents C2_High_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C2_Low_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C2_High_ClearButton As System.Windows.Forms.Button
    Friend WithEvents C2_Low_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C2_CurHigh_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C2_Low_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C2_CurHigh_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C2_NAHigh_ClearButton As System.Windows.Forms.Button
    Friend WithEvents C2_CurHigh_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C2_NAHigh_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C2_CurHigh_ClearButton As System.Windows.Forms.Button
    Friend WithEvents C2_NAHigh_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C2_Low_ThresholdNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents C2_NAHigh_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label240 As System.Windows.Forms.Label
    Friend WithEvents PictureBox39 As System.Windows.Forms.PictureBox
    Friend WithEvents C2_High_AlarmTimeLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox40 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox41 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox42 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox43 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox44 As System.Windows.Forms.PictureBox
    Friend WithEvents N4_ChannelsTab_ListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label159 As System.Windows.Forms.Label
    Friend WithEvents A1_RateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents A1_RangeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents A1_UnitComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents N4_ReadDataButton As System.Windows.Forms.Button
End Class
