Partial Public Class ConfigureEditForm
    Inherits System.Windows.Forms.Form

    ' Configuration bytes this form edits: rate factors and channel types from 64, up to the
    ' per-channel option bytes 656..663.
    Friend Const CONFIGMEMORYSTART As Integer = 64
    Friend Const CONFIGMEMORYEND As Integer = 663
    ' Source entries per channel; also the width of the enable column (ChannelsPanel_Paint).
    Private Const MAXENTRIES As Integer = 50

    Private ReadOnly FORECOLOR_INPUT As Color = Color.Black
    Private ReadOnly BACKCOLOR_INPUT As Color = Color.PaleGreen
    Private ReadOnly FORECOLOR_SHADOW As Color = Color.Black
    Private ReadOnly BACKCOLOR_SHADOW As Color = Color.LightSkyBlue
    Private ReadOnly FORECOLOR_OTHER As Color = Color.Black
    Private ReadOnly BACKCOLOR_OTHER As Color = Color.Khaki

    ' Display names of the channel types, indexed by TTI.
    Private ReadOnly TypeText() As String = {
        "Disabled", "State alarm", "Index only", "CSO echo", "GSM cells", "Debug log",
        "Count", "Event", "Event (HR)",
        "Analog spot", "Analog average", "Analog summary",
        "Analog spot (HR)", "Analog average (HR)", "Analog summary (HR)",
        "Frequency", "State", "Shaft encoder", "Transient"}

    Private EnableUIEditing As Boolean
    Friend Expansion As Logger_C4_Protocol.C4S_EXP
    Private ShaftEncoderCapability As Boolean
    Private ShaftEncoderOnly As Boolean
    Private HasControlOutputs As Boolean
    Private FlowNamingBase As Short

    Private EnableLoggingCheckBoxes() As CheckBox
    Private SourceComboBoxes() As ComboBox
    Private NameTextBoxes() As TextBox
    Private RangeComboBoxes() As ComboBox
    Private TypeComboBoxes() As ComboBox
    Private RateComboBoxes() As ComboBox
    Private TypeWarningPictureBoxes() As PictureBox
    Private RateWarningPictureBoxes() As PictureBox
    Private ChannelSettingsPictureboxes() As PictureBox

    ' List index of each channel's source combo -> source byte (184+ch).
    Private SourceArray(7, MAXENTRIES) As Byte
    Private TypeWarnings(7) As String
    Private RateWarnings(7) As String
    Private CurrentTTI(7) As TTI
    ' Fastest common logging interval, seconds.
    Private TimeBase As Integer
    Private ChannelToEdit As Short

    ' Working copy of the configuration memory; written with WriteMemoryDiffs on Save.
    Friend ConfigMemory(3071) As Byte
    Friend ConfigNotepad As New NotepadClass

End Class
