''' <summary>
''' Modeless traffic monitor (Diagnostics > Show Comms, Terminal). Comms writes every byte sent
''' (AppendTransmittedLine) and the received bytes, gathered by RxLogBuffer (AppendReceivedLine).
''' Reads can come from the serial port's own thread, so lines are passed to the form's thread.
''' </summary>
Public Class ShowCommsForm
    ' The view is cut back to half once it grows past this many characters.
    Private Const MAXTEXTLENGTH As Integer = 200000
    Private Delegate Sub AppendLineDelegate(ByVal transmitted As Boolean, ByVal data() As Byte)

    Friend Sub SetTitle(ByVal title As String)
        If InvokeRequired Then
            BeginInvoke(New Action(Of String)(AddressOf SetTitle), title)
            Exit Sub
        End If
        Text = My.Application.Info.ProductName & " - Comms - " & title
    End Sub

    Friend Sub AppendTransmittedLine(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer)
        AppendLine(True, buffer, offset, count)
    End Sub

    Friend Sub AppendReceivedLine(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer)
        AppendLine(False, buffer, offset, count)
    End Sub

    Private Sub AppendLine(ByVal transmitted As Boolean, ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer)
        If count <= 0 OrElse IsDisposed Then Exit Sub
        ' The caller reuses its buffer, so the bytes are copied before the line leaves this thread.
        Dim data(count - 1) As Byte
        Array.Copy(buffer, offset, data, 0, count)
        If InvokeRequired Then
            BeginInvoke(New AppendLineDelegate(AddressOf ShowLine), transmitted, data)
        Else
            ShowLine(transmitted, data)
        End If
    End Sub

    Private Sub ShowLine(ByVal transmitted As Boolean, ByVal data() As Byte)
        If PauseCheckBox.Checked Then Exit Sub
        Dim line As New System.Text.StringBuilder
        line.Append(Now.ToString("HH:mm:ss.fff")).Append(If(transmitted, " TX ", " RX "))
        For Each b As Byte In data
            If HexCheckBox.Checked Then
                line.Append(b.ToString("X2")).Append(" ")
            ElseIf b >= 32 And b < 127 Then
                line.Append(ChrW(b))
            Else
                line.Append("<").Append(b.ToString("X2")).Append(">")
            End If
        Next
        line.Append(vbLf)
        With CommsRichTextBox
            If .TextLength > MAXTEXTLENGTH Then
                .Select(0, .TextLength \ 2)
                .SelectedText = ""
            End If
            .Select(.TextLength, 0)
            .SelectionColor = If(transmitted, Color.Blue, Color.DarkRed)
            .AppendText(line.ToString)
            .ScrollToCaret()
        End With
    End Sub

    Private Sub ClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        CommsRichTextBox.Clear()
    End Sub

    Private Sub ShowCommsForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Comms stops logging once the reference is cleared; the menus' ticks follow it.
        Form1a.ShowCommsObj = Nothing
    End Sub
End Class
