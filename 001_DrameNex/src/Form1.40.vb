Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

    ''' <summary>
    ''' Controls added to this page become its children, so disposing the page disposes every
    ''' control placed on it as well.
    ''' </summary>
    Friend WithEvents N4_Channels_A1Tab As System.Windows.Forms.TabPage
    Friend WithEvents Label206 As System.Windows.Forms.Label
    ''' <summary>
    ''' Because the field is WithEvents, assigning a different Label to it moves any Handles-clause
    ''' handlers off the old instance and onto the new one, and assigning Nothing leaves them
    ''' attached to no control.
    ''' </summary>
    Friend WithEvents A1_Low_AlarmTimeLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Value is a Decimal that must stay between Minimum and Maximum; assigning a value outside
    ''' that range throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents A1_High_ThresholdNUD As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Six alarm groups (NALow, CurLow, Low, High, CurHigh, NAHigh) each declare the same four
    ''' controls: an enable check box, a dial-on-alarm check box, a status picture box and a clear
    ''' button. Only Low and High add an alarm time label and a threshold control.
    ''' </summary>
    Friend WithEvents A1_NALow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents Label207 As System.Windows.Forms.Label
    ''' <summary>
    ''' A PictureBox whose Image is Nothing draws only its background, so a status box with no image
    ''' set shows blank rather than failing.
    ''' </summary>
    Friend WithEvents A1_NALow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Label205 As System.Windows.Forms.Label
    Friend WithEvents A1_NALow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label204 As System.Windows.Forms.Label
    ''' <summary>
    ''' Setting Checked in code raises CheckedChanged just as an operator click does, so loading
    ''' saved settings runs the same handlers.
    ''' </summary>
    Friend WithEvents A1_NALow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label203 As System.Windows.Forms.Label
    ''' <summary>
    ''' While Enabled is False, operator clicks on a button do not raise Click.
    ''' </summary>
    Friend WithEvents A1_CurLow_ClearButton As System.Windows.Forms.Button
    Friend WithEvents A1_CurLow_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents A1_LiveLabel As System.Windows.Forms.Label
    Friend WithEvents A1_CurLow_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A1_High_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A1_CurLow_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A1_High_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A1_Low_ClearButton As System.Windows.Forms.Button
    Friend WithEvents A1_High_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents A1_Low_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents A1_High_ClearButton As System.Windows.Forms.Button
    Friend WithEvents A1_Low_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A1_CurHigh_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A1_Low_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A1_CurHigh_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A1_NAHigh_ClearButton As System.Windows.Forms.Button
    Friend WithEvents A1_CurHigh_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents A1_NAHigh_AlarmStatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents A1_CurHigh_ClearButton As System.Windows.Forms.Button
    Friend WithEvents A1_NAHigh_DialOnAlarmCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Nothing here keeps the low threshold below the high one; the two controls are independent.
    ''' </summary>
    Friend WithEvents A1_Low_ThresholdNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents A1_NAHigh_AlarmEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label210 As System.Windows.Forms.Label
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' This label pairs with A1_Low_AlarmTimeLabel. No other group declares a time label.
    ''' </summary>
    Friend WithEvents A1_High_AlarmTimeLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the status picture boxes above, the threshold picture boxes here carry no A1 prefix.
    ''' </summary>
    Friend WithEvents ThresholdCurrentlyLowPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ThresholdNormal2HighPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents ThresholdCurrentlyHighPictureBox As System.Windows.Forms.PictureBox
End Class
