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

    'Comms event dispatch (FormProcessPacketReceivedEvents): every CommsEvent mapped to its
    'CommsEventHandler_<name> function, or to CommsEventHandler_None where there is none
    Private ReadOnly CommsEventHandlers As Dictionary(Of CommsEvent, Func(Of Boolean)) = BuildCommsEventHandlers()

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
    Private CO1GraphBitmap As Bitmap = DrawCOGraphBitmap(SystemColors.ControlText)
    Private CO1GraphGreyBitmap As Bitmap = DrawCOGraphBitmap(SystemColors.GrayText)
    Private CO2GraphBitmap As Bitmap = DrawCOGraphBitmap(SystemColors.ControlText)
    Private CO2GraphGreyBitmap As Bitmap = DrawCOGraphBitmap(SystemColors.GrayText)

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

#Region " Helpers "

    Private Function BuildCommsEventHandlers() As Dictionary(Of CommsEvent, Func(Of Boolean))
        Const flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase
        Dim table As New Dictionary(Of CommsEvent, Func(Of Boolean))
        Dim none As MethodInfo = GetType(Form1).GetMethod("CommsEventHandler_None", flags)
        For Each ce As CommsEvent In [Enum].GetValues(GetType(CommsEvent))
            Dim handler As MethodInfo = GetType(Form1).GetMethod("CommsEventHandler_" & ce.ToString(), flags, Nothing, Type.EmptyTypes, Nothing)
            If handler Is Nothing OrElse handler.ReturnType IsNot GetType(Boolean) Then handler = none
            table(ce) = CType([Delegate].CreateDelegate(GetType(Func(Of Boolean)), Me, handler), Func(Of Boolean))
        Next
        Return table
    End Function

    'Background of a clocked output graph (picture box size 515 x 62): the 24-hour time axis under
    'the OFF row, COGRAPHWIDTH wide from COGRAPHLEFT. The paint handlers draw the rest on top.
    Private Function DrawCOGraphBitmap(ByVal axiscolour As Color) As Bitmap
        Dim bmp As New Bitmap(515, 62)
        Dim y As Integer = 5 + COGRAPHHEIGHT + 4
        Using g As Graphics = Graphics.FromImage(bmp), pen As New Pen(axiscolour), brush As New SolidBrush(axiscolour), font As New Font("Microsoft Sans Serif", 6.75F)
            g.DrawLine(pen, COGRAPHLEFT, y, COGRAPHLEFT + COGRAPHWIDTH, y)
            For hour As Integer = 0 To 24
                Dim x As Integer = COGRAPHLEFT + COGRAPHWIDTH * hour \ 24
                g.DrawLine(pen, x, y, x, y + CInt(IIf(hour Mod 6 = 0, 4, 2)))
                If hour Mod 3 = 0 Then
                    Dim s As String = hour.ToString("00")
                    g.DrawString(s, font, brush, x - g.MeasureString(s, font).Width / 2, y + 3)
                End If
            Next
        End Using
        Return bmp
    End Function

    'Alarm indicator picture boxes show their colour through the transparent indicator image
    Private Sub SetIndicator(ByVal pb As PictureBox, ByVal mode As IndicatorMode)
        Select Case mode
            Case IndicatorMode.Red : pb.BackColor = Color.Red
            Case IndicatorMode.Green : pb.BackColor = Color.LimeGreen
            Case Else : pb.BackColor = Color.Transparent
        End Select
    End Sub

    'Copies the list (column headers, then one line per row) to the clipboard, tab separated
    Private Sub CopyLVtoClipboard(ByVal lv As ListView)
        Dim sb As New System.Text.StringBuilder
        Dim cells As New List(Of String)
        For Each col As ColumnHeader In lv.Columns
            cells.Add(col.Text)
        Next
        sb.AppendLine(String.Join(vbTab, cells))
        For Each item As ListViewItem In lv.Items
            cells.Clear()
            For Each subitem As ListViewItem.ListViewSubItem In item.SubItems
                cells.Add(subitem.Text.Trim)
            Next
            sb.AppendLine(String.Join(vbTab, cells))
        Next
        Clipboard.SetText(sb.ToString)
    End Sub

    'e.g. 45 -> "45s", 120 -> "2m 00s", 3725 -> "1h 02m 05s"
    Private Function TimeAsHourMinSec(ByVal seconds As Double) As String
        Dim ts As TimeSpan = TimeSpan.FromSeconds(seconds)
        Dim secs As String = (ts.Seconds + ts.Milliseconds / 1000.0).ToString(CStr(IIf(ts.TotalMinutes >= 1, "00.#", "0.#"))) & "s"
        If ts.TotalHours >= 1 Then Return Math.Floor(ts.TotalHours) & "h " & ts.Minutes.ToString("00") & "m " & secs
        If ts.TotalMinutes >= 1 Then Return ts.Minutes & "m " & secs
        Return secs
    End Function

    'Logger day numbers: 0 = Sunday .. 6 = Saturday
    Private Function DayOfWeekToString(ByVal day As Integer) As String
        Return CType(day, DayOfWeek).ToString()
    End Function

    'Day of the month as an ordinal: 1st, 2nd, 3rd, 4th ... 21st ... 31st
    Private Function DayOfMonthToString(ByVal day As Integer) As String
        Select Case If(day Mod 100 >= 11 And day Mod 100 <= 13, 0, day Mod 10)
            Case 1 : Return day & "st"
            Case 2 : Return day & "nd"
            Case 3 : Return day & "rd"
            Case Else : Return day & "th"
        End Select
    End Function

    'The digits of an index reading as a number, ignoring separators, decimal point and spaces
    Private Function OnlySignificantDigits(ByVal text As String) As UInt32
        Dim digits As String = New String(text.Where(Function(c) Char.IsDigit(c)).ToArray())
        If digits.Length > 9 Then digits = digits.Substring(digits.Length - 9)
        If digits = "" Then Return 0UI
        Return CUInt(digits)
    End Function

    'Position of text in list (0 when absent, so the first entry is the default)
    Private Function GetIndexFromText(ByVal text As String, ByVal list() As String) As Integer
        Return Math.Max(0, Array.IndexOf(list, text))
    End Function

    'True when the graph program set in Options is installed
    Private Function CheckGraphProgram() As Boolean
        Return CurrentOptions.GraphProgramFile <> "" AndAlso My.Computer.FileSystem.FileExists(CurrentOptions.GraphProgramFile)
    End Function

    Private Sub RunGraphProgram(ByVal argument As String)
        If Not CheckGraphProgram() Then Exit Sub
        Try
            Process.Start(CurrentOptions.GraphProgramFile, CStr(IIf(argument = "", "", """" & argument & """")))
        Catch ex As Exception
            MsgBox("Unable to start " & CurrentOptions.GraphProgramFile & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

End Class
