Imports System.Text.RegularExpressions

''' <summary>
''' Shows the modem's network and registration state and lets the user search the networks in
''' range and register on one (AT+COPS=1) or go back to automatic selection (AT+COPS=0). All
''' commands go through the terminal's modem session (MyParentTerminalForm.ModemCmd).
''' </summary>
Public Class NetworksAndRegistrationForm

    Friend MyParentTerminalForm As TerminalForm

    Private Busy As Boolean
    Private CloseRequested As Boolean

    ''' <summary>Returns True when the command was aborted or the port failed.</summary>
    Private Function Cmd(ByVal command As String, ByVal timeout As Integer) As Boolean
        ' Marks the form busy and greys out every button before the command is sent, so no second
        ' command can start while this one waits. The keep-awake timer is stopped for the duration
        ' and restarted only when the command was not aborted. A close asked for meanwhile is
        ' carried out by BeginInvoke after this handler returns. Callers read the answer from
        ' Reply and stop on True.
        Busy = True
        UpdateButtons()
        MyParentTerminalForm.StopKeepModemAwakeTimer()
        Dim aborted As Boolean = MyParentTerminalForm.ModemCmd(command, timeout)
        If Not aborted Then MyParentTerminalForm.StartKeepModemAwakeTimer()
        Busy = False
        UpdateButtons()
        If CloseRequested Then BeginInvoke(New MethodInvoker(AddressOf Close))
        Return aborted
    End Function

    ''' <summary>
    ''' Last text received by the terminal's modem session; it only belongs to a command after Cmd
    ''' has returned False.
    ''' </summary>
    Private ReadOnly Property Reply As String
        Get
            Return MyParentTerminalForm.Rx
        End Get
    End Property

    Private Sub UpdateButtons()
        RefreshButton.Enabled = Not Busy
        SearchButton.Enabled = Not Busy
        AutomaticButton.Enabled = Not Busy
        ' Register also needs a network picked in the list, so this handler runs again when the
        ' selection changes.
        RegisterButton.Enabled = Not Busy And NetworksListView.SelectedItems.Count > 0
        NetworksListView.Enabled = Not Busy
    End Sub

    Private Sub NetworksAndRegistrationForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ShowStatus()
    End Sub

    Private Sub ShowStatus()
        Dim m As TerminalForm.Modem = MyParentTerminalForm.CurrentModem
        Dim s As String = "Modem:        " & m.Name & ", " & m.Version & vbCrLf
        StatusTextBox.Text = s & "Reading..."

        ' The first command makes +COPS? report the operator as a numeric code, which
        ' FindNetworkFromIMSI can look up. OrElse skips the query when the first command was
        ' aborted.
        If Cmd("AT+COPS=3,2", -1) OrElse Cmd("AT+COPS?", -1) Then Exit Sub
        ' Mid from 8 skips the seven characters "+COPS: "; the fields are then read as mode,
        ' format, operator and access technology.
        Dim f As List(Of String) = ParseFields(Mid(Reply, 8))
        If Reply.StartsWith("+COPS:") AndAlso f.Count >= 1 Then
            ' 1 is shown as manual and 4 as manual with automatic fallback; any other value is
            ' shown as automatic.
            s &= "Selection:    " & If(Val(f(0)) = 1, "Manual", If(Val(f(0)) = 4, "Manual, automatic if it fails", "Automatic")) & vbCrLf
            If f.Count >= 3 Then
                ' With no access technology field the network is taken as 2G.
                Dim act As AccessTechnology = AccessTechnology._2G
                If f.Count > 3 Then act = CType(Val(f(3)), AccessTechnology)
                s &= "Network:      " & AcTtoString(act) & "  " & f(2) & "  " & FindNetworkFromIMSI(f(2)).LongNameAndCountry() & vbCrLf
            Else
                s &= "Network:      none" & vbCrLf
            End If
        Else
            ' Any other reply, such as an error, is shown raw with its description.
            s &= "Network:      " & Reply & "  " & FindModemErrorFromString(Reply).Description & vbCrLf
        End If

        For Each q As String In New String() {"CREG", "CGREG", "CEREG"}
            If Cmd("AT+" & q & "?", -1) Then Exit Sub
            If Reply.StartsWith("+" & q) Then
                ' Mid from q.Length + 4 skips "+", the name, ":" and the space, so "+CGREG: 0,1"
                ' gives the fields from "0,1". The second field is the registration state.
                Dim r As List(Of String) = ParseFields(Mid(Reply, q.Length + 4))
                If r.Count >= 2 Then
                    s &= (q & " register:").PadRight(16) & RegStateToString(CType(Val(r(1)), RegState)) & vbCrLf
                End If
            End If
        Next

        If Cmd("AT+CSQ", -1) Then Exit Sub
        If Reply.StartsWith("+CSQ") Then
            Dim rssi As Integer = CInt(Val(Mid(Reply, 6)))
            s &= "Signal:       " & If(rssi = 99, "not known", CStr(rssi * 2 - 113) & " dBm") & vbCrLf
        End If
        StatusTextBox.Text = s
    End Sub

    Private Sub RefreshButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshButton.Click
        ShowStatus()
    End Sub

    Private Sub SearchButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        NetworksListView.Items.Clear()
        StatusTextBox.AppendText(vbCrLf & "Searching for networks (may take 3 minutes, Close to stop)...")
        ' The timeout of 180000 is three minutes in milliseconds, which matches the prompt.
        If Cmd("AT+COPS=?", 180000) Then Exit Sub
        ' +COPS: (2,"long name","short name","23415",7),(1,...),,(0-4),(0-2)
        Dim found As Integer = 0
        ' Only entries with three quoted strings match, so the trailing ranges such as (0-4) are
        ' skipped. For (2,"long name","short name","23415",7), the groups are status 2, names,
        ' code 23415 and access technology 7.
        For Each m As Match In Regex.Matches(Reply, "\((\d),""([^""]*)"",""([^""]*)"",""(\d+)""(?:,(\d+))?\)")
            Dim status As String
            Select Case m.Groups(1).Value
                Case "1" : status = "Available"
                Case "2" : status = "Current"
                Case "3" : status = "Forbidden"
                Case Else : status = "Unknown"
            End Select
            Dim item As New ListViewItem(status)
            ' An operator with an empty long name is named from its numeric code.
            item.SubItems.Add(If(m.Groups(2).Value <> "", m.Groups(2).Value, FindNetworkFromIMSI(m.Groups(4).Value).LongNameAndCountry()))
            item.SubItems.Add(m.Groups(4).Value)
            If m.Groups(5).Success Then
                item.SubItems.Add(AcTtoString(CType(CInt(m.Groups(5).Value), AccessTechnology)))
                ' The Tag holds the access technology text that Register appends to the command;
                ' it is empty when the network gave none.
                item.Tag = m.Groups(5).Value
            Else
                item.SubItems.Add("")
                item.Tag = ""
            End If
            NetworksListView.Items.Add(item)
            found += 1
        Next
        ' No entry matched, so the reply is shown as an error.
        If found = 0 Then
            StatusTextBox.AppendText(" " & Reply & "  " & FindModemErrorFromString(Reply).Description)
        Else
            StatusTextBox.AppendText(" " & found & " found")
        End If
    End Sub

    Private Sub NetworksListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NetworksListView.SelectedIndexChanged
        UpdateButtons()
    End Sub

    Private Sub RegisterButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RegisterButton.Click
        If NetworksListView.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = NetworksListView.SelectedItems(0)
        ' Registers by numeric code from the third column, giving for example
        ' AT+COPS=1,2,"23415",7.
        Dim command As String = "AT+COPS=1,2,""" & item.SubItems(2).Text & """"
        If CStr(item.Tag) <> "" Then command &= "," & CStr(item.Tag)
        Register(command)
    End Sub

    Private Sub AutomaticButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AutomaticButton.Click
        Register("AT+COPS=0")
    End Sub

    Private Sub Register(ByVal command As String)
        StatusTextBox.AppendText(vbCrLf & command & "...")
        If Cmd(command, 120000) Then Exit Sub
        If ParseModemError(Reply) <> 0 Then
            MsgBox(command & vbCrLf & Reply & "  " & FindModemErrorFromString(Reply).Description, MsgBoxStyle.Exclamation)
        End If
        ' The status is read again whether registration worked or not.
        ShowStatus()
    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub NetworksAndRegistrationForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A command still waiting for the modem is aborted first; the form closes when it returns.
        If Busy Then
            ' While Busy, the running command is aborted and the close is cancelled. Cmd calls
            ' Close again once the command returns, and the second pass, no longer Busy, only
            ' stops the keep-awake timer.
            MyParentTerminalForm.AbortModemComms = True
            CloseRequested = True
            e.Cancel = True
        Else
            MyParentTerminalForm.StopKeepModemAwakeTimer()
        End If
    End Sub

End Class
