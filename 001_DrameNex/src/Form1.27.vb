' Form1's communications settings page turns check boxes, combo boxes and text boxes into bits and
' fixed-width fields of the C4_Memory byte array, then calls C4_CQAddWrite with the start address
' and byte count of what changed. Almost every handler acts only while its control is Enabled, so
' code that fills a disabled control changes no memory. UpdateRxMsgCB, UpdateRxMsgText and
' UpdateDailyRxMsgCB re-derive the receive-message controls from bytes 523, 527 and 677, and the
' handlers that change those bytes call them. Several text boxes are two views of one memory
' block, and the number context menus prefix a number with a one-letter mode code through
' SetLPPCommsMode.
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Math
Imports System.Runtime.Serialization.Formatters.Binary
Imports DrameNex.EventHandlerTypes

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

    ''' <summary>
    ''' Lays a HelpForm over this form, inset 10 pixels each side, 53 below its top and 80 shorter.
    ''' DrameNexHelp.FormInUse stays True for the whole modal session and is cleared only after
    ''' Dispose.
    ''' </summary>
    Private Sub ErrorCategoryInfoPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorCategoryInfoPictureBox.Click
        Dim ECframe As New HelpForm
        DrameNexHelp.FormInUse = True
        ECframe.Top = Me.Top + 53
        ECframe.Height = Me.Height - 80
        ECframe.Left = Me.Left + 10
        ECframe.Width = Me.Width - 20
        ECframe.HelpFile = "ErrorCategories.rtf"
        ECframe.ShowDialog()
        ECframe.Dispose()
        DrameNexHelp.FormInUse = False
    End Sub

    Private Sub UpdateRxMsgCB()
        ' True if bit 0x40 of byte 523 (the DailyRxMsgCheckBox bit) or any of the low three bits
        ' of byte 527 (the sub-daily interval code) is set.
        Dim C4RxMsgFeatures As Boolean = (C4_Memory(523) And &H40) > 0 Or (C4_Memory(527) And &H7) > 0

        If C4RxMsgFeatures Then RxMsgCheckBox.Checked = True

        ' A receive period other than the 12 the check box writes also counts as active. Example:
        ' 677 = 6 leaves the box disabled, so the user cannot clear it.
        Dim C4_TCPUDP_RxActive As Boolean = C4_Memory(677) > 0 And C4_Memory(677) <> 12
        RxMsgCheckBox.Enabled = Not (C4RxMsgFeatures Or C4_TCPUDP_RxActive)
        UpdateRxMsgText()
    End Sub

    Private Sub UpdateRxMsgText()
        ' Byte 677 holds a period in tens of seconds. Example: 12 gives "Receive SMS msgs (120
        ' secs)", and 0 gives no suffix.
        RxMsgCheckBox.Text = "Receive SMS msgs" + IIf(C4_Memory(677) > 0, _
                                                      " (" & C4_Memory(677) * 10 & " secs)", _
                                                      "")
    End Sub

    Private Sub RxMsgCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RxMsgCheckBox.CheckedChanged
        If RxMsgCheckBox.Enabled Then
            ' Xor goes on only when the box and memory disagree, so a state that already matches
            ' memory writes nothing.
            If RxMsgCheckBox.Checked Xor C4_Memory(677) > 0 Then
                If RxMsgCheckBox.Checked Then
                    C4_Memory(677) = 12
                Else
                    C4_Memory(677) = 0
                End If
                C4_CQAddWrite(677, 1, CommsEvent.None, 1)

                UpdateRxMsgText()
            End If
        End If
    End Sub

    Private Sub SubDailyRxMsgCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles C4_SubDailyRxCheckBox.CheckedChanged
        If C4_SubDailyRxCheckBox.Enabled Then
            ' The box counts as on in memory when the interval code in the low three bits of 527
            ' is nonzero.
            If C4_SubDailyRxCheckBox.Checked Xor (C4_Memory(527) And &H7) > 0 Then
                If C4_SubDailyRxCheckBox.Checked Then
                    C4_SubDailyRxMsgIntervalComboBox.Enabled = True
                    ' Choosing the last item while the combo is enabled fires its
                    ' SelectedIndexChanged, which writes the interval code into bytes 527 and 521.
                    C4_SubDailyRxMsgIntervalComboBox.SelectedIndex = C4_SubDailyRxMsgIntervalComboBox.Items.Count - 1
                Else
                    ' The index is cleared while the combo is still enabled, so its handler runs
                    ' with no selection and clears the interval bits. Disabling first would skip
                    ' that write.
                    C4_SubDailyRxMsgIntervalComboBox.SelectedIndex = -1
                    C4_SubDailyRxMsgIntervalComboBox.Enabled = False
                End If

                ' The interval code is an input to UpdateRxMsgCB, so the receive check box is
                ' re-derived after it changes.
                UpdateRxMsgCB()
            End If
        End If
    End Sub

    Private Sub SubDailyRxMsgIntervalComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C4_SubDailyRxMsgIntervalComboBox.SelectedIndexChanged
        If C4_SubDailyRxMsgIntervalComboBox.Enabled Then

            ' The 0xBE mask clears bits 0x40 and 0x01 of 521, the range flag, and 0xF8 clears the
            ' 3-bit interval code of 527. With no selection both stay cleared.
            Dim cmv As Byte = C4_Memory(521) And &HBE
            Dim rmv As Byte = C4_Memory(527) And &HF8

            If C4_SubDailyRxMsgIntervalComboBox.SelectedIndex >= 0 Then
                ' One code 1–7 serves three ranges: 0x40 in 521 for minute steps, 0x01 for 5–30
                ' minutes, neither for hours. Example: "15 mins" gives code 3 with flag 0x01, "3
                ' mins" code 3 with 0x40, and "3 hours" code 3 with no flag.
                Select Case C4_SubDailyRxMsgIntervalComboBox.SelectedItem.ToString
                    Case "1 min" : rmv += 1 : cmv += &H40
                    Case "2 mins" : rmv += 2 : cmv += &H40
                    Case "3 mins" : rmv += 3 : cmv += &H40
                    Case "4 mins" : rmv += 4 : cmv += &H40

                    Case "5 mins" : rmv += 1 : cmv += 1
                    Case "6 mins" : rmv += 5 : cmv += &H40
                    Case "10 mins" : rmv += 2 : cmv += 1

                    Case "12 mins" : rmv += 7 : cmv += &H40
                    Case "15 mins" : rmv += 3 : cmv += 1
                    Case "20 mins" : rmv += 4 : cmv += 1
                    Case "30 mins" : rmv += 5 : cmv += 1

                    Case "Hour" : rmv += 1
                    Case "2 hours" : rmv += 2
                    Case "3 hours" : rmv += 3
                    Case "4 hours" : rmv += 4

                    Case "6 hours" : rmv += 5
                    Case "8 hours" : rmv += 6
                    Case "12 hours" : rmv += 7

                End Select
            End If

            ' Interval control
            If CurrentFeatures_C4._30MinsCommsInterval And cmv <> C4_Memory(521) Then
                ' Reached only when the _30MinsCommsInterval feature is present and the flag bits
                ' differ. Otherwise byte 521 is left as it is, while 527 is still updated below.
                C4_Memory(521) = cmv
                C4_CQAddWrite(521, 1, CommsEvent.None, 1)
            End If

            ' Each byte is written only when its value changes, so reselecting the same interval
            ' queues nothing.
            If rmv <> C4_Memory(527) Then
                C4_Memory(527) = rmv
                C4_CQAddWrite(527, 1, CommsEvent.None, 1)
            End If
        End If
    End Sub

    Private Sub SubDailyRxMsgSyncComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubDailyRxMsgSyncComboBox.SelectedIndexChanged
        If SubDailyRxMsgSyncComboBox.Enabled Then
            ' Bit 0x08 of 527 is set when the second sync entry is chosen. The 0xF7 mask keeps the
            ' interval code in bits 0–2.
            C4_Memory(527) = (C4_Memory(527) And &HF7) _
                + IIf(SubDailyRxMsgSyncComboBox.SelectedIndex = 1, 8, 0) ' Rx Sync bit
            C4_CQAddWrite(527, 1, CommsEvent.None, 1)
        End If
    End Sub

    Private Sub StatusMsgCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusMsgCheckBox.CheckedChanged
        If StatusMsgCheckBox.Enabled Then
            ' Bit 0x02 of byte 664. The 0xFD mask keeps the clock-sync bit 0x04 that shares the
            ' byte.
            C4_Memory(664) = (C4_Memory(664) And &HFD) _
                + IIf(StatusMsgCheckBox.Checked, 2, 0)
            C4_CQAddWrite(664, 1, CommsEvent.None, 1)
        End If
    End Sub

    Private Sub ClockSyncCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClockSyncCheckBox.CheckedChanged
        If ClockSyncCheckBox.Enabled Then
            ' Bit 0x04 of byte 664. The 0xFB mask keeps the status bit 0x02.
            C4_Memory(664) = (C4_Memory(664) And &HFB) _
                + IIf(ClockSyncCheckBox.Checked, 4, 0)
            C4_CQAddWrite(664, 1, CommsEvent.None, 1)
        End If
    End Sub

    Private Sub UpdateDailyRxMsgCB()
        ' Tests bits 0x9F, which leave out 0x40, so this check box's own bit cannot keep it
        ' visible.
        Dim C4RxMsgFeatures As Boolean = (C4_Memory(523) And &H9F) = 0

        If C4RxMsgFeatures Then
            ' Unchecking while enabled fires DailyRxMsgCheckBox_CheckedChanged, which clears bit
            ' 0x40 of 523 before the box is hidden.
            DailyRxMsgCheckBox.Checked = False
            DailyRxMsgCheckBox.Visible = False
        Else
            DailyRxMsgCheckBox.Visible = True
        End If
    End Sub

    Private Sub DailyRxMsgCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DailyRxMsgCheckBox.CheckedChanged
        If DailyRxMsgCheckBox.Enabled Then
            ' Bit 0x40 of 523 is also one input of UpdateRxMsgCB, which is therefore called after
            ' the write.
            C4_Memory(523) = (C4_Memory(523) And &HBF) _
                + IIf(DailyRxMsgCheckBox.Checked, 64, 0)
            C4_CQAddWrite(523, 1, CommsEvent.None, 1)

            UpdateRxMsgCB()
        End If
    End Sub

    Private Sub DataCallNumber1TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataCallNumber1TextBox.TextChanged
        If DataCallNumber1TextBox.Enabled And DataNumbersPanel.Visible Then
            ' Numbers 1 and 2 fill 16 NUL-padded bytes each at 768 and 784, together the 32-byte
            ' server URL field that FillParamsButton_Click writes. ServerURLTextBox is rebuilt
            ' from both.
            StringToMemoryArray(DataCallNumber1TextBox.Text.PadRight(16, Chr(0)), 768)
            C4_CQAddWrite(768, 16, CommsEvent.None, 1)

            ServerURLTextBox.Text = DataCallNumber1TextBox.Text

            ' The URL continues into number 2 only when number 1 fills all 16 characters.
            If DataCallNumber1TextBox.TextLength = 16 Then ServerURLTextBox.Text += DataCallNumber2TextBox.Text
        End If
    End Sub

    Private Sub DataCallNumber2TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataCallNumber2TextBox.TextChanged
        If DataCallNumber2TextBox.Enabled And DataNumbersPanel.Visible Then

            StringToMemoryArray(DataCallNumber2TextBox.Text.PadRight(16, Chr(0)), 784)

            C4_CQAddWrite(784, 16, CommsEvent.None, 1)

            ' Keeps the first 16 URL characters, which come from number 1, and replaces the rest.
            If ServerURLTextBox.TextLength >= 16 Then ServerURLTextBox.Text = Strings.Left(ServerURLTextBox.Text, 16) + DataCallNumber2TextBox.Text
        End If
    End Sub

    Private Sub DataCallNumber3TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataCallNumber3TextBox.TextChanged
        If DataCallNumber3TextBox.Enabled And DataNumbersPanel.Visible Then
            StringToMemoryArray(DataCallNumber3TextBox.Text.PadRight(16, Chr(0)), 800)
            C4_CQAddWrite(800, 16, CommsEvent.None, 1)

            ' Byte 800 is also the 5-byte port field written by FillParamsButton_Click, so the
            ' port box shows the first five characters.
            ServerPortTextBox.Text = Strings.Left(DataCallNumber3TextBox.Text, 5)
        End If
    End Sub

    Private Sub RetryModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RetryModeComboBox.SelectedIndexChanged
        ' Bit 0x40 of byte 526, set for the second retry mode. The handler does nothing without
        ' the SingleSequenceDialout feature.
        If RetryModeComboBox.Enabled And CurrentFeatures_C4.SingleSequenceDialout Then
            C4_Memory(526) = (C4_Memory(526) And &HBF) + IIf(RetryModeComboBox.SelectedIndex = 1, 64, 0)
            C4_CQAddWrite(526, 1, CommsEvent.None, 1)
        End If
    End Sub

    Private Sub OfficeSMSTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OfficeSMSTextBox.TextChanged
        If OfficeSMSTextBox.Enabled Then

            ' Office SMS numbers are 16 NUL-padded bytes at 832 and at 1120.
            StringToMemoryArray(OfficeSMSTextBox.Text.PadRight(16, Chr(0)), 832)

            C4_CQAddWrite(832, 16, CommsEvent.None, 1)
        End If
    End Sub

    Private Sub OfficeSMS2TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OfficeSMS2TextBox.TextChanged
        If OfficeSMS2TextBox.Enabled Then

            StringToMemoryArray(OfficeSMS2TextBox.Text.PadRight(16, Chr(0)), 1120)

            C4_CQAddWrite(1120, 16, CommsEvent.None, 1)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the number menu every time it opens: visibility comes from the pressure-alarm
    ''' features, and a number's mode can be changed only outside WITS mode and with one of those
    ''' features.
    ''' </summary>
    Private Sub MSISDNContextMenuStrip_Opening(ByVal sender As ContextMenuStrip, ByVal e As System.ComponentModel.CancelEventArgs) Handles MSISDNContextMenuStrip.Opening
        Dim CanWriteToLPP As Boolean

        CanWriteToLPP = (GetRemoteCommsModeFromCB() <> RemoteCommsMode.WITS) And _
            (CurrentFeatures_C4.GPRSPressureControlAlarms Or CurrentFeatures_C4.TCPUDPPressureControlAlarms)

        TCPtoServer1ToolStripMenuItem.Visible = CurrentFeatures_C4.GPRSPressureControlAlarms And Not CurrentFeatures_C4.TCPUDPPressureControlAlarms
        TCPtoServer2ToolStripMenuItem.Visible = CurrentFeatures_C4.TCPUDPPressureControlAlarms
        TCPtoServer2AndCSDToolStripMenuItem.Visible = CurrentFeatures_C4.TCPUDPPressureControlAlarms
        UDPtoServer2ToolStripMenuItem.Visible = CurrentFeatures_C4.TCPUDPPressureControlAlarms
        UDPtoServer2AndCSDToolStripMenuItem.Visible = CurrentFeatures_C4.TCPUDPPressureControlAlarms

        SMStoControllerToolStripMenuItem.Enabled = CanWriteToLPP
        TCPtoServer1ToolStripMenuItem.Enabled = CanWriteToLPP
        TCPtoServer2ToolStripMenuItem.Enabled = CanWriteToLPP
        TCPtoServer2AndCSDToolStripMenuItem.Enabled = CanWriteToLPP
        UDPtoServer2ToolStripMenuItem.Enabled = CanWriteToLPP
        UDPtoServer2AndCSDToolStripMenuItem.Enabled = CanWriteToLPP

        ' Exactly one item ends up checked. The GPRS marker wins; otherwise the case-sensitive
        ' first character picks the mode, so "u0123" means UDP and CSD, and any other leading
        ' character means SMS.
        SMStoControllerToolStripMenuItem.Checked = False
        TCPtoServer1ToolStripMenuItem.Checked = False
        TCPtoServer2ToolStripMenuItem.Checked = False
        TCPtoServer2AndCSDToolStripMenuItem.Checked = False
        UDPtoServer2ToolStripMenuItem.Checked = False
        UDPtoServer2AndCSDToolStripMenuItem.Checked = False

        If IsLPPGPRS() Then
            TCPtoServer1ToolStripMenuItem.Checked = True
            Exit Sub
        End If

        Select Case Strings.Left(sender.SourceControl.Text, 1)
            Case "T" : TCPtoServer2ToolStripMenuItem.Checked = True
            Case "t" : TCPtoServer2AndCSDToolStripMenuItem.Checked = True
            Case "U" : UDPtoServer2ToolStripMenuItem.Checked = True
            Case "u" : UDPtoServer2AndCSDToolStripMenuItem.Checked = True
            Case Else : SMStoControllerToolStripMenuItem.Checked = True
        End Select

    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        ' Each of these menu handlers acts on the text box its context menu opened from, reached
        ' through the item's late-bound Owner.
        CType(CType(sender.Owner, ContextMenuStrip).SourceControl, TextBox).Cut()

    End Sub

    Private Sub CopyToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem1.Click
        CType(CType(sender.Owner, ContextMenuStrip).SourceControl, TextBox).Copy()

    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        CType(CType(sender.Owner, ContextMenuStrip).SourceControl, TextBox).Paste()

    End Sub

    ' CopyContextMenuStrip serves read-only boxes (serial number, ICCID, IMSI), so the whole text
    ' is copied.
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Dim tb As TextBox = CType(CType(sender.Owner, ContextMenuStrip).SourceControl, TextBox)
        ' Clipboard.SetText rejects an empty string, so an empty box copies nothing.
        If tb.Text <> "" Then Clipboard.SetText(tb.Text)
    End Sub

    Private Sub TextBoxContextMenuStrip_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxContextMenuStrip.Opening
        ' Menus opened from anything but a TextBox are cancelled.
        Dim tb As TextBox = TryCast(TextBoxContextMenuStrip.SourceControl, TextBox)
        If tb Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If
        Dim editable As Boolean = tb.Enabled And Not tb.ReadOnly
        ' Cut, Paste and Delete need an enabled, writable box, while Copy needs only a selection,
        ' so read-only text can still be copied.
        TBCutToolStripMenuItem.Enabled = editable And tb.SelectionLength > 0
        TBCopyToolStripMenuItem.Enabled = tb.SelectionLength > 0
        TBPasteToolStripMenuItem.Enabled = editable And Clipboard.ContainsText
        TBDeleteToolStripMenuItem.Enabled = editable And tb.SelectionLength > 0
        TBSelectAllToolStripMenuItem.Enabled = tb.TextLength > 0
    End Sub

    Private Sub TBCutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBCutToolStripMenuItem.Click
        CType(CType(sender.Owner, ContextMenuStrip).SourceControl, TextBox).Cut()
    End Sub

    Private Sub TBCopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBCopyToolStripMenuItem.Click
        CType(CType(sender.Owner, ContextMenuStrip).SourceControl, TextBox).Copy()
    End Sub

    Private Sub TBPasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBPasteToolStripMenuItem.Click
        CType(CType(sender.Owner, ContextMenuStrip).SourceControl, TextBox).Paste()
    End Sub

    Private Sub TBDeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBDeleteToolStripMenuItem.Click
        ' Deletes by replacing the selection with nothing, which leaves the clipboard untouched.
        CType(CType(sender.Owner, ContextMenuStrip).SourceControl, TextBox).SelectedText = ""
    End Sub

    Private Sub TBSelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBSelectAllToolStripMenuItem.Click
        CType(CType(sender.Owner, ContextMenuStrip).SourceControl, TextBox).SelectAll()
    End Sub

    Private Sub SMStoControllerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SMStoControllerToolStripMenuItem.Click
        SetLPPCommsMode("", CType(CType(sender.Owner, ContextMenuStrip).SourceControl, System.Windows.Forms.TextBox))
    End Sub

    Private Sub TCPtoServer1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TCPtoServer1ToolStripMenuItem.Click
        ' With five pager numbers, numbers 2–5 are emptied. Their TextChanged handlers then write
        ' zeroed 16-byte fields if the boxes are enabled.
        If CurrentFeatures_C4._5PagerSMSNums Then
            PagerSMS2TextBox.Text = ""
            PagerSMS3TextBox.Text = ""
            PagerSMS4TextBox.Text = ""
            PagerSMS5TextBox.Text = ""
        End If

        ' Number 1 gets the GPRS marker, and its TextChanged handler then disables
        ' PagerSMSExtraPanel.
        PagerSMS1TextBox.Text = LPPGPRS
    End Sub

    Private Sub UDPtoServer2ToolStripMenuItem_Click(ByVal sender As ToolStripMenuItem, ByVal e As System.EventArgs) Handles UDPtoServer2ToolStripMenuItem.Click
        SetLPPCommsMode("U", CType(CType(sender.Owner, ContextMenuStrip).SourceControl, TextBox))
    End Sub

    Private Sub UDPtoServer2AndCSDToolStripMenuItem_Click(ByVal sender As ToolStripMenuItem, ByVal e As System.EventArgs) Handles UDPtoServer2AndCSDToolStripMenuItem.Click
        SetLPPCommsMode("u", CType(CType(sender.Owner, ContextMenuStrip).SourceControl, TextBox))
    End Sub


    Private Sub TCPtoServer2ToolStripMenuItem_Click(ByVal sender As ToolStripMenuItem, ByVal e As System.EventArgs) Handles TCPtoServer2ToolStripMenuItem.Click
        SetLPPCommsMode("T", CType(CType(sender.Owner, ContextMenuStrip).SourceControl, TextBox))
    End Sub

    Private Sub TCPtoServer2AndCSDToolStripMenuItem_Click(ByVal sender As ToolStripMenuItem, ByVal e As System.EventArgs) Handles TCPtoServer2AndCSDToolStripMenuItem.Click
        SetLPPCommsMode("t", CType(CType(sender.Owner, ContextMenuStrip).SourceControl, TextBox))
    End Sub

    ''' <summary>
    ''' s is the mode prefix: "" for SMS, T or t for TCP, U or u for UDP. Example: with MaxLength
    ''' 16, "0123456789012345" and "U" give "U012345678901234" after the user agrees.
    ''' </summary>
    Private Sub SetLPPCommsMode(ByVal s As String, ByRef tb As TextBox)
        If IsLPPGPRS() Then
            ' The GPRS marker in number 1 is cleared, then the prefix is prepended below.
            PagerSMS1TextBox.Text = ""
        Else
            ' A number that already starts with T or U in either case keeps its length: SMS
            ' removes the letter, and any other mode overwrites it through the Mid statement.
            Select Case UCase(Strings.Left(tb.Text, 1))
                Case "T", "U"
                    If s = "" Then
                        ' Mode change Tx/Rx - UDP/TCP - does not require entire field reformat.
                        tb.Text = Mid(tb.Text, 2)
                    Else
                        Mid(tb.Text, 1, 1) = s
                    End If

                    Exit Sub
            End Select
        End If

        ' Prefixing a full number drops its last digit, so the user is asked first. No is the
        ' default button.
        If s.Length > 0 And tb.Text.Length = tb.MaxLength Then
            If MsgBox("Changing to this mode will delete the last digit of the number." + vbNewLine + "Proceed?",
                      MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
        End If
        tb.Text = Strings.Left(s & tb.Text, tb.MaxLength)

    End Sub


    Private Sub PagerSMS1TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PagerSMS1TextBox.TextChanged
        If PagerSMS1TextBox.Enabled Then
            ' Pager numbers are 16 NUL-padded bytes at 816, 880, 896, 912 and 928. Only number 1
            ' also sets PagerSMSExtraPanel.
            StringToMemoryArray(PagerSMS1TextBox.Text.PadRight(16, Chr(0)), 816)
            C4_CQAddWrite(816, 16, CommsEvent.None, 1)

            PagerSMSExtraPanel.Enabled = Not IsLPPGPRS()
        End If
    End Sub

    Private Sub PagerSMS2TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PagerSMS2TextBox.TextChanged
        If PagerSMS2TextBox.Enabled Then
            StringToMemoryArray(PagerSMS2TextBox.Text.PadRight(16, Chr(0)), 880)
            C4_CQAddWrite(880, 16, CommsEvent.None, 1)
        End If
    End Sub

    Private Sub PagerSMS3TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PagerSMS3TextBox.TextChanged
        If PagerSMS3TextBox.Enabled Then
            StringToMemoryArray(PagerSMS3TextBox.Text.PadRight(16, Chr(0)), 896)
            C4_CQAddWrite(896, 16, CommsEvent.None, 1)
        End If

    End Sub

    Private Sub PagerSMS4TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PagerSMS4TextBox.TextChanged
        If PagerSMS4TextBox.Enabled Then
            StringToMemoryArray(PagerSMS4TextBox.Text.PadRight(16, Chr(0)), 912)
            C4_CQAddWrite(912, 16, CommsEvent.None, 1)
        End If

    End Sub

    Private Sub PagerSMS5TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PagerSMS5TextBox.TextChanged
        If PagerSMS5TextBox.Enabled Then
            StringToMemoryArray(PagerSMS5TextBox.Text.PadRight(16, Chr(0)), 928)
            C4_CQAddWrite(928, 16, CommsEvent.None, 1)
        End If

    End Sub

    Private Sub CGCLASSModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CGCLASSModeComboBox.SelectedIndexChanged
        If CGCLASSModeComboBox.Enabled Then
            ' Changing the mode reads byte 746 instead of writing it. The event name carries that
            ' address in hex (0x2EA).
            C4_CQAddRead(746, 1, CommsEvent.C4_Update02EA, 1)
        End If
    End Sub

    Private Sub FillParamsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FillParamsButton.Click
        Dim ParamsForm As New FillAPNParamsForm

        DrameNexHelp.FormInUse = True
        ' Nothing is written unless the form returns OK. The form is disposed either way.
        If ParamsForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Trim(ServerURLTextBox.Text) = "" Then
                ' A blank server URL gets defaults: a 32-byte URL at 768 and a 5-byte port at 800,
                ' sent as one 37-byte write. The event name matches 768 in hex (0x300).
                StringToMemoryArray("gprs.dataserver.example".PadRight(32, Chr(0)), 768)
                StringToMemoryArray("1801".PadRight(5, Chr(0)), 800)
                C4_CQAddWrite(768, 37, CommsEvent.C4_M0300, 1)
            End If ' default pressure data

            ' Update primary APN
            StringToMemoryArray(ParamsForm._APN.Server.PadRight(32, Chr(0)), 960)
            ' Primary APN layout: server 32 bytes at 960, username 32 at 992, password 16 at 1024,
            ' and one byte at 1040, so 16 * 5 + 1 = 81 bytes from 960.
            StringToMemoryArray(ParamsForm._APN.Username.PadRight(32, Chr(0)), 992)
            StringToMemoryArray(ParamsForm._APN.Password.PadRight(16, Chr(0)), 1024)

            C4_Memory(1040) = 0
            PrimaryAPNGroupBox.Enabled = False

            C4_CQAddWrite(960, 16 * 5 + 1, CommsEvent.C4_M03C0, 1)

            If CurrentFeatures_C4.GPRSAPN2 Then
                ' Clear secondary APN params.
                StringToMemoryArray("".PadRight(16, Chr(0)), 1072)
                ' Secondary APN fields are three 16-byte blocks at 1072, 1088 and 1104, written as
                ' one 48-byte range.
                StringToMemoryArray("".PadRight(16, Chr(0)), 1088)
                StringToMemoryArray("".PadRight(16, Chr(0)), 1104)

                SecondaryAPNGroupBox.Enabled = False

                C4_CQAddWrite(1072, 3 * 16, CommsEvent.C4_M0430, 1)
            End If ' Clear secondary APN
        End If 'Params form OK

        ParamsForm.Dispose()
        ParamsForm = Nothing

        DrameNexHelp.FormInUse = False

    End Sub

    Private Sub APNserverTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles APNserverTextBox.TextChanged
        If APNserverTextBox.Enabled Then
            ' Typing here rewrites only the 32-byte server field at 960. Username and password
            ' stay as they are.
            StringToMemoryArray(APNserverTextBox.Text.PadRight(32, Chr(0)), 960)
            C4_CQAddWrite(960, 32, CommsEvent.None, 1)
        End If
    End Sub
End Class
