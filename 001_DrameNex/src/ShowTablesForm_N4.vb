''' <summary>
''' Diagnostics > Show Tables (N4): lists the tables held in N4_Tables (those the table scan and
''' later reads have filled) and shows the chosen one as hex, 16 bytes a line with the address and
''' the printable characters.
''' </summary>
Public Class ShowTablesForm_N4

    ''' <summary>
    ''' Tables that have not been read are left out of the list, so a list position is not a table
    ''' number; this maps one to the other. For example, if only tables 0 and 3 have been read, list
    ''' index 1 holds 3.
    ''' </summary>
    Private TableNumbers As New List(Of Byte)

    Private Sub ShowTablesForm_N4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For t As Integer = 0 To N4_MaxTable
            Dim table() As Byte = N4_Tables(t)
            If table IsNot Nothing Then
                Dim name As String
                ' Working tables long enough to hold the strategy byte are named by their
                ' strategy. Every other table is named by its number, and the length check keeps a
                ' short table from indexing past its end.
                If t <= N4_MaxWorkingTable AndAlso table.Length > N4_TableHeader.Strategy Then
                    name = N4_StrategyToString(table(N4_TableHeader.Strategy))
                Else
                    name = N4_TableToString(CByte(t))
                End If
                TableNumbers.Add(CByte(t))
                TablesListBox.Items.Add(t & ": " & name & " (" & table.Length & " bytes)")
            End If
        Next
        If TablesListBox.Items.Count > 0 Then
            ' Setting the selection raises SelectedIndexChanged, which fills the hex view.
            TablesListBox.SelectedIndex = 0
        Else
            HexTextBox.Text = "No tables have been read."
        End If
    End Sub

    Private Sub TablesListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TablesListBox.SelectedIndexChanged
        If TablesListBox.SelectedIndex < 0 Then Exit Sub
        Dim table() As Byte = N4_Tables(TableNumbers(TablesListBox.SelectedIndex))
        Dim sb As New System.Text.StringBuilder
        For address As Integer = 0 To table.Length - 1 Step 16
            Dim count As Integer = Math.Min(16, table.Length - address)
            sb.Append(address.ToString("X4")).Append(" ")
            Dim text As New System.Text.StringBuilder
            For i As Integer = 0 To 15
                If i < count Then
                    Dim b As Byte = table(address + i)
                    sb.Append(" ").Append(b.ToString("X2"))
                    text.Append(IIf(b >= 32 And b < 127, ChrW(b), "."))
                Else
                    sb.Append("   ")
                End If
            Next
            sb.Append("  ").Append(text.ToString).AppendLine()
        Next
        HexTextBox.Text = sb.ToString
    End Sub

End Class
