Partial Class ConfigureEditForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Ch2_SourceComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch1_SourceComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch1_NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Ch1_TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch1_RateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch1_RangeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch8_RangeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch8_TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch8_RateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch8_NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Ch7_RangeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch7_TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch7_RateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch7_NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Ch6_RangeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch6_TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch6_RateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch6_NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Ch5_RangeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch5_TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch5_RateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch5_NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Ch4_RangeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch4_TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch4_RateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch4_NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Ch3_RangeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch3_TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch3_RateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch3_NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Ch2_RangeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Ch2_TypeComboBox As System.Windows.Forms.ComboBox
End Class
