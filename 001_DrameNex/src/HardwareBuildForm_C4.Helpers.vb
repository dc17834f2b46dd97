Partial Friend Class HardwareBuildForm_C4
    Inherits System.Windows.Forms.Form

    ' True when the transducer's calibration byte was still erased (255) when read.
    Private Transducer1FirstTime As Boolean
    Private Transducer2FirstTime As Boolean

    ' Device combos list "None" (code 0) first, then the table entries in table order.
    Private Const HWCFG_NONE As String = "None"

    Private Sub AddHWCFGItemsToComboBox(ByVal cb As ComboBox, ByVal table() As Logger_C4_Protocol.Device)
        cb.Items.Clear()
        cb.Items.Add(HWCFG_NONE)
        For Each d As Logger_C4_Protocol.Device In table
            cb.Items.Add(d.Name)
        Next
    End Sub

    ' Text of a device code; an erased or unknown code gives "Unrecognised" (matches no item).
    Private Function FindHWDescription(ByVal code As Integer, ByVal table() As Logger_C4_Protocol.Device) As String
        If code = 0 Then Return HWCFG_NONE
        For Each d As Logger_C4_Protocol.Device In table
            If d.Value = code Then Return d.Name
        Next
        Return "Unrecognised"
    End Function

    ' Device code of the combo's selection: 0 for "None", 255 (erased) when nothing is selected.
    Private Function ConvertCBIndexToHWCFG(ByVal cb As ComboBox, ByVal table() As Logger_C4_Protocol.Device) As Byte
        If cb.SelectedIndex < 0 Then Return 255
        If cb.SelectedIndex = 0 Then Return 0
        Return CByte(table(cb.SelectedIndex - 1).Value)
    End Function

    ' The low 'width' bits of b, most significant first, e.g. (5, 5) gives "00101".
    Private Function ConvertByteToBinaryString(ByVal b As Integer, Optional ByVal width As Integer = 8) As String
        Dim s As String = ""
        For i As Integer = width - 1 To 0 Step -1
            s &= CStr((b >> i) And 1)
        Next
        Return s
    End Function

    ' Inverse of ConvertByteToBinaryString; characters other than "1" count as 0.
    Private Function ConvertBinaryStringToByte(ByVal s As String) As Byte
        Dim v As Integer = 0
        For Each c As Char In s
            v = ((v << 1) Or If(c = "1"c, 1, 0)) And &HFF
        Next
        Return CByte(v)
    End Function

End Class
