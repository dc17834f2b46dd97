' Supplies part of the main window: the remote-comms and WiFi/NFC tab logic, window start-up and
' shutdown, file drag-and-drop, the periodic tick, and a mouse message filter. Tab controls mirror
' bytes of the shared C4_Memory image: read handlers copy bytes into controls, and change handlers
' update the same bytes before queuing a write with C4_CQAddWrite. Each change handler first
' checks its control's Enabled state, and loaders set values before enabling controls, so filling
' a tab from the device does not queue those values back as writes. Form1_Load finds data folders,
' moves old files, runs the optional start-up dialog, sets up comms and loads every tab.
' FormClosing defers closing while a logger is attached.
#Region " Option Statements "

Option Explicit On

#End Region

#Region " Imports Statements "

Imports System.IO.File
Imports System.IO.Ports
Imports System.Timers
Imports System.Drawing.Printing
Imports System.Media
Imports System.Drawing
Imports System.Device
Imports System.Windows.Forms
Imports System.IO
Imports System.Management

#End Region

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

#Region " Missing Events "

    Private Sub ConfidMsgIntervalNUD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfidMsgIntervalNUD.ValueChanged
        If ConfidMsgIntervalNUD.Enabled Then
            ' The upper four bits of byte 741 are kept and the control value is added into the
            ' lower bits; for example byte &H35 with value 7 gives &H30 + 7 = &H37.
            Dim newvalue As Byte = CByte((C4_Memory(741) And &HF0) + ConfidMsgIntervalNUD.Value)

            ' When the value already matches memory, nothing is queued.
            If newvalue <> C4_Memory(741) Then
                C4_Memory(741) = newvalue
                ' Queues a one-byte write at address 741 with no completion event.
                C4_CQAddWrite(741, 1, CommsEvent.None, 1)
            End If
        End If
    End Sub

#End Region

#Region " Form-Level Subroutines "

    ''' <summary>
    ''' Turns an interval index into display text. The branches are tried in order: minutes (usemins
    ''' plus the 1-minute feature), then the 30-minute family (divideby12 plus the 30-minute
    ''' feature), then hours. For example, usemins with the feature and index 6 gives "6 mins", and
    ''' divideby12 with both 30- and 5-minute features and index 3 gives "15 mins".
    ''' </summary>
    Private Function C4_GetICB(ByVal intervalindex As Int16, ByVal divideby12 As Boolean, ByVal usemins As Boolean) As String

        If usemins And CurrentFeatures_C4._1MinCommsInterval Then
            Select Case intervalindex
                Case 1 : Return "1 min"
                Case 2 : Return "2 mins"
                Case 3 : Return "3 mins"
                Case 4 : Return "4 mins"
                ' Indexes 5 and 6 both map to the same six-minute label.
                Case 5, 6 : Return "6 mins"
                Case 7 : Return "12 mins"
            End Select

        ElseIf divideby12 And CurrentFeatures_C4._30MinsCommsInterval Then
            If CurrentFeatures_C4._5MinsCommsInterval Then
                Select Case intervalindex
                    Case 1 : Return "5 mins"
                    Case 2 : Return "10 mins"
                    Case 3 : Return "15 mins"
                    Case 4 : Return "20 mins"
                End Select
            End If
            ' Reached whenever the 5-minute feature is absent or the index is not 1 to 4, so
            ' divideby12 with index 7 gives "30 mins".
            Return "30 mins"

        Else
            Select Case intervalindex
                Case 1 : Return "Hour"
                Case 2 : Return "2 hours"
                Case 3 : Return "3 hours"
                Case 4 : Return "4 hours"
                Case 5 : Return "6 hours"
                Case 6 : Return "8 hours"
                Case 7 : Return "12 hours"
            End Select
        End If

        ' Reached when the minutes or hours branch has no matching index, such as 0 or 8, giving
        ' an empty label.
        Return ""
    End Function

    Private Function IsLPPGPRS() As Boolean
        ' The text is upper-cased before comparing, so mixed-case entries match only if LPPGPRS is
        ' itself held in upper case.
        Return (UCase(PagerSMS1TextBox.Text) = LPPGPRS)
    End Function

    ''' <summary>
    ''' Turns off remote comms features in the UI, touching only controls whose feature the
    ''' connected logger reports.
    ''' </summary>
    Private Sub Decommission_RemoteCommsTab()
        If C4_RegularCheckBox.Checked Then
            ' The flag is set before the checkbox is cleared, so it is already in place when the
            ' change is raised.
            HoldBackRemoteDisablePrompt = True
            C4_RegularCheckBox.Checked = False
        End If
        If CurrentFeatures_C4.HoursCommsInterval Then
            C4_SubDailyDataCheckBox.Checked = False
            C4_SubDailyRxCheckBox.Checked = False
        End If
        If CurrentFeatures_C4.ModemAlwaysOn Then
            ModemAlwaysOnCheckBox.Checked = False
        End If
    End Sub

    Private Sub TextBox_Enter2(ByVal sender As Object, ByVal e As EventArgs) Handles APN2serverTextBox.Enter, APN2userTextBox.Enter, APN2passwordTextBox.Enter, ServerURLTextBox.Enter, ServerPortTextBox.Enter, WITSServerURL4TextBox.Enter, WITSPort4TextBox.Enter, WITSServerURL3TextBox.Enter, WITSPort3TextBox.Enter, WITSServerURL2TextBox.Enter, WITSPort2TextBox.Enter, WITSServerURL1TextBox.Enter, WITSPort1TextBox.Enter, APNuserTextBox.Enter, APNpasswordTextBox.Enter, APNserverTextBox.Enter, OwnNumberTextBox.Enter, GPRSCSD2TextBox.Enter, GPRSCSD1TextBox.Enter, PagerSMS2TextBox.Enter, PagerSMS5TextBox.Enter, PagerSMS3TextBox.Enter, PagerSMS4TextBox.Enter, PagerSMS1TextBox.Enter
        ' sender is late-bound, so any of the listed text boxes gets all of its text selected on
        ' entry, and typing replaces the whole value.
        sender.Select(0, sender.Text.Length())
    End Sub

    Private Sub C4_RemoteCommsTab_C4_LastNotepadLineRead()
        ' Relabels the channel list after the notepad has been read.
        UpdateLPPChannelsCB()
    End Sub

    Private Sub ScalingChanged_C4_RemoteCommsTab(ByVal thischannel As Short)
        ' A scaling change on any channel refreshes every label, not just that channel's.
        UpdateLPPChannelsCB()
    End Sub

    Private Sub UpdateLPPChannelsCB()
        Dim ichannel As Integer
        ' Items are replaced in place by position, so item i always shows the measurand of
        ' LPPCapableChannels(i); that array needs at least as many entries as the combo box has
        ' items.
        For ichannel = 0 To LPPControlChannelsComboBox.Items.Count() - 1
            LPPControlChannelsComboBox.Items.Item(ichannel) = C4_GetMeasurand(LPPCapableChannels(ichannel))
        Next ichannel
    End Sub

    ''' <summary>
    ''' Maps the selected item's text to its index in RemoteCommsModes and casts that index to the
    ''' enum.
    ''' </summary>
    Private Function GetRemoteCommsModeFromCB() As RemoteCommsMode
        Dim temptext As String
        With RemoteCommsModeComboBox
            temptext = CStr(.SelectedItem)
            Dim requiredpvalue As Byte = GetIndexFromText(temptext, RemoteCommsModes)
            .SelectedItem = temptext
            Return CType(requiredpvalue, RemoteCommsMode)
        End With
    End Function


    ''' <summary>
    ''' Draws the connector lines beside the remote comms settings: a vertical line at x=28 from
    ''' y=28, with short ticks to x=40 at rows 45, 144 and 191. CSD draws one branch, WITS draws
    ''' two, and SMS, GPRS_IP and Satellite draw three. Any other mode draws nothing.
    ''' </summary>
    Private Sub C4_RemoteCommsTab_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles C4_RemoteCommsTab.Paint
        Select Case GetRemoteCommsModeFromCB()
            Case RemoteCommsMode.CSD
                e.Graphics.DrawLine(Pens.Black, 28, 28, 28, 45)
                e.Graphics.DrawLine(Pens.Black, 28, 45, 40, 45)
            Case RemoteCommsMode.SMS, RemoteCommsMode.GPRS_IP, RemoteCommsMode.Satellite
                e.Graphics.DrawLine(Pens.Black, 28, 28, 28, 191)
                e.Graphics.DrawLine(Pens.Black, 28, 45, 40, 45)
                e.Graphics.DrawLine(Pens.Black, 28, 144, 40, 144)
                e.Graphics.DrawLine(Pens.Black, 28, 191, 40, 191)
            Case RemoteCommsMode.WITS
                e.Graphics.DrawLine(Pens.Black, 28, 28, 28, 144)
                e.Graphics.DrawLine(Pens.Black, 28, 45, 40, 45)
                e.Graphics.DrawLine(Pens.Black, 28, 144, 40, 144)
        End Select
    End Sub

#End Region

#Region " C4_WiFiNFCTab "

    ''' <summary>
    ''' Returns the WiFi/NFC tab to its empty, disabled state before new data arrives.
    ''' </summary>
    Private Sub Clear_C4_WiFiNFCTab()

        ' Disabling the group box first makes the wake checkboxes report Enabled as False, so
        ' clearing them below queues no writes.
        WiFiGroupBox.Enabled = False

        WiFiWake_MagnetCheckBox.Checked = False
        WiFiWake_NFCCheckBox.Checked = False
        WiFiWake_TapCheckBox.Checked = False

        ' Each control is disabled before it is cleared, so its change handler skips the memory
        ' write.
        WiFiPasswordTextBox.Enabled = False : WiFiPasswordTextBox.Text = ""
        WiFiAdvancedCheckBox.Checked = False : WiFiAdvancedPanel.Visible = False
        WiFiNoConnectTimeoutNUD.Enabled = False : WiFiNoConnectTimeoutNUD.Value = 0
        WiFiInactivityTimeoutNUD.Enabled = False : WiFiInactivityTimeoutNUD.Value = 0

        NFCGroupBox.Enabled = False

    End Sub

    Private Sub ReadParametersFor_C4_WiFiNFCTab()
        ' One 18-byte read covers addresses 2770 and 2771 (the two timeouts) and 2772 to 2787 (the
        ' 16-byte password), which are the bytes C4_WiFiNFCTab_C4_M0AD2 loads into the controls.
        C4_CQAddRead(2770, 18, CommsEvent.C4_M0AD2, 1)
    End Sub

    ''' <summary>
    ''' Bit &amp;H10 of byte 714 gates the whole WiFi section. Bits &amp;H1, &amp;H4 and &amp;H2 of
    ''' byte 714 enable the magnet, NFC and tap wake options, and the same bits of byte 715 give
    ''' their state. For example, 714 = &amp;H15 and 715 = &amp;H04 leaves magnet enabled and
    ''' unchecked, NFC enabled and checked, and tap disabled with its previous tick.
    ''' </summary>
    Private Sub C4_WiFiNFCTab_C4_M02BB()
        If (CurrentFeatures_C4.FullHardwareOptions AndAlso
            ((C4_Memory(714) And &H10) > 0)) Then
            Dim thisenable As Boolean
            thisenable = ((C4_Memory(714) And &H1) > 0)
            WiFiWake_MagnetCheckBox.Enabled = thisenable
            If thisenable Then
                WiFiWake_MagnetCheckBox.Checked = ((C4_Memory(715) And &H1) > 0)
            End If
            thisenable = ((C4_Memory(714) And &H4) > 0)
            WiFiWake_NFCCheckBox.Enabled = thisenable
            If thisenable Then
                WiFiWake_NFCCheckBox.Checked = ((C4_Memory(715) And &H4) > 0)
            End If
            thisenable = ((C4_Memory(714) And &H2) > 0)
            WiFiWake_TapCheckBox.Enabled = thisenable
            If thisenable Then
                WiFiWake_TapCheckBox.Checked = ((C4_Memory(715) And &H2) > 0)
            End If

            ' The group is enabled last, so while it is still disabled (as Clear_C4_WiFiNFCTab
            ' leaves it) the Checked assignments above do not echo writes back.
            WiFiGroupBox.Enabled = True
        End If

    End Sub

    Private Sub C4_WiFiNFCTab_C4_M0AD2()
        ' Without WiFi support (bit &H10 clear), the controls stay as Clear_C4_WiFiNFCTab left
        ' them.
        If (C4_Memory(714) And &H10) > 0 Then
            ' Text and values are loaded before each control is enabled, so the change handlers do
            ' not write the bytes just read straight back.
            WiFiPasswordTextBox.Text = MemoryArrayToString(2772, 16)
            WiFiPasswordTextBox.Enabled = True

            ' NumericUpDown.Value throws if the byte lies outside the control's Minimum to Maximum
            ' range.
            WiFiNoConnectTimeoutNUD.Value = C4_Memory(2770)
            WiFiNoConnectTimeoutNUD.Enabled = True
            WiFiInactivityTimeoutNUD.Value = C4_Memory(2771)
            WiFiInactivityTimeoutNUD.Enabled = True
        End If
    End Sub

    Private Sub WiFiWake_MagnetCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WiFiWake_MagnetCheckBox.CheckedChanged
        If WiFiWake_MagnetCheckBox.Enabled Then
            ' Mask &HFE clears bit 0 and the tick sets it again; for example 715 = &H06 becomes
            ' &H07 when checked and stays &H06 when unchecked.
            C4_Memory(715) = CByte((C4_Memory(715) And CByte(&HFE)) Or IIf(WiFiWake_MagnetCheckBox.Checked, CByte(&H1), &H0))
            C4_CQAddWrite(715, 1, CommsEvent.None, 1)
        End If
    End Sub

    Private Sub WiFiWake_NFCCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WiFiWake_NFCCheckBox.CheckedChanged
        If WiFiWake_NFCCheckBox.Enabled Then
            ' Mask &HFB clears only bit &H4, leaving the magnet and tap bits untouched.
            C4_Memory(715) = CByte((C4_Memory(715) And CByte(&HFB)) Or IIf(WiFiWake_NFCCheckBox.Checked, CByte(&H4), &H0))
            C4_CQAddWrite(715, 1, CommsEvent.None, 1)
        End If
    End Sub

    Private Sub WiFiWake_TapCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WiFiWake_TapCheckBox.CheckedChanged
        If WiFiWake_TapCheckBox.Enabled Then
            ' Mask &HFD clears only bit &H2.
            C4_Memory(715) = CByte((C4_Memory(715) And CByte(&HFD)) Or IIf(WiFiWake_TapCheckBox.Checked, CByte(&H2), &H0))
            C4_CQAddWrite(715, 1, CommsEvent.None, 1)
        End If
    End Sub

    Private Sub StartWiFiButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartWiFiButton.Click
        ' Sends a two-character command as raw ASCII bytes, queued with no completion event.
        Dim commandname() As Byte = {Asc("G"c), Asc("W"c)}
        CommsQueue_AddCommand(commandname, CommsEvent.None, 1)
    End Sub

    Private Sub WiFiPasswordTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WiFiPasswordTextBox.TextChanged
        If WiFiPasswordTextBox.Enabled Then
            ' Padding with NUL characters fills the 16-byte field, so a shorter new password
            ' overwrites the end of an older one; "abc" is written as three letters plus 13 NULs.
            ' Each keystroke queues a full 16-byte write.
            StringToMemoryArray(WiFiPasswordTextBox.Text.PadRight(16, ControlChars.NullChar), 2772)
            C4_CQAddWrite(2772, 16, CommsEvent.None, 1)
        End If
    End Sub

    Private Sub WiFiNoConnectTimeoutNUD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WiFiNoConnectTimeoutNUD.ValueChanged
        If WiFiNoConnectTimeoutNUD.Enabled Then
            ' Both timeouts are single bytes at their own addresses, so each change queues only
            ' one byte.
            C4_Memory(2770) = CByte(WiFiNoConnectTimeoutNUD.Value)
            C4_CQAddWrite(2770, 1, CommsEvent.None, 1)
        End If
    End Sub

    Private Sub WiFiInactivityTimeoutNUD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WiFiInactivityTimeoutNUD.ValueChanged
        If WiFiInactivityTimeoutNUD.Enabled Then
            C4_Memory(2771) = CByte(WiFiInactivityTimeoutNUD.Value)
            C4_CQAddWrite(2771, 1, CommsEvent.None, 1)
        End If
    End Sub

    Private Sub WiFiAdvancedCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WiFiAdvancedCheckBox.CheckedChanged
        ' Only shows or hides the panel; no memory or device write is involved.
        WiFiAdvancedPanel.Visible = WiFiAdvancedCheckBox.Checked
    End Sub

#End Region

#Region " Form1 "

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim pmacgraphfile1, infdir, drivepath, subdirpath, line As String
        Dim inreadsection As Boolean
        Dim lineScan As String
        Dim reader As StreamReader = Nothing

        ' Set first because the receive-log timer below is bound to this form through MyForm1.
        MyForm1 = Me

        'Register autowake/host exit sleep functions
        Application.AddMessageFilter(Me)

        'Determine location of PMAC graph file
        pmacgraphfile1 = System.Environment.GetEnvironmentVariable("SYSTEMDRIVE") & "\PMAC\graph.exe"
        ' The first folder is checked before the second; if neither holds graph.exe, PMACGraphFile
        ' keeps its previous value.
        If My.Computer.FileSystem.FileExists(pmacgraphfile1) Then
            PMACGraphFile = pmacgraphfile1
        Else
            pmacgraphfile1 = System.Environment.GetEnvironmentVariable("SYSTEMDRIVE") & "\PMACLite\graph.exe"
            If My.Computer.FileSystem.FileExists(pmacgraphfile1) Then
                PMACGraphFile = pmacgraphfile1
            End If
        End If
        inreadsection = False

        'Determine location of PMAC/PMACLite directory
        infdir = Path.Combine(If(Environment.GetEnvironmentVariable("windir"), ""), "WIN.INI")
        Try
            If My.Computer.FileSystem.FileExists(infdir) Then
                reader = My.Computer.FileSystem.OpenTextFileReader(infdir)
                Do While Not (reader.EndOfStream)
                    line = reader.ReadLine()
                    ' A section header either ends the scan (once the wanted section has been
                    ' read) or starts reading when it exactly matches the wanted name; the match
                    ' is case-sensitive.
                    If line.StartsWith("[") Then
                        If inreadsection Then Exit Do
                        If line = "[pmac directories]" Then
                            inreadsection = True
                            PMACType = PMACTypes.PMAC
                        End If
                    ElseIf inreadsection Then
                        If line.StartsWith("datfiles=") Then
                            ' Mid is 1-based, so position 10 skips the nine-character key;
                            ' "datfiles=C:\X\" gives "C:\X\" before RemoveDirBackSlash.
                            lineScan = Mid(line, 10)
                            PMACDataDir = RemoveDirBackSlash(lineScan)
                        ElseIf line.StartsWith("lgrfiles=") Then
                            lineScan = Mid(line, 10)
                            PMACLoggersDir = RemoveDirBackSlash(lineScan)
                        End If
                    End If
                Loop
            End If
        Catch ex As Exception
            ' A read error only shows a warning, and start-up continues with whatever values were
            ' found.
            MsgBox(ex.Message & ControlChars.Cr & infdir, MsgBoxStyle.Exclamation)
        Finally
            ' The reader is closed whether the scan finished, exited early or failed.
            If reader IsNot Nothing Then reader.Close()
        End Try

        'Get config dir from registry (defaults to SystemDisk & \PMAC if options/registry blank)
        Try
            ' Registry errors are ignored, leaving PMACConfigDir as it was.
            PMACConfigDir = CStr(MyRegistryGetValue("HKEY_CURRENT_USER\SOFTWARE\TellanoLtd\", "ConfigDirectory", ""))
            PMACConfigDir = RemoveDirBackSlash(PMACConfigDir)
        Catch ex As Exception
        End Try
        ' The default applies only when the INI section was found and no directory was configured.
        If (PMACType = PMACTypes.PMAC) And (PMACConfigDir = "") Then PMACConfigDir = System.Environment.GetEnvironmentVariable("SYSTEMDRIVE") & "\PMAC"

        'Check if PMACLite instead of PMAC
        If PMACType = PMACTypes.None Then
            ' The folder check runs only when the INI gave no match, and a match there sets all
            ' three directories, overriding the registry value.
            drivepath = System.Environment.GetEnvironmentVariable("SYSTEMDRIVE") & "\PMACLite"
            If My.Computer.FileSystem.DirectoryExists(drivepath) Then
                PMACType = PMACTypes.PMACLite
                PMACDataDir = Path.Combine(drivepath, "Data")
                PMACLoggersDir = Path.Combine(drivepath, "Data")
                PMACConfigDir = Path.Combine(drivepath, "Config")
            End If
        End If

        ' Session directories start from the loaded options, so InitialiseOptions must run first.
        InitialiseOptions()
        SessionDataFileDir = CurrentOptions.DataFileDir
        SessionLoggerFileDir = CurrentOptions.LoggerFileDir
        SessionConfigFileDir = CurrentOptions.ConfigFileDir
        SessionFirmwareFileDir = CurrentOptions.FirmwareFileDir

        'Move files from old folder to new subdirectories
        drivepath = System.Environment.GetEnvironmentVariable("SYSTEMDRIVE") & "\DrameNex"
        With My.Computer.FileSystem
            Try
                ' Files are moved only when the old SYSTEMDRIVE\DrameNex folder exists. Each kind is
                ' moved only when its new folder is missing, and since the folder is created
                ' first, each move runs once.
                If .DirectoryExists(drivepath) Then

                    'Exceptions
                    If Not .DirectoryExists(CurrentOptions.ExceptionsFileDir) Then
                        .CreateDirectory(CurrentOptions.ExceptionsFileDir)
                        Dim fileMoved As Boolean = False
                        For Each OldFile As String In .GetFiles(drivepath)
                            Dim Filename As String = Path.GetFileName(OldFile)
                            ' Name prefixes are matched case-sensitively.
                            If Filename.StartsWith("Snapshot") Or Filename.StartsWith("Exception") Then
                                .MoveFile(OldFile, Path.Combine(CurrentOptions.ExceptionsFileDir, Filename))
                                fileMoved = True
                            End If
                        Next OldFile
                        If fileMoved Then MsgBox("Exception & Snapshot files moved to new folder: " & ControlChars.Cr &
                                                        CurrentOptions.ExceptionsFileDir, MsgBoxStyle.Information)
                    End If

                    'Logger Info
                    If Not .DirectoryExists(CurrentOptions.LoggerInfoFileDir) Then
                        .CreateDirectory(CurrentOptions.LoggerInfoFileDir)
                        Dim fileMoved As Boolean = False
                        For Each OldFile As String In .GetFiles(drivepath)
                            Dim Filename As String = Path.GetFileName(OldFile)
                            If UCase(Filename).EndsWith(".TXT") Then
                                ' Only the first line is read to recognise a Logger Info file; the
                                ' reader is closed before the move so the file is not held open.
                                reader = .OpenTextFileReader(OldFile)
                                Dim firstline As String = reader.ReadLine()
                                reader.Close()

                                ' ReadLine returns Nothing for an empty file, which is checked
                                ' before Contains.
                                If firstline IsNot Nothing AndAlso firstline.Contains("Logger Info") Then
                                    .MoveFile(OldFile, Path.Combine(CurrentOptions.LoggerInfoFileDir, Filename))
                                    fileMoved = True
                                End If
                            End If
                        Next OldFile
                        If fileMoved Then MsgBox("Logger Info files moved to new folder: " & ControlChars.Cr &
                                                        CurrentOptions.LoggerInfoFileDir, MsgBoxStyle.Information)
                    End If

                End If
            Catch ex As Exception
                ' Any failure stops the remaining moves for both kinds; files already moved stay
                ' moved.
                MsgBox("Attempting to move Snapshot, Exception, and Logger Info files from '" & drivepath & "'" &
                        ControlChars.CrLf & ControlChars.CrLf & ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End With

        'Create sub directories for current user (if don't exist)
        With My.Computer.FileSystem
            ' Each of the six per-user subfolders is created only when missing, so repeat starts
            ' change nothing.
            Dim currentuser As String = GetDefaultPath(False)
            Try
                subdirpath = Path.Combine(currentuser, "Data")
                If Not .DirectoryExists(subdirpath) Then .CreateDirectory(subdirpath)
                subdirpath = Path.Combine(currentuser, "Config")
                If Not .DirectoryExists(subdirpath) Then .CreateDirectory(subdirpath)
                subdirpath = Path.Combine(currentuser, "Firmware")
                If Not .DirectoryExists(subdirpath) Then .CreateDirectory(subdirpath)
                subdirpath = Path.Combine(currentuser, "DWL")
                If Not .DirectoryExists(subdirpath) Then .CreateDirectory(subdirpath)
                subdirpath = Path.Combine(currentuser, "LoggerInfo")
                If Not .DirectoryExists(subdirpath) Then .CreateDirectory(subdirpath)
                subdirpath = Path.Combine(currentuser, "Exceptions")
                If Not .DirectoryExists(subdirpath) Then .CreateDirectory(subdirpath)
            Catch ex As Exception
                MsgBox("Unable to create directories for current user in '" & currentuser & "'" & ControlChars.CrLf &
                       ControlChars.CrLf & ex.Message, MsgBoxStyle.Exclamation)
            End Try

            'Create sub directories in \All Users\ (if not exist)
            If (InstallType >= DrameNexInstallTypes.AllUsers) Or .DirectoryExists(drivepath) Then
                Dim allusers As String = GetDefaultPath(True)
                Try
                    subdirpath = Path.Combine(allusers, "Data")
                    If Not .DirectoryExists(subdirpath) Then .CreateDirectory(subdirpath)
                    subdirpath = Path.Combine(allusers, "Config")
                    If Not .DirectoryExists(subdirpath) Then .CreateDirectory(subdirpath)
                    subdirpath = Path.Combine(allusers, "Firmware")
                    If Not .DirectoryExists(subdirpath) Then .CreateDirectory(subdirpath)
                    subdirpath = Path.Combine(allusers, "DWL")
                    If Not .DirectoryExists(subdirpath) Then .CreateDirectory(subdirpath)
                    subdirpath = Path.Combine(allusers, "LoggerInfo")
                    If Not .DirectoryExists(subdirpath) Then .CreateDirectory(subdirpath)
                    subdirpath = Path.Combine(allusers, "Exceptions")
                    If Not .DirectoryExists(subdirpath) Then .CreateDirectory(subdirpath)
                Catch ex As Exception
                    MsgBox("Unable to create shared directories for all users in '" & allusers & "'" & ControlChars.CrLf &
                           ControlChars.CrLf & ex.Message, MsgBoxStyle.Exclamation)
                End Try
            End If
        End With

        'Replace condition as rarely pick up on data sent by short-range modem
        'So instead of periodically testing for condition, event-drive timer to do it after an event
        RxLogBufferTimer = New Timers.Timer
        ' With AutoReset off, each start gives one Elapsed event 200 ms later. SynchronizingObject
        ' raises that event on the form's thread, so its handler can touch controls.
        RxLogBufferTimer.Interval = 200.0#
        RxLogBufferTimer.AutoReset = False
        RxLogBufferTimer.SynchronizingObject = MyForm1

        'Check if another instance is running
        Dim otherinstances() As Process = ProgramInstances()

        'Check if the shift key is held down (designed for starting virtual terminal)
        Dim systemstartup As New StartupOptions
        systemstartup.ShiftKeyDown = My.Computer.Keyboard.ShiftKeyDown
        ' More than one matching process is taken to mean another copy is already running.
        systemstartup.OtherInstances = (otherinstances.Length() > 1)
        systemstartup.CommPort = CurrentOptions.PortName
        If systemstartup.ShiftKeyDown Or systemstartup.OtherInstances Then

            systemstartup.ShowDialog()
            ' A StartupChoice of zero converts to False and normal start-up continues; any
            ' non-zero choice, including Cancel, ends with the application exiting below.
            If systemstartup.StartupChoice Then
                With systemstartup
                    Select Case .StartupChoice
                        Case StartupOptions.ChoiceType.ExistingDrameNex
                            Dim i As Integer
                            For i = 0 To otherinstances.Length() - 1
                                ' The first process whose window differs from this one is brought
                                ' to the front.
                                If otherinstances(i).MainWindowHandle <> Process.GetCurrentProcess.MainWindowHandle Then
                                    If Type.GetType("Mono.Runtime") Is Nothing Then SetForegroundWindow(otherinstances(i).MainWindowHandle) ' user32 is Windows-only
                                    Exit For
                                End If
                            Next i
                        Case StartupOptions.ChoiceType.Terminal
                            ' The terminal uses its own port with the chosen name and the initial
                            ' rate, and runs modally until closed.
                            SerialPort1 = New PosixSerialPort
                            SerialPort1.PortName = .CommPort
                            SerialPort1.BaudRate = CurrentOptions.InitialCommsRate

                            If OpenSerialPort(True) Then
                                RequestInterpretModemComms = False
                                TerminalObj = New TerminalForm
                                TerminalObj.StartPosition = FormStartPosition.WindowsDefaultLocation
                                TerminalObj.StandAlone = True
                                TerminalObj.ShowDialog()
                            End If
                        Case StartupOptions.ChoiceType.Cancel
                    End Select
                    ' Clearing FormClosingEnable makes Form1_FormClosing return at once during
                    ' this exit, skipping its logger and comms handling.
                    FormClosingEnable = False
                    Application.Exit()
                    Exit Sub
                End With
            End If
        End If
        systemstartup = Nothing

        Me.Text = My.Application.Info.ProductName

        MainTabControl.Visible = False

        'Create notepad to accept comms setting, firmware versions, etc
        C4_LoggerNotepad = New NotepadClass

        'Set detached status to display various items, tools, files, etc
        LoggerDetached()
        MainTabControl.Enabled = True

        'Prepare comms
        SerialPort1 = New PosixSerialPort
        ' The port is created here without opening it, before CommsInitialise sets up the comms.
        SerialPort1.BaudRate = 1
        SerialPort1.PortName = "-"
        CommsInitialise()

        'Timer starts immediately so events not controlled here will be trigger immediately the form is updated
        Me.SecondsTickTimer.Enabled = True

        'Process form objects (to initialise items and set values)
        Load_xx_PressureControlTab()

        Load_C4_GeneralTab()
        Load_C4_PressureControlTab()
        Load_C4_IndexTab()
        Load_C4_AlarmsTab()

        Load_N4_ChannelsTab()
        Load_N4_DigitalAlarmsTab()
        Load_N4_PowerTab()
        Load_N4_PressureControlTab()

        UpdateMenusOnOptions()
        ClockSettingChanged()
        SortNetworkTable()

        'Prepare delegates
        ConfigureDelegate = AddressOf Me.Configure
        LoadLoggerInfoFileDelegate = AddressOf Simulator_C4.LoadLoggerInfoFile

        'If a configuration file has been specified on the command line, load it
        HourglassPictureBox.BringToFront()
        For Each arg As String In My.Application.CommandLineArgs
            ' Only arguments ending in .TXT, in any case, are taken as Logger Info files; the sub
            ' ends after loading the first one.
            If UCase(arg).EndsWith(".TXT") Then
                Simulator_C4.LoadLoggerInfoFile(arg, False)
                Exit Sub 'Only first config file specified in command line loaded
            End If
        Next

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    ''' <summary>
    ''' With a logger attached the window closes only once the session has finished: RequestClose
    ''' makes FinishComms close it again (Comms). Options1 Disconnect offers the choice first.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Set to False by the start-up exit path, so closing then skips the steps below.
        If Not FormClosingEnable Then Exit Sub

        If LoggerAttached Then
            Dim disconnect As Boolean = True
            ' The disconnect prompt appears only when the Disconnect option is set; otherwise an
            ' attached logger is always disconnected first.
            If (CurrentOptions.OptionsList1 And Options.Options1.Disconnect) > 0 Then
                FormInUse = True
                Select Case MsgBox("A logger is connected." & vbCr & "Disconnect from the logger before exiting?", MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel)
                    Case MsgBoxResult.Cancel
                        FormInUse = False
                        e.Cancel = True
                        Exit Sub
                    Case MsgBoxResult.No
                        ' No skips the disconnect, and the window closes after shutting comms down
                        ' below.
                        disconnect = False
                End Select
                FormInUse = False
            End If
            If disconnect Then
                RequestClose = True
                TryDisconnect()
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Comms exist once Form1_Load has reached CommsInitialise.
        If CommsTimer IsNot Nothing Then
            ' The timer is stopped before Close_Comms, so no tick runs while the comms are torn
            ' down.
            CommsTimer.Enabled = False
            Close_Comms()
        End If
        ' Each object is checked for Nothing, so windows that were never opened are skipped.
        If GeoWatcher IsNot Nothing Then GeoWatcher.Stop()
        If ShowCommsObj IsNot Nothing Then ShowCommsObj.Close()
        If ShowQueueObj IsNot Nothing Then ShowQueueObj.Close()
        If SimulatorControlObj IsNot Nothing Then SimulatorControlObj.Close()
        If EditCP_ParentObj IsNot Nothing Then EditCP_ParentObj.Close()
    End Sub

    Private Sub Form1_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragEnter, MainTabControl.DragEnter
        ' Only file drops show the copy cursor; other data gets None, which prevents a drop.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' A dropped configuration file (CFG for C4, N4C for N4) is loaded into the attached logger as
    ''' by Load CFG/N4C File; a dropped Logger Info file is loaded into the simulator when no logger
    ''' is attached. BeginInvoke lets the drop finish before the dialog opens.
    ''' </summary>
    Private Sub Form1_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragDrop, MainTabControl.DragDrop
        Dim files() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
        ' Only the first dropped file is used.
        If files Is Nothing OrElse files.Length = 0 Then Exit Sub
        Dim file As String = files(0)
        Select Case UCase(Path.GetExtension(file))
            Case ".CFG", ".N4C"
                ' The two Boolean comparisons must agree: .CFG only when the protocol is C4, .N4C
                ' only when it is not. For example, .N4C with N4 gives False = False, which is
                ' True.
                If LoggerAttached AndAlso Not FormInUse AndAlso LoadConfigFileToolStripMenuItem.Enabled AndAlso
                   (UCase(Path.GetExtension(file)) = ".CFG") = (CurrentProtocol = LoggerProtocol.C4) Then
                    BeginInvoke(ConfigureDelegate, file)
                End If
            Case ".TXT"
                ' Ignored while a logger is attached or a dialog has set FormInUse.
                If Not LoggerAttached AndAlso Not FormInUse Then BeginInvoke(LoadLoggerInfoFileDelegate, file, True)
        End Select
    End Sub

#End Region

#Region " Other Events "

    ''' <summary>
    ''' Registered with Application.AddMessageFilter in Form1_Load, so it sees mouse presses on
    ''' every window in the application. With no Return, the function yields False and each message
    ''' continues as usual.
    ''' </summary>
    Friend Overloads Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage

        If (m.Msg = &H201) Or (m.Msg = &H204) Then  ' left mouse down or right mouse down
            UserActivity()
        End If

    End Function

    Private Sub SecondsTickTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondsTickTimer.Tick
        Dim difftime As TimeSpan
        'Tab options
        If MainTabControl.TabPages.IndexOf(C4_GeneralTab) = 0 Then
            SecondsTickTimer_C4_GeneralTab()
        ElseIf MainTabControl.TabPages.IndexOf(N4_GeneralTab) = 0 Then
            SecondsTickTimer_N4_GeneralTab()
        End If

        'Comms state indicator
        If LoggerAttached Then
            difftime = System.DateTime.Now - ConnectedTime
            ' Only the Minutes and Seconds parts are shown, so 1 h 5 min 3 s displays as "05:03".
            ConnectedToolStripStatusLabel.Text = "Connected " & difftime.Minutes.ToString("00") & ":" &
                                                                    difftime.Seconds.ToString("00")
            Select Case CurrentProtocol
                Case LoggerProtocol.C4
                    SecondsTickTimer_C4_ChannelsTab()
                    SecondsTickTimer_C4_PowerTab()
                    SecondsTickTimer_C4_ClockedOutputTab()
                    If (AlarmSettingsObj IsNot Nothing) Then
                        AlarmSettingsObj.SecondsTickTimer()
                    End If

                Case LoggerProtocol.N4
            End Select

            difftime = System.DateTime.Now - LastActivityTime
            ' Disconnects only when no critical comms are pending and the Minutes part of the idle
            ' time has reached CommsTimeout; with a timeout of 5, this happens after 5 minutes
            ' with no activity.
            If (CriticalComms = 0UL) And (difftime.Minutes >= CurrentOptions.CommsTimeout) Then
                ' FormInUse is held during the disconnect and message, which blocks drag-and-drop
                ' loads in the meantime.
                FormInUse = True
                TryDisconnect()
                MsgBox("Communication automatically disconnected due to inactivity.")
                FormInUse = False
            End If
        End If

        ' Runs on every tick, whether or not a logger is attached.
        SecondsTickTimer_Simulator()

    End Sub

#End Region

#Region " MainMenu "

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        ' Opens the options dialog with no particular page focused.
        OptionsDialogue(OptionsForm.FocusType.None)
    End Sub

#End Region

End Class
