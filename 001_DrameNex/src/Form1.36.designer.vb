Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents N4_InletValveDeadbandNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents N4_ExhaustValveCoefficientNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents N4_InletValveCoefficientNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label359 As System.Windows.Forms.Label
    Friend WithEvents Label360 As System.Windows.Forms.Label
    Friend WithEvents Label361 As System.Windows.Forms.Label
    Friend WithEvents Label362 As System.Windows.Forms.Label
    Friend WithEvents N4_PresCon_AlarmsTab As System.Windows.Forms.TabPage
    Friend WithEvents N4_StartStopControlButton As System.Windows.Forms.Button
    Friend WithEvents N4_ControlStatusLabel As System.Windows.Forms.Label
    Friend WithEvents Label377 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents NA_FTCLow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents NA_FTCLow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents NA_FTCLow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents NA_FTCLow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox50 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox52 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox53 As System.Windows.Forms.PictureBox
    Friend WithEvents NA_FTCHigh_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents NA_FTCHigh_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents NA_FTCHigh_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents NA_FTCHigh_ClearButton As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents InferenceOfFlow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents InferenceOfFlow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents InferenceOfFlow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents InferenceOfFlow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CurrentlyFTCLow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents CurrentlyFTCLow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents CurrentlyFTCLow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CurrentlyFTCLow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FTCLow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents FTCLow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents FTCLow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FTCLow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CurrentlyFTCHigh_ClearButton As System.Windows.Forms.Button
    Friend WithEvents CurrentlyFTCHigh_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents CurrentlyFTCHigh_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CurrentlyFTCHigh_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
End Class
