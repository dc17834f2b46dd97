Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents DF_RangeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DF_UnitComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label300 As System.Windows.Forms.Label
    Friend WithEvents DF_Low_AlarmTimeLabel As System.Windows.Forms.Label
    Friend WithEvents DF_High_ThresholdNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents DF_NALow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents Label308 As System.Windows.Forms.Label
    Friend WithEvents DF_NALow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Label309 As System.Windows.Forms.Label
    Friend WithEvents DF_NALow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label310 As System.Windows.Forms.Label
    Friend WithEvents DF_NALow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label311 As System.Windows.Forms.Label
    Friend WithEvents DF_CurLow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents DF_CurLow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents DF_LiveLabel As System.Windows.Forms.Label
    Friend WithEvents DF_CurLow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DF_High_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DF_CurLow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DF_High_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DF_Low_ClearButton As System.Windows.Forms.Button
    Friend WithEvents DF_High_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents DF_Low_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents DF_High_ClearButton As System.Windows.Forms.Button
    Friend WithEvents DF_Low_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DF_CurHigh_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DF_Low_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DF_CurHigh_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DF_NAHigh_ClearButton As System.Windows.Forms.Button
    Friend WithEvents DF_CurHigh_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents DF_NAHigh_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents DF_CurHigh_ClearButton As System.Windows.Forms.Button
    Friend WithEvents DF_NAHigh_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DF_Low_ThresholdNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents DF_NAHigh_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label313 As System.Windows.Forms.Label
    Friend WithEvents PictureBox57 As System.Windows.Forms.PictureBox
    Friend WithEvents DF_High_AlarmTimeLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox58 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox59 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox60 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox61 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox62 As System.Windows.Forms.PictureBox
End Class
