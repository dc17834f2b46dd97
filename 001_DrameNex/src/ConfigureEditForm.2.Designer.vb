Partial Class ConfigureEditForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ChannelsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton1 As System.Windows.Forms.Button
    Friend WithEvents Ch1_EnableLoggingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch8_EnableLoggingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch7_EnableLoggingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch6_EnableLoggingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch5_EnableLoggingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch4_EnableLoggingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch3_EnableLoggingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch2_EnableLoggingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents EnableLoggingLabel As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ChanNumLabel As System.Windows.Forms.Label
    Friend WithEvents Ch1_SettingsPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents RateLabel As System.Windows.Forms.Label
    Friend WithEvents TypeLabel As System.Windows.Forms.Label
    Friend WithEvents RangeLabel As System.Windows.Forms.Label
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents SourceLabel As System.Windows.Forms.Label
    Friend WithEvents Ch8_SettingsPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch7_SettingsPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch6_SettingsPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch5_SettingsPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch4_SettingsPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch3_SettingsPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch2_SettingsPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch8_SourceComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch7_SourceComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch6_SourceComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch5_SourceComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch4_SourceComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch3_SourceComboBox As System.Windows.Forms.ComboBox

End Class
