Imports System.Reflection
Imports DrameNex.EventHandlerTypes

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

#Region " Constants "

    'SetClockButton captions; the button's Click handler selects its action by its text
    Private Const SETCLOCK As String = "Set Clock"
    Private Const ADJUSTCLOCK As String = "Adjust Clock"
    Private Const SETDAY As String = "Set Day"

    Private Const _LOGGING As String = "LOGGING"

    'Clocked output graph (the ON/OFF rows are COGRAPHHEIGHT apart) and test buttons
    Private Const COGRAPHHEIGHT As Integer = 36
    Private Const COON As String = "ON"
    Private Const COOFF As String = "OFF"

    'Pressure control status captions
    Private Const PC_LIVE As String = "Live"
    Private Const PC_LASTLOGGED As String = "Last logged"
    Private Const PC_CONTROLLING As String = "CONTROLLING"

    'N4 valve deadband and coefficient steps (one table count each)
    Private Const DEADBANDSCALER As Single = 1.664F
    Private Const COEFFICIENTSCALER As Single = 0.0065F

    Private Const LV_INDEX As String = "Index"

    'Pager SMS 1 holds this marker when LPP messages go by GPRS to server 1
    Private Const LPPGPRS As String = "GPRS"

    'N4 EM settings table (15) byte offsets
    Private Const SYNCMODE_55 As Integer = 55
    Private Const DATASENDHOUR_56 As Integer = 56
    Private Const DATASENDMINUTE_57 As Integer = 57
    Private Const DATASENDMODE_58 As Integer = 58
    Private Const RETRYTIMES_61 As Integer = 61
    Private Const RADIOONTIME_62 As Integer = 62
    Private Const REGULAR_COMMS_65 As Integer = 65
    Private Const DAILYMODEMRESET_66 As Integer = 66

    Private Const b00000001 As Byte = &H1
    Private Const b00000010 As Byte = &H2
    Private Const b00000100 As Byte = &H4
    Private Const b00001000 As Byte = &H8
    Private Const b00010000 As Byte = &H10
    Private Const b00011111 As Byte = &H1F
    Private Const b00100000 As Byte = &H20
    Private Const b00111111 As Byte = &H3F
    Private Const b01000000 As Byte = &H40
    Private Const b01100000 As Byte = &H60
    Private Const b01111111 As Byte = &H7F
    Private Const b10000000 As Byte = &H80
    Private Const b10000001 As Byte = &H81
    Private Const b10111111 As Byte = &HBF
    Private Const b11100000 As Byte = &HE0
    Private Const b11111101 As Byte = &HFD
    Private Const b11111110 As Byte = &HFE

    'N4 pressure control byte 18: averaging index in bits 4 to 6
    Private Const Bits4_6 As Byte = &H70

#End Region

#Region " Types "

    Private Enum IndicatorMode
        Blank
        Green
        Red
    End Enum

    'Queue priorities (CommsQueue_AddCommand: higher runs first)
    Private Enum CommPriority As Short
        WriteDataWithReceipt_UserRequest = 1
        WriteDataWithReceipt_KeepSerialOrder = 3
    End Enum

    'Options.InstallType values (Options.InitialiseOptions)
    Private Enum DrameNexInstallTypes As Integer
        NotSet = -1
        CurrentUser = 0
        AllUsers = 1
    End Enum

    'DrameNexHelp.FormInUse (Form1.27) is the shared Form1a.FormInUse flag
    Private NotInheritable Class DrameNexHelp
        Shared Property FormInUse As Boolean
            Get
                Return Form1a.FormInUse
            End Get
            Set(ByVal value As Boolean)
                Form1a.FormInUse = value
            End Set
        End Property
    End Class

    Private Declare Function SetForegroundWindow Lib "user32" (ByVal hWnd As IntPtr) As Boolean

#End Region

#Region " Fields "

    'Comms event dispatch: one handler per CommsEvent (built by BuildCommsEventHandlers)
    Private CommsEventHandlers As Func(Of Boolean)()

    'False only on the start-up-choice exit path (Form1_Load), where closing needs no checks
    Private FormClosingEnable As Boolean = True

    Private ConfigureDelegate As DropDelegateConfigure
    Private LoadLoggerInfoFileDelegate As DropDelegateLoadLoggerInfoFile

    Private GeoWatcher As System.Device.Location.GeoCoordinateWatcher

    'C4 general tab
    Private NpMainPromptLabels() As Label
    Private C4_LoggerClockAdjust As Short           'tenths of a second (bytes 699-700)
    Private C4_ShowClockAdjustDetails As Boolean
    Private C4_CommsSetupRead As Boolean
    Private LoggerDayOfWeek As Short

    'C4 clocked outputs
    Private CO1SavedTimes As SaveTimes
    Private CO2Savedtimes As SaveTimes
    Private HoveredCO1 As C4_ClockedOutputs
    Private HoveredCO2 As C4_ClockedOutputs
    Private CO1GraphBitmap As Bitmap
    Private CO1GraphGreyBitmap As Bitmap
    Private CO2GraphBitmap As Bitmap
    Private CO2GraphGreyBitmap As Bitmap

    'C4 alarms tab icon tooltips
    Private IconsHighToolTipIndex As Int16 = -1
    Private IconsLowToolTipIndex As Int16 = -1
    Private IconsExtraToolTipIndex As Int16 = -1
    Private IconsAdvancedToolTipIndex As Int16 = -1

    'C4 remote comms
    Private HoldBackRemoteDisablePrompt As Boolean

    'C4 pressure control
    Private C4_InletCrossLocation As Point
    Private C4_OutletCrossLocation As Point
    Private PCSLine01(), PCSLine02(), PCSLine03(), PCSLine04(), PCSLine05(), PCSLine06(), PCSLine07(), PCSLine08() As Point
    Private PCSLine09(), PCSLine10(), PCSLine11(), PCSLine12(), PCSLine13(), PCSLine14(), PCSLine15(), PCSLine16() As Point
    Private PCSLine17(), PCSLine18(), PCSLine19(), PCSLine20(), PCSLine21(), PCSLine22(), PCSLine23() As Point
    Private CPLiveFlowMidBand As Single
    Private ReservoirScaling As ScalingStruct
    Private OffsetKnown As Boolean
    Private WarningProfile As ProfileType

    'N4 general tab
    Private N4_LoggerClockRead As Boolean
    Private N4_EMClockRead As Boolean
    Private N4_EMClock As Date
    Private N4_EMClockOffset As TimeSpan

    'N4 channels tab: rows 0-8 = A1-A4, DF, C1-C4
    Private N4_ChannelsTab_TabPages() As TabPage
    Private N4_ChannelsTab_RangeTextBoxes() As TextBox
    Private N4_ChannelsTab_UnitComboBoxes() As ComboBox
    Private N4_ChannelsTab_LiveLabels() As Label
    Private N4_ChannelsTab_RateComboBoxes() As ComboBox
    Private N4_ChannelsTab_OffsetNUDs() As NumericUpDown
    Private N4_ChannelsTab_OffsetUnitLabels() As Label
    Private N4_ChannelsTab_High_ThresholdNUDs() As NumericUpDown
    Private N4_ChannelsTab_High_ThresholdUnitLabels() As Label
    Private N4_ChannelsTab_Low_ThresholdNUDs() As NumericUpDown
    Private N4_ChannelsTab_Low_ThresholdUnitLabels() As Label
    Private N4_ChannelsTab_AlarmEnableCheckBoxes(,) As CheckBox
    Private N4_ChannelsTab_AlarmStatusPictureBoxes(,) As PictureBox
    Private N4_ChannelsTab_ClearButtons(,) As Button
    Private N4_ChannelsTab_DialOnAlarmCheckBoxes(,) As CheckBox
    Private N4_ChannelsTab_High_AlarmTimeLabels() As Label
    Private N4_ChannelsTab_Low_AlarmTimeLabels() As Label

    'N4 digital alarms tab
    Private DigitalAlarmsTableNumber As Short
    Private DigitalAlarmsAllEnables As Byte
    Private DigitalAlarmsSaveEnables As Byte
    Private DigitalAlarmsSaveScanTime As Byte
    Private N4_DigitalAlarmsTab_AlarmEnableCheckBoxes() As CheckBox
    Private N4_DigitalAlarmsTab_LivePictureBoxes() As PictureBox
    Private N4_DigitalAlarmsTab_AlarmStatusPictureBoxes() As PictureBox
    Private N4_DigitalAlarmsTab_ClearButtons() As Button
    Private N4_DigitalAlarmsTab_DialOnAlarmCheckBoxes() As CheckBox
    Private N4_DigitalAlarmsTab_DialOnClearCheckBoxes() As CheckBox
    Private N4_DigitalAlarmsTab_FirstTimeLabels() As Label
    Private N4_DigitalAlarmsTab_LastTimeLabels() As Label

    'N4 power tab
    Private N4_PowerTab_Logger_AlarmEnableCheckBoxes() As CheckBox
    Private N4_PowerTab_Logger_AlarmStatusPictureBoxes() As PictureBox
    Private N4_PowerTab_Logger_ClearButtons() As Button
    Private N4_PowerTab_Logger_DialOnAlarmCheckBoxes() As CheckBox
    Private N4_PowerTab_EM_AlarmEnableCheckBoxes() As CheckBox
    Private N4_PowerTab_EM_AlarmStatusPictureBoxes() As PictureBox
    Private N4_PowerTab_EM_ClearButtons() As Button
    Private N4_PowerTab_EM_DialOnAlarmCheckBoxes() As CheckBox

    'N4 pressure control tab
    Private PressureControlTableNumber As Short
    Private N4_PressureControlTab_AlarmEnableCheckBoxes() As CheckBox
    Private N4_PressureControlTab_AlarmStatusPictureBoxes() As PictureBox
    Private N4_PressureControlTab_ClearButtons() As Button
    Private N4_PressureControlTab_DialOnAlarmCheckBoxes() As CheckBox
    Private N4_OutletCrossLocation As Point
    Private N4_PCSLine01(), N4_PCSLine02(), N4_PCSLine03(), N4_PCSLine04() As Point
    Private LastSwitchMinute As Integer
    Private LastIoFStartMinute As Integer
    Private LastIofEndMinute As Integer
    Private N4_WeekdayProfileMode As Boolean

#End Region

End Class
