''' <summary>
''' Diagnostics > Check Configuration, also offered after the logger refused to start. Reads the
''' channel set-up (0x40-0x62) and the channel memory pointers (0x180-0x1D1) and reports what
''' would stop the logger recording, or make its data unusable.
''' </summary>
Public Class CheckConfigForm

    Private Sub CheckConfigForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = My.Application.Info.ProductName & " - Check Configuration"
        ReadConfiguration()
    End Sub

    Private Sub ReadConfiguration()
        RecheckButton.Enabled = False
        ResultsTextBox.Text = "Reading logger configuration..."
        ' Both reads are queued together, and only the second carries C4_CheckConfigRead, the
        ' event that marks the configuration as read.
        C4_CQAddRead(&H40, &H23, CommsEvent.None, 1)
        C4_CQAddRead(&H180, &H52, CommsEvent.C4_CheckConfigRead, 1)
    End Sub

    Private Function Pointer(ByVal address As Integer) As Integer
        ' Pointers are stored high byte first, so the bytes &H12 and &H34 give &H1234 = 4660.
        Return C4_Memory(address) * 256 + C4_Memory(address + 1)
    End Function

    Friend Sub Process()
        Dim errors As New List(Of String)
        Dim warnings As New List(Of String)
        ' Without extended memory, or when byte &H1D1 is zero, the logger counts as having one
        ' bank.
        Dim banks As Integer = IIf(CurrentFeatures_C4.ExtendedMemory AndAlso C4_Memory(&H1D1) > 0, C4_Memory(&H1D1), 1)
        Dim logged As Integer = 0
        Dim previouslimit As Integer = 0

        If C4_Memory(97) = 0 Then errors.Add("The timebase is zero.")
        If C4_Memory(98) > 2 Then errors.Add("The timebase unit (" & C4_Memory(98) & ") is not seconds, minutes or hours.")

        For ch As Integer = 0 To 7
            Dim name As String = "Channel " & (ch + 1) & ": "
            ' The mask keeps type bits 0 to 3 and 7; bit 4 is the memory-full flag, which is
            ' tested on its own further down.
            Dim chtype As ChType = CType(C4_Memory(80 + ch * 2) And &H8F, ChType)
            If ch = 0 AndAlso (C4_Memory(&H60) And &H80) > 0 Then chtype = ChType.Shaft_Encoder
            Dim bank As Integer = IIf(CurrentFeatures_C4.ExtendedMemory, C4_Memory(&H1C0 + ch * 2), 0)
            ' A channel's memory begins where the previous channel's limit ended. previouslimit is
            ' updated before any Continue For, so unused channels still pass their limit on.
            Dim begin As Integer = IIf(ch = 0, 0, previouslimit)
            ' When the channel is on a different bank from the previous channel (&H1BE + ch*2 is
            ' the previous channel's bank byte), its memory starts again at 0.
            If ch > 0 AndAlso CurrentFeatures_C4.ExtendedMemory AndAlso bank <> C4_Memory(&H1BE + ch * 2) Then begin = 0
            Dim limit As Integer = Pointer(&H1B0 + ch * 2)
            previouslimit = limit

            ' An unknown type skips every other check, and the channel is not counted as
            ' recording.
            If Not [Enum].IsDefined(GetType(ChType), chtype) Then
                errors.Add(name & "unknown channel type " & CInt(chtype) & ".")
                Continue For
            End If
            Select Case chtype
                Case ChType.Unused, ChType.State_Alarm, ChType.Index_Only
                    Continue For
                Case ChType.State, ChType.Count, ChType.Frequency, ChType.Voltage_LoRes, ChType.Voltage_HiRes,
                     ChType.Summary_LoRes, ChType.Summary_HiRes, ChType.Shaft_Encoder
                    Dim rate As Byte = C4_Memory(64 + ch * 2)
                    If rate = 0 Then
                        errors.Add(name & "no logging interval is set.")
                    ElseIf C4_Memory(97) > 0 AndAlso RateInSeconds(rate) > 3600 Then
                        warnings.Add(name & "logging interval " & SimplestRate(RateInSeconds(rate)) & " is over 1 hour; PMAC and WebPMAC accept 1 hour at most.")
                    End If
            End Select
            logged += 1

            ' The limit is exclusive, so the channel owns begin to limit - 1. With begin &H0100
            ' and limit &H0200, a start pointer of &H0200 is reported as outside its memory.
            If limit <= begin Then
                errors.Add(name & "no data memory is allocated.")
            Else
                Dim start As Integer = Pointer(&H190 + ch * 2)
                Dim finish As Integer = Pointer(&H1A0 + ch * 2)
                If start < begin Or start >= limit Or finish < begin Or finish >= limit Then
                    errors.Add(name & "data pointers " & start.ToString("X4") & "/" & finish.ToString("X4") &
                               " lie outside its memory " & begin.ToString("X4") & "-" & (limit - 1).ToString("X4") & ".")
                End If
            End If
            ' The default bank is accepted whatever the bank count.
            If CurrentFeatures_C4.ExtendedMemory AndAlso bank <> DEFAULTMEMORYBANK AndAlso bank >= banks Then
                errors.Add(name & "memory bank " & bank & " is beyond the logger's " & banks & " bank(s).")
            End If
            ' The warning needs both the channel's memory-full bit and bit 2 of &H60 clear.
            If (C4_Memory(80 + ch * 2) And &H10) > 0 AndAlso (C4_Memory(&H60) And &H4) = 0 Then
                warnings.Add(name & "its memory is full and the recording mode is 'store until full'.")
            End If
            If Not C4_LoggerNotepad.ScalingFields(ch, 0).Valid Then
                warnings.Add(name & "the notepad has no scaling for it, so values are shown unscaled.")
            End If
        Next ch

        If logged = 0 Then errors.Add("No channel is set to record.")

        Dim s As New System.Text.StringBuilder
        ' All errors are listed before any warning.
        If errors.Count = 0 And warnings.Count = 0 Then
            s.AppendLine("No configuration errors found.")
        Else
            For Each t As String In errors
                s.AppendLine("Error: " & t)
            Next
            For Each t As String In warnings
                s.AppendLine("Warning: " & t)
            Next
        End If
        ResultsTextBox.Text = s.ToString
        RecheckButton.Enabled = True
    End Sub

    Private Sub RecheckButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RecheckButton.Click
        ReadConfiguration()
    End Sub

End Class
