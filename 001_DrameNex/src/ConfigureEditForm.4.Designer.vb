Partial Class ConfigureEditForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Ch2_RateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch2_NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GeneralGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GeneralSettingsPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents Ch8_TypeWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch7_TypeWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch6_TypeWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch5_TypeWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch4_TypeWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch3_TypeWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch2_TypeWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch1_TypeWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch8_RateWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch7_RateWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch6_RateWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch5_RateWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch4_RateWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch3_RateWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ch2_RateWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents KeyInputLabel As System.Windows.Forms.Label
    Friend WithEvents KeyShadowLabel As System.Windows.Forms.Label
    Friend WithEvents KeyOtherLabel As System.Windows.Forms.Label
    Friend WithEvents SettingsContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScalingAndNotepadStructureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyPanel As System.Windows.Forms.Panel
    Friend WithEvents HighResCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch1_RateWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ChannelsPanel As System.Windows.Forms.Panel
    Friend WithEvents ControlOutputsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MemoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RS485MODBUSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowChangesButton As System.Windows.Forms.Button
    Friend WithEvents TimebaseLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ShaftEncoderSamplingIntervalPanel As System.Windows.Forms.Panel
    Friend WithEvents ShaftEncoderSamplingIntervalComboBox As System.Windows.Forms.ComboBox
End Class
