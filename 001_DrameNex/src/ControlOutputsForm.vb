' Declares the controls and state of a Windows Forms dialog that configures three numbered outputs
' across eight channels. The controls are one mode combo box per output, an eight-by-three grid of
' sensor power check boxes, warm-up NumericUpDowns, a divert combo box and OK and Cancel buttons.
' Configuration data (a byte buffer, channel types and names, an expansion value) sits in Friend
' fields that any code in the assembly can set before or while the form is used. Private
' per-output check box arrays and warning strings group controls by output number; they start as
' Nothing and must be assigned before they are indexed.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ControlOutputsForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls with Handles clauses, and assigning a new
    ''' control to a field moves those handlers to it; Friend exposes each field to the rest of the
    ''' assembly.
    ''' </summary>
    Friend WithEvents Output2Label As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Eight name labels, one per channel number 1 to 8, the same count as the ChannelNames array
    ''' below.
    ''' </summary>
    Friend WithEvents Ch1_NameLabel As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Ch2_NameLabel As System.Windows.Forms.Label
    Friend WithEvents Ch3_NameLabel As System.Windows.Forms.Label
    Friend WithEvents Ch4_NameLabel As System.Windows.Forms.Label
    Friend WithEvents Ch5_NameLabel As System.Windows.Forms.Label
    Friend WithEvents Ch6_NameLabel As System.Windows.Forms.Label
    Friend WithEvents Ch7_NameLabel As System.Windows.Forms.Label
    Friend WithEvents Ch8_NameLabel As System.Windows.Forms.Label
    Friend WithEvents Mode1ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Mode2ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Mode3ComboBox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' As NumericUpDown controls, the sample and encoder warm-up fields only accept values between
    ''' each control's Minimum and Maximum.
    ''' </summary>
    Friend WithEvents SampleWarmUp1NUD As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' The sensor power check boxes form a grid of eight channels by three outputs, 24 fields in
    ''' all, named ChN_OpM with N the channel and M the output.
    ''' </summary>
    Friend WithEvents Ch1_Op1_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch2_Op1_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch3_Op1_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch4_Op1_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch5_Op1_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch6_Op1_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch7_Op1_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch8_Op1_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch1_Op2_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch2_Op2_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch3_Op2_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch4_Op2_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch5_Op2_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch6_Op2_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch7_Op2_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch8_Op2_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch1_Op3_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch2_Op3_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch3_Op3_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch4_Op3_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch5_Op3_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch6_Op3_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch7_Op3_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ch8_Op3_SensorPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SampleWarmUp2NUD As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Named CancelButton1 because a field called CancelButton would shadow the inherited
    ''' Form.CancelButton property.
    ''' </summary>
    Friend WithEvents CancelButton1 As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents DivertComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Output1Panel As System.Windows.Forms.Panel
    Friend WithEvents Sample1Panel As System.Windows.Forms.Panel
    Friend WithEvents Output1Label As System.Windows.Forms.Label
    Friend WithEvents Output2Panel As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' These short type names resolve to the same System.Windows.Forms types as the fully qualified
    ''' ones above through a project-level import, as the file itself has no Imports statement.
    ''' </summary>
    Friend WithEvents EncoderInterface2Panel As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents EncoderWarmUp2NUD As NumericUpDown
    Friend WithEvents Label11 As Label
    Friend WithEvents EncoderWarmUp1NUD As NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label

    ''' <summary>
    ''' Friend, so any code in the same assembly can read or replace these four fields. ConfigMemory
    ''' is Nothing until it is assigned; ChannelTypes and ChannelNames hold eight entries.
    ''' </summary>
    Friend ConfigMemory() As Byte
    Friend Expansion As Logger_C4_Protocol.C4S_EXP
    ''' <summary>
    ''' A declared bound of 7 gives indices 0 to 7; both arrays exist from construction, with every
    ''' name starting as Nothing and every type at the default ChType value.
    ''' </summary>
    Friend ChannelTypes(7) As Logger_C4_Protocol.ChType
    Friend ChannelNames(7) As String

    ''' <summary>
    ''' Starts False, the default for a Boolean field.
    ''' </summary>
    Friend OKButtonAsSave As Boolean

    ''' <summary>
    ''' Declared without a bound, so Nothing until an array is assigned.
    ''' </summary>
    Private OutputModes() As String

    Private Diverts() As String
    Private CurrentDivert As Divert

    Private EncoderInterfacePossible As Boolean
    ''' <summary>
    ''' Nothing until an array is assigned, like the check box arrays below; indexing it earlier
    ''' throws NullReferenceException.
    ''' </summary>
    Private NameLabels() As System.Windows.Forms.Label

    ''' <summary>
    ''' Output 1 group: sensor power, low alarm and high alarm check box arrays, plus a warning
    ''' string that is Nothing until set.
    ''' </summary>
    Private Op1_SensorPowerCheckBoxes() As System.Windows.Forms.CheckBox
    Private Op1_LowAlarmCheckBoxes() As System.Windows.Forms.CheckBox
    Private Op1_HighAlarmCheckBoxes() As System.Windows.Forms.CheckBox
    Private Output1WarningMessage As String

    ''' <summary>
    ''' The same grouping for output 2.
    ''' </summary>
    Private Op2_SensorPowerCheckBoxes() As System.Windows.Forms.CheckBox
    Private Op2_LowAlarmCheckBoxes() As System.Windows.Forms.CheckBox
    Private Op2_HighAlarmCheckBoxes() As System.Windows.Forms.CheckBox
    Private Output2WarningMessage As String

    ''' <summary>
    ''' The same grouping for output 3.
    ''' </summary>
    Private Op3_SensorPowerCheckBoxes() As System.Windows.Forms.CheckBox
    Private Op3_LowAlarmCheckBoxes() As System.Windows.Forms.CheckBox
    Private Op3_HighAlarmCheckBoxes() As System.Windows.Forms.CheckBox
    Private Output3WarningMessage As String

End Class
