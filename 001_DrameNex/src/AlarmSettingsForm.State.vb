Partial Public Class AlarmSettingsForm
    Inherits System.Windows.Forms.Form

    ' Set by the caller before ShowDialog (Form1.16.vb).
    Friend Channel As Short
    Private ChannelScaling As ScalingStruct

    Private ExistingThresholdEnables As Byte
    Private ExistingThresholdHighValue As Decimal
    Private ExistingThresholdLowValue As Decimal
    Private ExistingProfileEnables As Byte
    Private ProfileAddress As UShort
    Private ExistingSendOptions As Byte
    Private ExistingRawProfileOffset As Integer
    Private ExistingRawDeadband As Integer
    Private NewRawDeadband As Integer
    Private ExistingProfileValue As Decimal
    Private NewProfileValue As Decimal
    Private ExistingDSTProfileShift As Byte
    Private CSOSpill2Invert As Single
    Private ProfileAddresses(16) As UInt16
    Private ProfileSizes(16) As UInt16
    Private ProfileMemorySizes(16) As UInt16

    ' Colours of a control whose value differs from the one read from the logger.
    Private ReadOnly CHANGEDFORECOLOR As Color = Color.Blue
    Private ReadOnly CHANGEDBACKCOLOR As Color = Color.LightYellow

End Class
