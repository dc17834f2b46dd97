Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Ch8_FirstTimeLabel As System.Windows.Forms.Label
    Friend WithEvents Ch8_DialOnClearCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch8_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch8_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch8_ClearButton As System.Windows.Forms.Button
    Friend WithEvents Label193 As System.Windows.Forms.Label
    Friend WithEvents Ch7_LastTimeLabel As System.Windows.Forms.Label
    Friend WithEvents Ch7_FirstTimeLabel As System.Windows.Forms.Label
    Friend WithEvents Ch7_DialOnClearCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch7_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch7_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch7_ClearButton As System.Windows.Forms.Button
    Friend WithEvents Label190 As System.Windows.Forms.Label
    Friend WithEvents Ch6_LastTimeLabel As System.Windows.Forms.Label
    Friend WithEvents Ch6_FirstTimeLabel As System.Windows.Forms.Label
    Friend WithEvents Ch6_DialOnClearCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch6_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch6_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch6_ClearButton As System.Windows.Forms.Button
    Friend WithEvents Label187 As System.Windows.Forms.Label
    Friend WithEvents Ch5_LastTimeLabel As System.Windows.Forms.Label
    Friend WithEvents Ch5_FirstTimeLabel As System.Windows.Forms.Label
    Friend WithEvents Ch5_DialOnClearCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch5_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch5_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch5_ClearButton As System.Windows.Forms.Button
    Friend WithEvents Label184 As System.Windows.Forms.Label
    Friend WithEvents Ch4_LastTimeLabel As System.Windows.Forms.Label
    Friend WithEvents Ch4_FirstTimeLabel As System.Windows.Forms.Label
    Friend WithEvents Ch4_DialOnClearCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch4_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch4_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch4_ClearButton As System.Windows.Forms.Button
    Friend WithEvents Label181 As System.Windows.Forms.Label
    Friend WithEvents Ch3_LastTimeLabel As System.Windows.Forms.Label
    Friend WithEvents Ch3_FirstTimeLabel As System.Windows.Forms.Label
    Friend WithEvents Ch3_DialOnClearCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch3_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch3_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch3_ClearButton As System.Windows.Forms.Button
    Friend WithEvents Label178 As System.Windows.Forms.Label
    Friend WithEvents Ch2_LastTimeLabel As System.Windows.Forms.Label
End Class
