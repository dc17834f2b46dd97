Partial Class RS485_MODBUS_Form
    Inherits System.Windows.Forms.Form

    Friend WithEvents Sensor6ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Sensor7ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Sensor8ComboBox As System.Windows.Forms.ComboBox

    Friend WithEvents Command2ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Command3ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Command4ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Command5ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Command6ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Command7ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Command8ComboBox As System.Windows.Forms.ComboBox

    Friend WithEvents Address2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Address3TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Address4TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Address5TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Address6TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Address7TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Address8TextBox As System.Windows.Forms.TextBox
    Friend WithEvents DataType2ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DataType3ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DataType4ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DataType5ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DataType6ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DataType8ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DataType7ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Scale2ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Scale3ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Scale5ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Scale6ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Scale7ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Scale8ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Sample2ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Sample3ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Sample4ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Sample5ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Sample6ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Sample7ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Sample8ComboBox As System.Windows.Forms.ComboBox

    Friend WithEvents Index2CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Index3CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Index4CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Index5CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Index6CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Index7CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Index8CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Scale4ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SerialRate1ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Wakeup1CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Wakeup2CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SerialRate2ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
End Class
