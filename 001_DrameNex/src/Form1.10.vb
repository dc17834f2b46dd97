' Turns edits on one form's controls into changes in a byte table, draws the pressure-control
' diagram, and drives the channels tab. Each configuration handler edits a byte field of
' N4_Tables(15) in place, then passes the same table, offset and byte count to N4_CQAddWrite. The
' pressure-control pens are created in Load_xx_PressureControlTab and disposed in
' Close_xx_PressureControlTab, so drawing has to happen between those two calls. For the channels
' tab, Clear_C4_ChannelsTab resets the controls and state, ReadParametersFor_C4_ChannelsTab queues
' device reads ending with a ChannelsTabAll command, and C4_ChannelsTab_C4_CTabAll then decides
' whether any channels are shown.
Partial Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can attach the handlers that write these
    ''' controls' values into table 15.
    ''' </summary>
    Friend WithEvents N4_DataOnAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents N4_RepeatIntervalNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents N4_NumberOfRepeatsNUD As System.Windows.Forms.NumericUpDown

#Region "NxGPS_EDM1d_Config"

    ''' <summary>
    ''' The Enabled guard means that while the control is disabled, changing it from code neither
    ''' edits the table nor queues a write.
    ''' </summary>
    Private Sub N4_DataOnAlarmCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_DataOnAlarmCheckBox.CheckedChanged
        If N4_DataOnAlarmCheckBox.Enabled Then
            Dim alarmTable As Byte() = N4_Tables(15)
            ' Bit 2 = Enable repeat data send when any Alarmlevel is active
            alarmTable(65) = (alarmTable(65) And Not CByte(4)) Or IIf(N4_DataOnAlarmCheckBox.Checked, CByte(4), 0)
            N4_CQAddWrite(15, 65, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub N4_NumberOfRepeatsNUD_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_NumberOfRepeatsNUD.ValueChanged
        If N4_NumberOfRepeatsNUD.Enabled Then
            ' Byte 61 takes the spin-box value directly, and byte 62 below does the same; only the
            ' one changed byte is queued.
            N4_Tables(15)(61) = N4_NumberOfRepeatsNUD.Value
            N4_CQAddWrite(15, 61, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub N4_RepeatIntervalNUD_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_RepeatIntervalNUD.ValueChanged
        If N4_RepeatIntervalNUD.Enabled Then
            N4_Tables(15)(62) = N4_RepeatIntervalNUD.Value
            N4_CQAddWrite(15, 62, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    ''' <summary>
    ''' Turns an interval count into a display label: minute counts that divide 60, or hour counts
    ''' that divide 24. Any other count returns an empty string, e.g. (15, True) gives "15 mins" and
    ''' (5, False) gives "".
    ''' </summary>
    Private Function N4_GetICB(ByVal interval As Short, ByVal usemins As Boolean) As String

        If usemins Then
            Select Case interval
                Case 1 : Return "1 min"
                Case 2 : Return "2 mins"
                Case 3 : Return "3 mins"
                Case 4 : Return "4 mins"
                Case 5 : Return "5 mins"
                Case 6 : Return "6 mins"
                Case 10 : Return "10 mins"
                Case 12 : Return "12 mins"
                Case 15 : Return "15 mins"
                Case 20 : Return "20 mins"
                Case 30 : Return "30 mins"
            End Select
        Else
            Select Case interval
                Case 1 : Return "Hour"
                Case 2 : Return "2 hours"
                Case 3 : Return "3 hours"
                Case 4 : Return "4 hours"
                Case 6 : Return "6 hours"
                Case 8 : Return "8 hours"
                Case 12 : Return "12 hours"
            End Select
        End If
        ' Reached for any interval not listed in the chosen Select Case.
        Return ""
    End Function

    Private Sub N4_APNURLTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_APNServerTextBox.TextChanged
        ' Only writes when table 15 has been loaded and the box is enabled. Fields in table 15 lie
        ' end to end: APN server 69 to 100, user name 101 to 116, password 117 to 132, so each
        ' offset and width pair must stay in step with its neighbours.
        If N4_Tables(15) Is Nothing = False AndAlso N4_APNServerTextBox.Enabled Then
            ' PadRight fills short text with NUL characters up to the field width, so a shortened
            ' entry leaves no old characters behind; e.g. "abc" becomes abc plus 29 NULs.
            StringToArray(N4_APNServerTextBox.Text.PadRight(32, CChar(vbNullChar)), N4_Tables(15), 69)
            N4_CQAddWrite(15, 69, 32, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub N4_APNUserNameTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_APNUserNameTextBox.TextChanged
        If N4_Tables(15) Is Nothing = False AndAlso N4_APNUserNameTextBox.Enabled Then
            StringToArray(N4_APNUserNameTextBox.Text.PadRight(16, CChar(vbNullChar)), N4_Tables(15), 101)
            N4_CQAddWrite(15, 101, 16, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub N4_APNPasswordTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_APNPasswordTextBox.TextChanged
        If N4_Tables(15) Is Nothing = False AndAlso N4_APNPasswordTextBox.Enabled Then
            StringToArray(N4_APNPasswordTextBox.Text.PadRight(16, CChar(vbNullChar)), N4_Tables(15), 117)
            N4_CQAddWrite(15, 117, 16, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub Digits_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles N4_MQTTBrokerPortTextBox.KeyPress, N4_IPWakeupPortTextBox.KeyPress
        ' Allows control characters below space (such as Backspace) and the digits 0 to 9. Setting
        ' Handled to True drops any other key, so "a" never reaches the port boxes.
        e.Handled = ((CStr(e.KeyChar) < " ") Or (CStr(e.KeyChar) >= "0" And CStr(e.KeyChar) <= "9")) = False
    End Sub

    Private Sub N4_MAOCheckBox_CheckedChanged(ByVal sender As System.Windows.Forms.CheckBox, ByVal e As System.EventArgs) Handles N4_MAOCheckBox.CheckedChanged
        Dim alarmTable As Byte() = N4_Tables(15)
        ' Bit 3 (value 8) of byte 65, set with the same clear-then-or pattern; e.g. 44 unchecked
        ' gives (44 And Not 8) = 36.
        If alarmTable IsNot Nothing And sender.Enabled Then
            alarmTable(65) = (alarmTable(65) And Not CByte(8)) Or IIf(N4_MAOCheckBox.Checked, CByte(8), 0)
            N4_CQAddWrite(15, 65, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub N4_DailyModemResetCheckBox_CheckedChanged(ByVal sender As System.Windows.Forms.CheckBox, ByVal e As System.EventArgs) Handles N4_DailyModemResetCheckBox.CheckedChanged
        Dim alarmTable As Byte() = N4_Tables(15)
        If alarmTable IsNot Nothing And sender.Enabled Then
            ' This flag is in byte 66, not 65, as bit 2 (value 4).
            alarmTable(66) = (alarmTable(66) And Not CByte(4)) Or IIf(N4_DailyModemResetCheckBox.Checked, CByte(4), 0)
            N4_CQAddWrite(15, 66, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub N4_MQTTBrokerURLTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_MQTTBrokerURLTextBox.TextChanged
        If N4_Tables(15) Is Nothing = False AndAlso N4_MQTTBrokerURLTextBox.Enabled Then
            ' The MQTT fields follow on from the APN fields: broker URL 133 to 172 (40 bytes),
            ' then the port at 173 (5 bytes), user name at 178 and password at 194.
            StringToArray(N4_MQTTBrokerURLTextBox.Text.PadRight(40, CChar(vbNullChar)), N4_Tables(15), 133)
            N4_CQAddWrite(15, 133, 40, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub N4_MQTTBrokerPortTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_MQTTBrokerPortTextBox.TextChanged
        If N4_Tables(15) Is Nothing = False AndAlso N4_MQTTBrokerPortTextBox.Enabled Then
            ' A port is stored as up to five digit characters padded with NULs, not as a number;
            ' Digits_KeyPress limits typing to digits.
            StringToArray(N4_MQTTBrokerPortTextBox.Text.PadRight(5, CChar(vbNullChar)), N4_Tables(15), 173)
            N4_CQAddWrite(15, 173, 5, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub N4_MQTTBrokerUserNameTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_MQTTBrokerUserNameTextBox.TextChanged
        If N4_Tables(15) Is Nothing = False AndAlso N4_MQTTBrokerUserNameTextBox.Enabled Then
            StringToArray(N4_MQTTBrokerUserNameTextBox.Text.PadRight(16, CChar(vbNullChar)), N4_Tables(15), 178)
            N4_CQAddWrite(15, 178, 16, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub N4_MQTTBrokerPasswordTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_MQTTBrokerPasswordTextBox.TextChanged
        If N4_Tables(15) Is Nothing = False AndAlso N4_MQTTBrokerPasswordTextBox.Enabled Then
            StringToArray(N4_MQTTBrokerPasswordTextBox.Text.PadRight(16, CChar(vbNullChar)), N4_Tables(15), 194)
            N4_CQAddWrite(15, 194, 16, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub N4_EditMQTTPasswordButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_EditMQTTPasswordButton.Click
        ' DefaultButton2 makes No the default answer.
        If MsgBox("Any change to the password requires that all characters are re-entered." & vbCrLf & vbCrLf & "Edit password?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            ' Enabled is set before the text is cleared, so clearing raises TextChanged with the
            ' guard passing. That writes 16 NULs at offset 194 and queues them, which is why every
            ' character must be re-entered.
            N4_MQTTBrokerPasswordTextBox.Enabled = True
            N4_MQTTBrokerPasswordTextBox.Text = ""
            N4_MQTTBrokerPasswordTextBox.Focus()
            ' The button stays disabled after use, so the prompt appears only once until something
            ' else enables it again.
            N4_EditMQTTPasswordButton.Enabled = False
        End If
    End Sub

    Private Sub N4_SMSWakeupEnableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_SMSWakeupEnableCheckBox.CheckedChanged
        Dim alarmTable As Byte() = N4_Tables(15)
        If alarmTable IsNot Nothing And sender.Enabled Then
            ' Bit 4 (value 16) of byte 65.
            alarmTable(65) = (alarmTable(65) And Not CByte(16)) Or IIf(N4_SMSWakeupEnableCheckBox.Checked, CByte(16), 0)
            N4_CQAddWrite(15, 65, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub N4_SMSAcceptNo1TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_SMSAcceptNo1TextBox.TextChanged
        If N4_Tables(15) Is Nothing = False AndAlso N4_SMSAcceptNo1TextBox.Enabled Then
            ' Two 16-byte SMS number fields lie back to back at 215 and 231.
            StringToArray(N4_SMSAcceptNo1TextBox.Text.PadRight(16, CChar(vbNullChar)), N4_Tables(15), 215)
            N4_CQAddWrite(15, 215, 16, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub N4_SMSAcceptNo2TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_SMSAcceptNo2TextBox.TextChanged
        If N4_Tables(15) Is Nothing = False AndAlso N4_SMSAcceptNo2TextBox.Enabled Then
            StringToArray(N4_SMSAcceptNo2TextBox.Text.PadRight(16, CChar(vbNullChar)), N4_Tables(15), 231)
            N4_CQAddWrite(15, 231, 16, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub N4_IPWakeupEnableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_IPWakeupEnableCheckBox.CheckedChanged
        Dim alarmTable As Byte() = N4_Tables(15)
        If alarmTable IsNot Nothing And sender.Enabled Then
            ' Bit 5 (value 32) of byte 65; byte 65 is shared by four handlers here, and the masks
            ' keep each one's bit apart.
            alarmTable(65) = (alarmTable(65) And Not CByte(32)) Or IIf(N4_IPWakeupEnableCheckBox.Checked, CByte(32), 0)
            N4_CQAddWrite(15, 65, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub N4_IPWakeupURLTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_IPWakeupURLTextBox.TextChanged
        If N4_Tables(15) Is Nothing = False AndAlso N4_IPWakeupURLTextBox.Enabled Then
            ' The wakeup URL takes 247 to 278 (32 bytes) and its port follows at 279 (5 bytes).
            StringToArray(N4_IPWakeupURLTextBox.Text.PadRight(32, CChar(vbNullChar)), N4_Tables(15), 247)
            N4_CQAddWrite(15, 247, 32, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub N4_IPWakeupPortTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_IPWakeupPortTextBox.TextChanged
        If N4_Tables(15) Is Nothing = False AndAlso N4_IPWakeupPortTextBox.Enabled Then
            StringToArray(N4_IPWakeupPortTextBox.Text.PadRight(5, CChar(vbNullChar)), N4_Tables(15), 279)
            N4_CQAddWrite(15, 279, 5, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

#End Region

#Region "Section: xx_PressureControlTab "

    Private PCSLinePen0 As Pen
    Private PCSLinePen1 As Pen
    Private PCSLinePen2 As Pen
    ''' <summary>
    ''' Taken from a resource image's height so arrow offsets follow the artwork size.
    ''' </summary>
    Private ArrowSize As Integer
    Private CrossSize As Integer

    ''' <summary>
    ''' Must run before any DrawLineAndArrow or Close_xx_PressureControlTab call, because both use
    ''' the pens made here.
    ''' </summary>
    Private Sub Load_xx_PressureControlTab()

        PCSLinePen0 = New Pen(Color.FromArgb(153, 170, 153), 5)           'CadetGrey   #99AA99 153 170 153   
        PCSLinePen1 = New Pen(Color.Blue, 5)
        PCSLinePen2 = New Pen(Color.Red, 5)

        ArrowSize = My.Resources.Arrow_Down_Blue.Height                      'make the drawing code independent of the size of the lines
        CrossSize = My.Resources.Cross_Summer.Height

    End Sub

    'the "arrow" is actually placed on the last and then the previous point given in the array
    Private Sub DrawLineAndArrow(ByVal mode As PCSLine, ByRef points() As Point, ByVal arrow As Boolean, ByRef e As System.Windows.Forms.PaintEventArgs)

        ' The mode selects the line colour. PCSLine.None returns before drawing, so no arrow is
        ' drawn either.
        Select Case mode
            Case PCSLine.Standby : e.Graphics.DrawLines(PCSLinePen0, points)
            Case PCSLine.Active : e.Graphics.DrawLines(PCSLinePen1, points)
            Case PCSLine.Failsafe : e.Graphics.DrawLines(PCSLinePen2, points)
            Case PCSLine.None
                Return
        End Select

        ' An arrow needs at least two points, because the direction comes from comparing the last
        ' point with the one before it.
        If arrow Then
            With points(points.Length - 1)
                With points(points.Length - 2)
                    ' Equal X means the last segment is vertical; otherwise it is treated as
                    ' horizontal.
                    If .X = points(points.Length - 1).X Then
                        If points(points.Length - 1).Y > points(points.Length - 2).Y Then
                            Select Case mode
                                ' A down arrow is centred on X and starts 1 pixel above the end
                                ' point so it overlaps the line; e.g. with ArrowSize 12 and end
                                ' (100,50) it is drawn at (94,49).
                                Case PCSLine.Standby : DrawArrowImage(e.Graphics, My.Resources.Arrow_Down_Grey, points(points.Length - 1).X - ArrowSize \ 2, points(points.Length - 1).Y - 1)
                                Case PCSLine.Active : DrawArrowImage(e.Graphics, My.Resources.Arrow_Down_Blue, points(points.Length - 1).X - ArrowSize \ 2, points(points.Length - 1).Y - 1)
                                Case PCSLine.Failsafe : DrawArrowImage(e.Graphics, My.Resources.Arrow_Down_Red, points(points.Length - 1).X - ArrowSize \ 2, points(points.Length - 1).Y - 1)
                            End Select
                        Else
                            Select Case mode
                                ' An up arrow is shifted up by ArrowSize minus 1 so its bottom
                                ' sits on the end point; e.g. end (100,50) with ArrowSize 12 gives
                                ' (94,39).
                                Case PCSLine.Standby : DrawArrowImage(e.Graphics, My.Resources.Arrow_Up_Grey, points(points.Length - 1).X - ArrowSize \ 2, points(points.Length - 1).Y - ArrowSize + 1)
                                Case PCSLine.Active : DrawArrowImage(e.Graphics, My.Resources.Arrow_Up_Blue, points(points.Length - 1).X - ArrowSize \ 2, points(points.Length - 1).Y - ArrowSize + 1)
                                Case PCSLine.Failsafe : DrawArrowImage(e.Graphics, My.Resources.Arrow_Up_Red, points(points.Length - 1).X - ArrowSize \ 2, points(points.Length - 1).Y - ArrowSize + 1)
                            End Select
                        End If
                    Else
                        If points(points.Length - 1).X > points(points.Length - 2).X Then
                            Select Case mode
                                ' The horizontal cases use the same offsets on the other axis: a
                                ' right arrow starts 1 pixel left of the end, and a left arrow
                                ' ends there.
                                Case PCSLine.Standby : DrawArrowImage(e.Graphics, My.Resources.Arrow_Right_Grey, points(points.Length - 1).X - 1, points(points.Length - 1).Y - ArrowSize \ 2)
                                Case PCSLine.Active : DrawArrowImage(e.Graphics, My.Resources.Arrow_Right_Blue, points(points.Length - 1).X - 1, points(points.Length - 1).Y - ArrowSize \ 2)
                                Case PCSLine.Failsafe : DrawArrowImage(e.Graphics, My.Resources.Arrow_Right_Red, points(points.Length - 1).X - 1, points(points.Length - 1).Y - ArrowSize \ 2)
                            End Select
                        Else
                            Select Case mode
                                Case PCSLine.Standby : DrawArrowImage(e.Graphics, My.Resources.Arrow_Left_Grey, points(points.Length - 1).X - ArrowSize + 1, points(points.Length - 1).Y - ArrowSize \ 2)
                                Case PCSLine.Active : DrawArrowImage(e.Graphics, My.Resources.Arrow_Left_Blue, points(points.Length - 1).X - ArrowSize + 1, points(points.Length - 1).Y - ArrowSize \ 2)
                                Case PCSLine.Failsafe : DrawArrowImage(e.Graphics, My.Resources.Arrow_Left_Red, points(points.Length - 1).X - ArrowSize + 1, points(points.Length - 1).Y - ArrowSize \ 2)
                            End Select
                        End If
                    End If
                End With
            End With
        End If
    End Sub

    Private Sub DrawArrowImage(ByVal g As Graphics, ByVal img As Image, ByVal x As Integer, ByVal y As Integer)
        ' The image is disposed once drawn, so callers must pass an image fetched for this call,
        ' not one they keep.
        Using img
            g.DrawImageUnscaled(img, x, y)
        End Using
    End Sub

    Friend Sub Close_xx_PressureControlTab()

        ' All three pens are released here, so drawing after this call would use disposed pens.
        PCSLinePen0.Dispose()
        PCSLinePen1.Dispose()
        PCSLinePen2.Dispose()

    End Sub

#End Region

#Region "Section: C4_ChannelsTab "

#Region "General"
    ''' <summary>
    ''' False after Clear_C4_ChannelsTab; set True only when C4_ChannelsTab_C4_CTabAll finds list
    ''' items.
    ''' </summary>
    Private CTabChannelsAvailable As Boolean

    ''' <summary>
    ''' Eight slots, indices 0 to 7, matching the counts of 8 that Clear_C4_ChannelsTab uses in
    ''' Array.Clear.
    ''' </summary>
    Private LiveInputPersistTimer(7) As Short
    Private Const LIVEINPUTPERSISTTIME As Integer = 40
    Private HiResEventWindowValid As Boolean
    Private AutomaticLiveInput(7) As Short

    ''' <summary>
    ''' Runs when a logger is identified. It rebuilds columns, resets live-input state and
    ''' repopulates the timebase and resolution lists from CurrentFeatures_C4, leaving them
    ''' disabled.
    ''' </summary>
    Private Sub Clear_C4_ChannelsTab()

        CTabLVCreateColumns()
        C4_Memory(2872) = 255               'Reset the TransientReportDOW (power On) so CTabAll is read
        Array.Clear(Form1a.CTabLiveInputState, 0, 8)
        Array.Clear(AutomaticLiveInput, 0, 8)
        Array.Clear(LiveInputPersistTimer, 0, 8)

        'Clear, Repopulate and then set the feature controls
        With TimebaseUnitComboBox
            .Enabled = False
            .SelectedIndex = -1
            .Items.Clear()
            If Not CurrentFeatures_C4.NoSecsTimebase Then .Items.Add("seconds")  'C6 can't do fast timebases
            .Items.Add("minutes")
            If Not CurrentFeatures_C4.NoHoursTimebase Then .Items.Add("hours")  'C6R in high res mode can't do slow timebases but can select minutes which it translates to secs
        End With

        With TimebaseValueComboBox
            .Enabled = False
            .Items.Clear()
            .SelectedIndex = -1
            ' Adds only divisors of 60 up to 30: 1, 2, 3, 4, 5, 6, 10, 12, 15, 20 and 30, the same
            ' counts N4_GetICB labels in minutes.
            For ix As Integer = 1 To 30
                If 60 Mod ix = 0 Then .Items.Add(CStr(ix))
            Next
        End With

        With TimeResComboBox
            .Enabled = False
            .Items.Clear()
            .SelectedIndex = -1
            .Items.Add("10 seconds")
            If CurrentFeatures_C4._1SecTimeRes Then
                ' The leading spaces line this entry up under "10 seconds".
                .Items.Add("  1 second")
            End If
        End With

        HiResEventGroupBox.Visible = False
        HiResEventWindowValid = False
        HiResEventAlldayLabel.Visible = False
        HiResEventWindowStartDateTimePicker.Enabled = False
        HiResEventWindowEndDateTimePicker.Enabled = False

        CTabResetColumnsContextMenuItem.Enabled = False
        CTabReadDataContextMenuItem.Enabled = False
        CTabReadDataButton.Enabled = False

        ' Cleared before ChannelsTabUpdateUI so the UI update sees no channels until the next
        ' CTabAll.
        CTabChannelsAvailable = False
        ChannelsTabUpdateUI()
        CTabNoChannelsLabel.Visible = False

        CTabAdvancedButton.Visible = CurrentFeatures_C4.FullHardwareOptions 'This Sub is only called when a logger is identified, Thereafter only the settings are read

    End Sub

    Private Sub ReadParametersFor_C4_ChannelsTab()

        ' Every read here is queued before the ChannelsTabAll command added last.
        If C4_ShaftEncoder Then Queues.CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.C4_M0051, 1)
        If CurrentFeatures_C4.FullHardwareOptions AndAlso Scaling(4).ChannelType = ChType.Transient Then
            ' Reads 21 bytes from address 2872, the byte Clear_C4_ChannelsTab set to 255.
            C4_CQAddRead(2872, 21, EventHandlerTypes.CommsEvent.C4_M0B38, 1)
            If Comms.Logging Then C4_CQAddRead(&H23B2UI, 2, EventHandlerTypes.CommsEvent.C4_M23B2, 1)
        End If
        Queues.CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.C4_ChannelsTabAll, 1)

    End Sub

    ''' <summary>
    ''' With an empty list it shows the no-channels label and returns, leaving CTabChannelsAvailable
    ''' False; otherwise it marks channels available and refreshes the UI.
    ''' </summary>
    Private Sub C4_ChannelsTab_C4_CTabAll()

        CTabResetColumnsContextMenuItem.Enabled = True

        'no channels, just display a message that pressure control does not require channel config
        If C4_ChannelsTab_ListView.Items.Count = 0 Then
            ' Headers are still sized in the empty case, so the column widths stay usable.
            C4_ChannelsTab_ListView.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
            CTabNoChannelsLabel.Visible = True
            Return
        End If

        'Set the column size to match the longest header
        C4_ChannelsTab_ListView.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)

        CTabChannelsAvailable = True
        ChannelsTabUpdateUI()

    End Sub

    ''' <summary>
    ''' Queues the repeating status reads. The transient count at &amp;H23B2 is read only for full
    ''' hardware with channel 4 as Transient while logging, the same condition
    ''' ReadParametersFor_C4_ChannelsTab uses.
    ''' </summary>
    Friend Sub C4_ChannelsTab_KeepAwake()
        C4_CQAddRead(162, 22, EventHandlerTypes.CommsEvent.C4_M00A2, 1)                        'Update Mode, live input, inputs
        C4_CQAddRead(400, 32, EventHandlerTypes.CommsEvent.C4_M0190, 1)                        'Tag line date & time
        If C4_ShaftEncoder Then C4_CQAddRead(81, 5, EventHandlerTypes.CommsEvent.C4_M0051, 1)  'Get the ShaftEncoder Speed every second
        If (CurrentFeatures_C4.FullHardwareOptions AndAlso Scaling(4).ChannelType = ChType.Transient) And Comms.Logging Then
            C4_CQAddRead(&H23B2UI, 2, EventHandlerTypes.CommsEvent.C4_M23B2, 1)  'CTab - Transients captured
        End If
    End Sub

    Private Sub C4_ChannelsTab_C4_LastNotepadLineRead()
        ' Columns 0, 1 and 4 are refreshed with -1 and True before reading is allowed.
        ChannelsTabLVUpdateColumn(0, -1, True) 'UpdateLimits
        ChannelsTabLVUpdateColumn(1, -1, True) 'UpdateLimits
        ChannelsTabLVUpdateColumn(4, -1, True) 'UpdateLimits
        ' This re-enables the read-data controls that Clear_C4_ChannelsTab disabled, so data reads
        ' start only after the last notepad line has arrived.
        CTabReadDataButton.Enabled = True
        CTabReadDataContextMenuItem.Enabled = True
    End Sub

#End Region

#End Region

End Class
