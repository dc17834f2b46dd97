Partial Public Class ConfigureEditForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Name of input source 'slot' (bits 0-3 of the source byte) in 'variation' (bits 4-5) for the
    ''' source list of 'channel'. Slots 0-7 are the inputs, named from their hardware mapping
    ''' (196+slot: 0 GPI, 1-3 transducer, 4-5 encoder, 6 MODBUS, 7 HART, &HFF none); slots 8-11
    ''' are the logger's own measurements. A variation that does not exist gives "Undefined"; an
    ''' input with no hardware gives "Unassigned".
    ''' </summary>
    Private Function GetACCShadow(ByVal channel As Integer, ByVal slot As Integer, ByVal variation As Integer) As String
        If slot < 8 Then
            Dim mapping As Byte = C4_Memory(196 + slot)
            Dim n As Integer = slot + 1
            Select Case mapping
                Case MapHW.GPI
                    If variation = 0 Then Return "Input " & n
                    If variation = 1 Then Return "Input " & n & " (HR)"
                Case MapHW.TDCR1, MapHW.TDCR2, MapHW.TDCR3
                    If variation = 0 Then Return "Pressure " & mapping & " (In " & n & ")"
                    If variation = 1 Then Return "Water temp " & mapping & " (In " & n & ")"
                Case MapHW.ENC1, MapHW.ENC2
                    If variation = 0 Then Return "Encoder " & (mapping - 3) & " (In " & n & ")"
                    If variation = 1 Then Return "Water temp " & (mapping - 3) & " (In " & n & ")"
                Case MapHW.MODBUS
                    If variation = 0 Then Return "MODBUS " & n
                Case MapHW.HART
                    If variation = 0 Then Return "HART " & n
                Case Else
                    If variation = 0 Then Return "Unassigned " & n
            End Select
            Return "Undefined"
        End If
        Select Case variation * 16 + slot
            Case &H8 : Return "Int batt"
            Case &H18 : Return "Ext batt"
            Case &H28 : Return "Ext batt sense"
            Case &H38 : Return "HLC"
            Case &H9 : Return "Ext supply"
            Case &H19 : Return "Charge factor"
            Case &HA : Return "Signal"
            Case &H1A : Return "Modem voltage"
            Case &HB : Return "Int temp"
            Case &H1B : Return "Pump"
            Case &H2B : Return "Exhaust valve"
            Case &H3B : Return "Inlet valve"
            Case Else : Return "Undefined"
        End Select
    End Function

    ' Memory menu: the channel's configuration bytes (logger / edited) and its log memory.
    Private Sub ShowChannelMemory(ByVal channel As Integer)
        Dim form As New TextForm
        CommitUItoConfigMemory()
        form.FormTitle("Channel " & (channel + 1) & " Memory")
        form.AppendLine("Item            Addr  Logger  Edited")
        Dim items As New List(Of KeyValuePair(Of String, Integer)) From {
            New KeyValuePair(Of String, Integer)("Rate factor", CONFIGMEMORYSTART + channel * 2),
            New KeyValuePair(Of String, Integer)("Channel type", &H50 + channel * 2),
            New KeyValuePair(Of String, Integer)("Source", 184 + channel),
            New KeyValuePair(Of String, Integer)("Options", 656 + channel)}
        For Each item As KeyValuePair(Of String, Integer) In items
            form.AppendLine(item.Key.PadRight(16) & item.Value.ToString("X4") & "  " & C4_Memory(item.Value).ToString("X2").PadRight(8) & ConfigMemory(item.Value).ToString("X2"))
        Next
        ' Big-endian log pointers per channel, as on the Channels tab.
        Dim stx2 As Integer = channel * 2
        form.AppendLine("")
        form.AppendLine("Log pointer     " & (C4_Memory(400 + stx2) * 256 + C4_Memory(401 + stx2)).ToString("X4"))
        form.AppendLine("Transmit ptr    " & (C4_Memory(416 + stx2) * 256 + C4_Memory(417 + stx2)).ToString("X4"))
        form.AppendLine("Trigger ptr     " & (C4_Memory(432 + stx2) * 256 + C4_Memory(433 + stx2)).ToString("X4"))
        form.ShowDialog()
    End Sub

End Class
