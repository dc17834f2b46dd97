''' <summary>
''' Lets the user choose the modem's access technology mode and its 2G, 3G and 4G bands. The
''' terminal (TerminalForm.7.vb) fills the members from the modem before ShowDialog and, on OK,
''' writes the chosen CurrentAcTMode, TelitNBPref and Bands* back to the modem. -1 and NO4GBANDS
''' mean "not read", and those settings are neither shown nor changed.
''' </summary>
Public Class AccessTechnologyAndBandsForm

    Friend MyParentTerminalForm As TerminalForm

    ' Index 0 to 4: Sierra Wireless AT+WWSM modes; Telit 2G, 3G, 4G (Cat 1), LTE-M, NB-IoT.
    Friend SupportedAcTModes() As Boolean
    Friend TelitNBPrefCapable As Boolean
    ' Sierra Wireless: AT+WWSM mode 0 to 4. Telit: TerminalForm.TelitMode bits. -1 = not known.
    Friend CurrentAcTMode As Short
    Friend TelitNBPref As Boolean
    Friend Supported2G() As Boolean
    Friend Supported3G() As Boolean
    Friend Supported4G() As Boolean
    ' 2G: band setting index. 3G: Sierra Wireless bit mask, Telit index. 4G: Telit bit masks,
    ' bit n = band n + 1 (Bands4GExt: band n + 65).
    Friend Bands2G As Short
    Friend Bands3G As Short
    Friend Bands4G As UInteger
    Friend Bands4GExt As UInteger

    Private Class Choice
        Friend ReadOnly Text As String
        Friend ReadOnly Value As Integer
        Friend Sub New(ByVal text As String, ByVal value As Integer)
            Me.Text = text
            Me.Value = value
        End Sub
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Private Make As Subroutines.ModemMake

    Private Sub AccessTechnologyAndBandsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim t As TerminalForm = MyParentTerminalForm
        Make = t.CurrentModem.Make
        Dim code As Integer = t.CurrentModem.Code

        ' Access technology modes the modem supports.
        If Make = Subroutines.ModemMake.SierraWireless Then
            For i As Integer = 0 To 4
                If Supported(SupportedAcTModes, i) Then AcTComboBox.Items.Add(New Choice(t.AcTInfoNoPref(CShort(i)), i))
            Next
        ElseIf Make = Subroutines.ModemMake.Telit Then
            ' The combinations the terminal can write (AT+WS46 / AT#WS46), each needing all its
            ' technologies supported; 2G+3G and 2G+3G+4G only on the models that take them.
            For Each mode As Integer In New Integer() {1, 2, 3, 4, 5, 6, 7, 8, 16, 24, 9, 17, 25}
                Dim ok As Boolean = True
                For bit As Integer = 0 To 4
                    If (mode And (1 << bit)) <> 0 AndAlso Not Supported(SupportedAcTModes, bit) Then ok = False
                Next
                If mode = 3 AndAlso Not ((code >= 32 And code <= 39) Or (code >= 41 And code <= 47)) Then ok = False
                If mode = 7 AndAlso Not (code >= 32 And code <= 39) Then ok = False
                If ok Then AcTComboBox.Items.Add(New Choice(t.AcTInfo(CShort(mode), False).Replace("(preferred)", ""), mode))
            Next
        End If
        SelectValue(AcTComboBox, CurrentAcTMode, t.AcTInfo(CurrentAcTMode, TelitNBPref))
        NBPrefCheckBox.Checked = TelitNBPref
        NBPrefCheckBox.Visible = Make = Subroutines.ModemMake.Telit AndAlso Supported(SupportedAcTModes, 3) AndAlso Supported(SupportedAcTModes, 4)

        ' 2G bands: one setting out of those supported.
        If Bands2G <> -1 Then
            For i As Integer = 0 To 7
                If Supported(Supported2G, i) Then Bands2GComboBox.Items.Add(New Choice(t.BandInfo2G(i), i))
            Next
            SelectValue(Bands2GComboBox, Bands2G, t.BandInfo2G(Bands2G))
        End If
        Bands2GLabel.Visible = Bands2G <> -1
        Bands2GComboBox.Visible = Bands2G <> -1

        ' 3G bands: a bit mask on Sierra Wireless, one setting on Telit.
        Bands3GComboBox.Visible = False
        Bands3GCheckedListBox.Visible = False
        If Bands3G <> -1 Then
            If Make = Subroutines.ModemMake.SierraWireless Then
                Bands3GCheckedListBox.Visible = True
                For i As Integer = 0 To 8
                    If Supported(Supported3G, i) Then
                        Dim name As String = t.BandInfo3G(1 << i)
                        If name = "" Then name = "Bit " & i
                        Bands3GCheckedListBox.Items.Add(New Choice(name, 1 << i), (Bands3G And (1 << i)) <> 0)
                    End If
                Next
            Else
                Bands3GComboBox.Visible = True
                For i As Integer = 0 To 8
                    If Supported(Supported3G, i) Then Bands3GComboBox.Items.Add(New Choice(t.BandInfo3G(i), i))
                Next
                SelectValue(Bands3GComboBox, Bands3G, t.BandInfo3G(Bands3G))
            End If
        End If
        Bands3GLabel.Visible = Bands3G <> -1

        ' 4G bands (Telit): bit masks, band n+1 for index n.
        If Bands4G <> TerminalForm.NO4GBANDS Then
            For i As Integer = 0 To 31
                If Supported(Supported4G, i) Then Bands4GCheckedListBox.Items.Add(New Choice("B" & (i + 1), i), ((Bands4G >> i) And 1UI) <> 0)
            Next
            If Bands4GExt <> TerminalForm.NO4GBANDS Then
                For i As Integer = 64 To 95
                    If Supported(Supported4G, i) Then Bands4GCheckedListBox.Items.Add(New Choice("B" & (i + 1), i), ((Bands4GExt >> (i - 64)) And 1UI) <> 0)
                Next
            End If
        End If
        Bands4GLabel.Visible = Bands4G <> TerminalForm.NO4GBANDS
        Bands4GCheckedListBox.Visible = Bands4G <> TerminalForm.NO4GBANDS

        UpdateControls()
    End Sub

    Private Shared Function Supported(ByVal list() As Boolean, ByVal index As Integer) As Boolean
        Return list IsNot Nothing AndAlso index >= 0 AndAlso index < list.Length AndAlso list(index)
    End Function

    ''' <summary>Selects the item holding value; a current value not in the list is added.</summary>
    Private Sub SelectValue(ByVal box As ComboBox, ByVal value As Integer, ByVal text As String)
        If value < 0 Then Exit Sub
        For Each c As Choice In box.Items
            If c.Value = value Then
                box.SelectedItem = c
                Exit Sub
            End If
        Next
        If text = "" Then text = CStr(value)
        box.SelectedIndex = box.Items.Add(New Choice(text & " (current)", value))
    End Sub

    Private Sub UpdateControls()
        Dim mode As Integer = -1
        If AcTComboBox.SelectedItem IsNot Nothing Then mode = CType(AcTComboBox.SelectedItem, Choice).Value
        ' NB-IoT preference applies to a Telit mode with both LTE-M and NB-IoT.
        NBPrefCheckBox.Enabled = TelitNBPrefCapable AndAlso mode >= 0 AndAlso (mode And 24) = 24
        ' A Telit mode must be chosen: the terminal always writes it.
        OK_Button.Enabled = Make <> Subroutines.ModemMake.Telit OrElse mode >= 0
    End Sub

    Private Sub AcTComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AcTComboBox.SelectedIndexChanged
        UpdateControls()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If AcTComboBox.SelectedItem IsNot Nothing Then CurrentAcTMode = CShort(CType(AcTComboBox.SelectedItem, Choice).Value)
        TelitNBPref = NBPrefCheckBox.Enabled AndAlso NBPrefCheckBox.Checked
        If Bands2G <> -1 AndAlso Bands2GComboBox.SelectedItem IsNot Nothing Then Bands2G = CShort(CType(Bands2GComboBox.SelectedItem, Choice).Value)
        If Bands3G <> -1 Then
            If Bands3GCheckedListBox.Visible Then
                Dim mask As Integer = 0
                For Each c As Choice In Bands3GCheckedListBox.CheckedItems
                    mask = mask Or c.Value
                Next
                Bands3G = CShort(mask)
            ElseIf Bands3GComboBox.SelectedItem IsNot Nothing Then
                Bands3G = CShort(CType(Bands3GComboBox.SelectedItem, Choice).Value)
            End If
        End If
        If Bands4G <> TerminalForm.NO4GBANDS Then
            Dim low As UInteger = 0
            Dim high As UInteger = 0
            For Each c As Choice In Bands4GCheckedListBox.CheckedItems
                If c.Value < 32 Then low = low Or (1UI << c.Value) Else high = high Or (1UI << (c.Value - 64))
            Next
            Bands4G = low
            If Bands4GExt <> TerminalForm.NO4GBANDS Then Bands4GExt = high
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
