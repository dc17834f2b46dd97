''' <summary>
''' Remote comms "Fill params": proposes the APN of the logger's SIM (the SIM issuer's APN,
''' else the home network's, as the terminal does) for editing; on OK the caller writes _APN
''' to the logger.
''' </summary>
Public Class FillAPNParamsForm

    ''' <summary>
    ''' Read by the caller after OK. Valid is set only when OK is pressed.
    ''' </summary>
    Friend _APN As APN = New APN

    Private Sub FillAPNParamsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iccid As String = Trim(Form1a.MyForm1.ICCIDTextBox.Text)
        Dim imsi As String = Trim(Form1a.MyForm1.IMSITextBox.Text)
        Dim proposed As APN = New APN
        ' The SIM issuer's APN wins. The home network found from the IMSI is tried only when the
        ' issuer has an empty server, and an empty server means no APN is known.
        Dim issuer As SIMIssuer = FindSIMIssuerFromICCID(iccid)
        If issuer._APN.Server <> "" Then
            proposed = issuer._APN
            SourceLabel.Text = "APN of the SIM issuer: " & issuer.LongNameAndCountry()
        Else
            Dim homeNetwork As Network = FindNetworkFromIMSI(imsi)
            If homeNetwork._APN.Server <> "" Then
                proposed = homeNetwork._APN
                SourceLabel.Text = "APN of the home network: " & homeNetwork.LongNameAndCountry()
            Else
                SourceLabel.Text = "No APN is known for this SIM: enter the APN parameters."
            End If
        End If
        ServerTextBox.Text = proposed.Server
        UsernameTextBox.Text = proposed.Username
        PasswordTextBox.Text = proposed.Password
        UpdateOK()
    End Sub

    Private Sub UpdateOK()
        ' Only the server is required, and a server made only of spaces counts as empty. Username
        ' and password may be blank.
        OK_Button.Enabled = Trim(ServerTextBox.Text) <> ""
    End Sub

    Private Sub ServerTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ServerTextBox.TextChanged
        UpdateOK()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' All three values are trimmed before they are stored for the caller.
        _APN.Server = Trim(ServerTextBox.Text)
        _APN.Username = Trim(UsernameTextBox.Text)
        _APN.Password = Trim(PasswordTextBox.Text)
        _APN.Valid = True
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
