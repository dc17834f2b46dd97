''' <summary>
''' Reads and lists the logger's logs. C4: the pointers of the modem, system, movement and sensor
''' logs (and the modem error categories), then each 512-byte ring in its memory bank. N4: the
''' EM log table.
''' </summary>
Partial Class LogsForm

    ''' <summary>
    ''' Pointers is the C4_Memory address of the log's six pointer bytes (three 16-bit pairs); Start
    ''' is where its 512-byte ring begins in Bank.
    ''' </summary>
    Private Structure LogSource
        Dim Name As String
        Dim Pointers As UShort
        Dim Bank As Byte
        Dim Start As UShort
    End Structure

    ''' <summary>
    ''' Sources holds only the logs the features report, in the order added; LogNames and LogTexts
    ''' run parallel to the combo box items.
    ''' </summary>
    Private Sources As New List(Of LogSource)
    Private LogNames As New List(Of String)
    Private LogTexts As New List(Of String)

    Private Sub LogsForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        StatusLabel.Text = "Reading logs..."
        Select Case CurrentProtocol
            Case Comms.LoggerProtocol.C4
                With CurrentFeatures_C4
                    ' Ring starts: 65024 + 512 ends at 65536 in bank 0; in bank 2 the sensor ring
                    ' (64256..64767) sits just below the movement ring (65024..65535), so they do
                    ' not overlap.
                    AddSource("Modem log", .GSMModem, MODEMLOGPOINTERS, 0, 65024)
                    AddSource("System log", .SystemLog, SYSTEMLOGPOINTERS, 1, 64512)
                    AddSource("Movement log", .MovementLog, MOVEMENTLOGPOINTERS, 2, 65024)
                    AddSource("Sensor log", .SensorLog, SENSORLOGPOINTERS, 2, 64256)
                    For Each s As LogSource In Sources
                        ' Six pointer bytes per source are read with no event; the GotLogPointers
                        ' marker queued after them fires once all have arrived.
                        C4_CQAddRead(s.Pointers, 6, EventHandlerTypes.CommsEvent.None, 1)
                    Next
                    ' The error categories are read only when both the modem and the categories
                    ' feature are present.
                    If .GSMModem And .ErrorLogCategories Then C4_ReadMemoryInBlocks(1952, 112, EventHandlerTypes.CommsEvent.None)
                End With
                CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.GotLogPointers, 1)
            Case Comms.LoggerProtocol.N4
                ' Without an EM log table nothing is queued, so GotLogPointers and GotLogs never
                ' run.
                If N4_Tables(N4_Table.EM_Log) Is Nothing Then
                    StatusLabel.Text = "This logger has no log."
                Else
                    N4_CQAddRead(N4_Table.EM_Log, 0, EM_Log.Records, EventHandlerTypes.CommsEvent.GotLogPointers, 1)
                End If
        End Select
    End Sub

    Private Sub AddSource(ByVal name As String, ByVal available As Boolean, ByVal pointers As UShort, ByVal bank As Byte, ByVal start As UShort)
        If available Then Sources.Add(New LogSource With {.Name = name, .Pointers = pointers, .Bank = bank, .Start = start})
    End Sub

    Friend Sub GotLogPointers()
        Select Case CurrentProtocol
            Case Comms.LoggerProtocol.C4
                ' Only logs with all three pointers set hold anything. The modem log lies above
                ' &H8000 in bank 0, which the main memory mirror holds, so it needs no bank switch.
                Dim switched As Boolean = False
                For Each s As LogSource In Sources
                    ' A pair counts as set when either of its bytes is nonzero; a log with any
                    ' pair at zero is skipped and shows its collected result later.
                    If (C4_Memory(s.Pointers) Or C4_Memory(s.Pointers + 1)) > 0 AndAlso (C4_Memory(s.Pointers + 2) Or C4_Memory(s.Pointers + 3)) > 0 AndAlso (C4_Memory(s.Pointers + 4) Or C4_Memory(s.Pointers + 5)) > 0 Then
                        ' Each bank-switched log gets its own SetBank, even when the bank repeats.
                        ' In the order added: modem in bank 0 needs none, system sends SetBank 1,
                        ' movement SetBank 2, sensor SetBank 2 again.
                        If s.Bank <> 0 Then
                            CommsQueue_AddCommand(New Byte() {CByte(C4_Cmd.SetBank), s.Bank}, EventHandlerTypes.CommsEvent.None, 1)
                            switched = True
                        ElseIf switched Then
                            CommsQueue_AddCommand(New Byte() {CByte(C4_Cmd.SetBank), DEFAULTMEMORYBANK}, EventHandlerTypes.CommsEvent.None, 1)
                            switched = False
                        End If
                        ' Queued after any SetBank, so the 512 bytes are read from that log's
                        ' bank.
                        C4_ReadMemoryInBlocks(s.Start, 512, EventHandlerTypes.CommsEvent.None)
                    End If
                Next
                ' Restores the default bank so later reads of main memory see the usual bank.
                If switched Then CommsQueue_AddCommand(New Byte() {CByte(C4_Cmd.SetBank), DEFAULTMEMORYBANK}, EventHandlerTypes.CommsEvent.None, 1)
            Case Comms.LoggerProtocol.N4
                N4_ReadLog()
        End Select
        ' Queued after every ring read, so GotLogs runs once all the data is in.
        CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.GotLogs, 1)
    End Sub

    Friend Sub GotLogs()
        ' Both lists are rebuilt on each call, keeping them in step with the combo box items.
        LogNames.Clear()
        LogTexts.Clear()
        Select Case CurrentProtocol
            Case Comms.LoggerProtocol.C4
                For Each s As LogSource In Sources
                    Dim lg As Subroutines.Log
                    Select Case s.Pointers
                        Case MODEMLOGPOINTERS : lg = C4_CollectModemLog()
                        Case SYSTEMLOGPOINTERS : lg = C4_CollectSystemLog()
                        Case MOVEMENTLOGPOINTERS : lg = C4_CollectMovementLog()
                        ' The sensor log is the only other source, so it takes the Else branch.
                        Case Else : lg = C4_CollectSensorLog()
                    End Select
                    LogNames.Add(s.Name)
                    LogTexts.Add(LogToText(lg))
                Next
            Case Comms.LoggerProtocol.N4
                LogNames.Add("EM log")
                LogTexts.Add(LogToText(N4_CollectEMLog()))
        End Select
        LogComboBox.Items.Clear()
        LogComboBox.Items.AddRange(LogNames.ToArray)
        If LogNames.Count > 0 Then
            LogComboBox.Enabled = True
            CopyButton.Enabled = True
            ' Selecting index 0 raises SelectedIndexChanged, which fills the text box with the
            ' first log.
            LogComboBox.SelectedIndex = 0
            StatusLabel.Text = CStr(LogNames.Count) & " log(s) read."
        Else
            StatusLabel.Text = "This logger has no log."
        End If
    End Sub

    ''' <summary>
    ''' The log as text: CR and LF end lines, other control bytes show as &lt;xx&gt;. A line that
    ''' starts at a byte with an error category gets it as [n]. A marker line shows where the part
    ''' not yet sent begins.
    ''' </summary>
    Private Function LogToText(ByVal lg As Subroutines.Log) As String
        ' The marker goes before byte Unsent only when Unsent > 0; when Unsent is 0 or at least
        ' Length no marker is written.
        If lg.Length = 0 Then Return "(empty)"
        Dim sb As New System.Text.StringBuilder
        Dim linestart As Boolean = True
        For i As Integer = 0 To lg.Length - 1
            If i = lg.Unsent AndAlso i > 0 Then
                If Not linestart Then sb.AppendLine()
                sb.AppendLine("---------- not yet sent ----------")
                linestart = True
            End If
            Dim b As Byte = lg.Buffer(i)
            ' Because linestart is set, a CR LF pair or a run of blank lines gives just one line
            ' break.
            If b = 13 Or b = 10 Then
                If Not linestart Then sb.AppendLine()
                linestart = True
            Else
                ' Bit 1 (value 2) of CatBuffer flags a category and the bits from 2 up hold it:
                ' 0x16 = 22 has bit 1 set and 22 >> 2 = 5, shown as "[5] ".
                If linestart AndAlso lg.CatBuffer IsNot Nothing AndAlso (lg.CatBuffer(i) And 2) > 0 Then
                    sb.Append("[" & CStr(lg.CatBuffer(i) >> 2) & "] ")
                End If
                ' Bytes outside 32..126 appear as hex: a tab, 9, shows as <09> and 127 as <7F>.
                sb.Append(If(b < 32 Or b > 126, "<" & b.ToString("X2") & ">", ChrW(b).ToString))
                linestart = False
            End If
        Next
        Return sb.ToString
    End Function

    Private Sub LogComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LogComboBox.SelectedIndexChanged
        ' The combo index matches LogTexts, as both come from the same list order.
        If LogComboBox.SelectedIndex >= 0 Then LogTextBox.Text = LogTexts(LogComboBox.SelectedIndex)
    End Sub

    Private Sub CopyButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopyButton.Click
        ' The copied text is headed by the selected log's name.
        If LogTextBox.TextLength > 0 Then Clipboard.SetText(LogComboBox.Text & vbCrLf & LogTextBox.Text)
    End Sub

End Class
