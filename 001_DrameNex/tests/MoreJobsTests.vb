Imports System.IO

''' <summary>
''' J31 Edit control profile, J34/HB Hardware build C4, J53 Open data files folder, J56 Report issue, and the
''' remaining C4 tab jobs (J67 live input and edit value, J69 index format, J70 MSISDN menu / bearer / SIM,
''' J18 from the Power tab), run from the main window against the built-in simulator.
''' </summary>
Public Class MoreJobsTests

    ' ---------- helpers ----------

    ''' <summary>Runs the simulator with the given channel types and notepad lines (lines end with CR).</summary>
    Private Shared Sub RunSimulatorWith(f As Form1, types As Logger_C4_Protocol.ChType(), ParamArray lines As String())
        ' Starts the simulator unless it is already running; unlike RunSimulator in
        ' LoggerMenuJobsTests it does not wait for Communicate.
        If Not Simulator_C4.Simu_Running Then f.SimulatorRunToolStripMenuItem.PerformClick()
        For i = 0 To types.Length - 1
            ' Channel types go to every second byte from address 80, so channel i's type is at 80
            ' + 2i.
            Simulator_C4.Simu_Memory(80 + i * 2) = CByte(types(i))
        Next
        ' With no notepad lines the simulator's notepad is left as it is.
        If lines.Length = 0 Then Return
        ' The notepad text is written from the address held high byte first at &H1BE/&H1BF.
        Dim a As Integer = Simulator_C4.Simu_Memory(&H1BE) * 256 + Simulator_C4.Simu_Memory(&H1BF)
        ' The lines are joined with CR and a final CR is added, so "A" and "BC" become five bytes:
        ' A, CR, B, C, CR.
        For Each ch As Char In String.Join(vbCr, lines) & vbCr
            Simulator_C4.Simu_Memory(a) = AscW(ch)
            a += 1
        Next
        ' The address just past the last byte is stored high byte first at &HD7/&HD8: those five
        ' bytes written from &H1000 leave &H10 and &H05.
        Simulator_C4.Simu_Memory(&HD7) = a >> 8
        Simulator_C4.Simu_Memory(&HD8) = a And 255
    End Sub

    ''' <summary>Raises a protected Control event method (OnMouseDown, OnPaint ...) as the user's action would.</summary>
    Private Shared Sub Raise(c As Control, method As String, e As EventArgs)
        ' The parameter type array picks the overload taking exactly the argument's runtime type,
        ' such as OnPaint(PaintEventArgs) or OnMouseDown(MouseEventArgs); the lookup starts at the
        ' control's own type.
        Dim m = c.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, New Type() {e.GetType()}, Nothing)
        m.Invoke(c, New Object() {e})
    End Sub

    Private Shared Function TempDir() As String
        ' The GUID in "N" format gives 32 hex digits without hyphens, so each call makes a new
        ' folder; callers delete it in their Finally blocks.
        Dim d = Path.Combine(Path.GetTempPath(), "dnmore" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ' ---------- J31 Edit control profile ----------

    <Fact>
    Public Sub J31_EditControlProfileSetsARangeAndWritesItToTheLogger()
        Dim f = StartMainWindow()
        Try
            SetSimulator(f, "R250", "REGULO")
            ' One low-resolution voltage channel, with a notepad giving its measurement a 0.05 bar
            ' scale, the scale the value limit below is based on.
            RunSimulatorWith(f, {Logger_C4_Protocol.ChType.Voltage_LoRes}, "TEST SITE", "Site name:\ABC\", "Pressure\", "Meas\Outlet\Scale\0.05 bar\")
            ConnectToSimulator(f)
            ' The editor does not block the click: it returns at once, and the test reaches the
            ' form through Form1a.EditCP_ParentObj.
            f.EditControlProfileToolStripMenuItem.PerformClick()
            Dim d = Form1a.EditCP_ParentObj
            Assert.NotNull(d)
            ' The profile list is usable once the profiles have been read from the logger.
            PumpUntil(Function() d.ProfileComboBox.Enabled AndAlso d.ProfileComboBox.SelectedIndex >= 0, "profiles read")
            ' A copy of all simulator memory is taken so the bytes changed by the write can be
            ' found afterwards.
            Dim before = CType(Simulator_C4.Simu_Memory.Clone, Byte())
            ' draw the graph, then drag across a part of it
            Using bmp As New Drawing.Bitmap(d.GraphPictureBox.Width, d.GraphPictureBox.Height), g = Drawing.Graphics.FromImage(bmp)
                Raise(d.GraphPictureBox, "OnPaint", New PaintEventArgs(g, New Drawing.Rectangle(0, 0, bmp.Width, bmp.Height)))
            End Using
            ' The drag runs from a third to a half of the picture's width, at mid-height.
            Dim w = d.GraphPictureBox.ClientSize.Width, y = d.GraphPictureBox.ClientSize.Height \ 2
            Raise(d.GraphPictureBox, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, w \ 3, y, 0))
            Raise(d.GraphPictureBox, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, w \ 2, y, 0))
            Raise(d.GraphPictureBox, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, w \ 2, y, 0))
            Assert.Matches("^Selected (0[1-9]|1\d):\d\d to (0[1-9]|1\d):\d\d$", d.PositionLabel.Text)   ' times of day, a third and a half of the way across
            Assert.True(d.ApplyButton.Enabled)
            Assert.Equal(12.7D, d.ValueNUD.Maximum)   ' 254 x 0.05 bar
            ' The maximum, 254 in raw units, is applied, so each byte written for the selected
            ' range can be checked against 254.
            d.ValueNUD.Value = d.ValueNUD.Maximum
            d.ApplyButton.PerformClick()
            ' Apply only changes the profile in the editor; Write, now enabled, sends it to the
            ' logger.
            Assert.True(d.WriteButton.Enabled)
            Dim said As String = Nothing
            WhenMessageBoxOpens(DialogResult.OK, Sub(t) said = t)
            d.WriteButton.PerformClick()
            PumpUntil(Function() said IsNot Nothing, "profiles written")
            Assert.Equal("Control profiles written to the logger.", said)
            ' Enumerable.Range yields addresses in rising order, and only bytes from address 60000
            ' up count as profile changes.
            Dim changed = Enumerable.Range(0, before.Length).Where(Function(a) Simulator_C4.Simu_Memory(a) <> before(a) AndAlso a >= 60000).ToList
            Assert.NotEmpty(changed)
            Assert.All(changed, Sub(a) Assert.Equal(254, CInt(Simulator_C4.Simu_Memory(a))))
            ' The count equals last − first + 1 only when the changed addresses form one unbroken
            ' run.
            Assert.Equal(changed.Count, changed.Last - changed.First + 1)
            ' After the write the Write button is disabled again, and closing the editor clears
            ' EditCP_ParentObj.
            Assert.False(d.WriteButton.Enabled)
            d.CloseButton1.PerformClick()
            Pump(5)
            Assert.Null(Form1a.EditCP_ParentObj)
        Finally
            CloseAndResetSimulator(f)
        End Try
    End Sub

    ' ---------- J34 / HB Hardware build C4 ----------

    <Fact>
    Public Sub J34_HardwareBuildC4SavesAnItemWithItsCrcAndIsReadBackOnTheNextLogon()
        Dim f = StartMainWindow()
        Try
            SetSimulator(f, "C440")
            ConnectToSimulator(f)
            License(f, Options.Options2.HWBuild)
            ' The hardware build item has to become enabled before it can be clicked.
            PumpUntil(Function() f.HardwareBuildToolStripMenuItem.Enabled, "hardware build offered")
            Dim seen As String = Nothing
            WhenDialogOpens(Of HardwareBuildForm_C4)(Sub(d)
                                                        ' Inside the dialog the test waits for the modem
                                                        ' list to fill, keeps the IMEI shown, enters a new
                                                        ' one and saves.
                                                        PumpUntil(Function() d.GSMModemComboBox.Items.Count > 0, "hardware build read")
                                                        seen = d.ModemIMEITextBox.Text
                                                        d.ModemIMEITextBox.Text = "490154203237518"
                                                        WhenMessageBoxOpens(DialogResult.OK)   ' the antenna / modem bands warning
                                                        d.SaveButton.PerformClick()
                                                    End Sub)
            f.HardwareBuildToolStripMenuItem.PerformClick()
            WaitIdle()
            Dim m = Simulator_C4.Simu_Memory
            Dim imei As ULong = 0
            ' The IMEI's seven bytes at 20495 to 20501 are read from the highest address down, so
            ' the byte at 20495 is the least significant.
            For a = 20501 To 20495 Step -1
                imei = imei * 256UL + m(a)
            Next
            Assert.Equal(490154203237518UL, imei)
            ' The length word at 20480 and the CRC word at 20482 are low byte first; the CRC
            ' covers length − 4 bytes from 20484, so a length of 100 covers 20484 to 20579.
            Dim length = m(20480) + m(20481) * 256
            Assert.Equal(CInt(Subroutines.CRC_8408_Array(m, 20484, length - 4)), m(20482) + m(20483) * 256)

            ' the next logon reads the build back
            f.DisconnectToolStripMenuItem.PerformClick()
            PumpUntil(Function() Not Comms.LoggerAttached, "disconnected")
            ' The new logon starts only once Communicate is both shown and enabled after the
            ' detach.
            PumpUntil(Function() f.CommunicateButton.Visible AndAlso f.CommunicateButton.Enabled, "Communicate offered")
            ConnectToSimulator(f)
            PumpUntil(Function() f.HardwareBuildToolStripMenuItem.Enabled, "hardware build offered again")
            Dim again As String = Nothing
            WhenDialogOpens(Of HardwareBuildForm_C4)(Sub(d)
                                                        PumpUntil(Function() d.GSMModemComboBox.Items.Count > 0, "hardware build read again")
                                                        again = d.ModemIMEITextBox.Text
                                                        ' The second dialog is only read and then cancelled,
                                                        ' so nothing is written again.
                                                        d.CancelButton1.PerformClick()
                                                    End Sub)
            f.HardwareBuildToolStripMenuItem.PerformClick()
            ' The IMEI first shown must differ from the new one, otherwise reading it back would
            ' prove nothing.
            Assert.NotEqual("490154203237518", seen)
            Assert.Equal("490154203237518", again)
        Finally
            CloseAndResetSimulator(f)
        End Try
    End Sub

    ' ---------- J53 Open data files folder ----------

    <Fact>
    Public Sub J53_OpenDataFilesFolderHandsTheDataFolderToTheDesktopOpener()
        ' xdg-open hands a folder it has no program for to $BROWSER: a stand-in records what it was asked to open.
        Dim dir = TempDir()
        ' A shell script in the temporary folder writes its first argument, without a newline, to
        ' opened.txt.
        Dim opener = Path.Combine(dir, "opener")
        Dim record = Path.Combine(dir, "opened.txt")
        File.WriteAllText(opener, "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > """ & record & """" & vbLf)
        ' chmod +x makes the script executable; the test waits for chmod to finish before pointing
        ' BROWSER at it.
        Process.Start("chmod", "+x """ & opener & """").WaitForExit()
        setenv("BROWSER", opener, 1)   ' xdg-open, started by the program, reads it from the environment
        Dim f = StartMainWindow()
        Try
            Dim folder = Options.CurrentOptions.DataFileDir
            ' The data folder must exist before the menu item hands it on.
            Assert.True(Directory.Exists(folder), folder)
            f.OpenDataFilesDirectoryToolStripMenuItem.PerformClick()
            ' The file is checked for content, not only existence, because the shell creates it on
            ' redirection before printf writes.
            PumpUntil(Function() File.Exists(record) AndAlso File.ReadAllText(record) <> "", "folder handed to the opener")
            ' Both paths are made full and any trailing slash removed, so a folder passed as
            ' ".../data" or ".../data/" compares equal.
            Assert.Equal(Path.GetFullPath(folder).TrimEnd("/"c), Path.GetFullPath(File.ReadAllText(record)).TrimEnd("/"c))
            Assert.False(f.IsDisposed)
        Finally
            ' BROWSER is emptied afterwards so later tests do not call the script once its folder
            ' is deleted.
            setenv("BROWSER", "", 1)
            CloseMainWindow(f)
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' ---------- J56 Report issue ----------

    <Fact>
    Public Sub J56_ReportIssueSavesTheDescriptionWithTheProgramState()
        Dim dir = TempDir()
        Dim report = Path.Combine(dir, "issue.txt")
        Dim f = StartMainWindow()
        Try
            ConnectToSimulator(f)
            Dim info As String = Nothing, issue As Boolean
            ' Inside the dialog the test records whether the issue panel is shown, fills the name
            ' and description, asks for the program state, saves and keeps the info text before
            ' closing.
            WhenDialogOpens(Of ReportForm)(Sub(d)
                                              issue = d.IssuePanel.Visible
                                              d.NameTextBox.Text = "Tester"
                                              d.DescriptionTextBox.Text = "Readings stop after midnight."
                                              d.IncludeStateCheckBox.Checked = True
                                              ' Armed before Save, so the file dialog is answered
                                              ' with the report path.
                                              WhenFileDialogOpens(report)
                                              d.SaveButton.PerformClick()
                                              info = d.InfoLabel.Text
                                              d.Close_Button.PerformClick()
                                          End Sub)
            f.ReportIssueToolStripMenuItem.PerformClick()
            Assert.True(issue)
            Assert.Equal("Report saved to " & report, info)
            Dim text = File.ReadAllText(report)
            ' The saved text must hold the header, sender and description, plus a state section
            ' that includes the snapshot and the attached C4 logger.
            Assert.Contains("issue report", text)
            Assert.Contains("From: Tester", text)
            Assert.Contains("Readings stop after midnight.", text)
            Assert.Contains("---------- STATE (", text)
            Assert.Contains("DrameNex Snapshot", text)
            Assert.Contains("attached (C4)", text)
        Finally
            CloseMainWindow(f)
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' ---------- J67 live input, edit value ----------

    <Fact>
    Public Sub J67_LiveInputOfAnEventChannelShowsItsRate()
        Dim f = StartMainWindow()
        ' The event interval of input 0 is changed below and restored in the Finally block.
        Dim interval = Options.CurrentOptions.SimuControlEvent(0)
        Try
            SetSimulator(f, "C440")
            Options.CurrentOptions.SimuControlEvent(0) = 1   ' one event a second
            ' One Count channel and no notepad lines, so the simulator's notepad is left as it is.
            RunSimulatorWith(f, {Logger_C4_Protocol.ChType.Count})
            ConnectToSimulator(f)
            ShowTab(f, f.C4_ChannelsTab)
            ' Row 0, the Count channel, is selected so Live input can be offered for it.
            SelectRow(f.C4_ChannelsTab_ListView, 0)
            PumpUntil(Function() f.CTabLiveInputButton.Enabled, "live input offered")
            f.CTabLiveInputButton.PerformClick()
            ' Waits until the first channel's live state is FreshValue, when a new rate has been
            ' received.
            PumpUntil(Function() Form1a.CTabLiveInputState(0) = Form1a.LIstate.FreshValue, "live rate received")
            Dim rate = Form1a.CTabLiveInputValue(0)
            Dim shown = f.C4_ChannelsTab_ListView.Items(0).SubItems(Form1a.LVColumnType.LiveInput).Text
            f.CTabCancelInputButton.PerformClick()
            ' At one event a second the rate is about 1; the range 0.5 to 1.5 allows for timing.
            Assert.InRange(rate, 0.5, 1.5)
            ' The list shows the rate per hour, rounded: 1.0 a second gives "3600 pulses/hour".
            Assert.Equal(Math.Round(rate * 3600).ToString & " pulses/hour", shown.Trim)
        Finally
            Options.CurrentOptions.SimuControlEvent(0) = interval
            CloseAndResetSimulator(f)
        End Try
    End Sub

    <Fact>
    Public Sub J67_EditValueSetsTheChannelOffsetInTheNotepad()
        Dim f = StartMainWindow()
        Try
            SetSimulator(f, "C440")
            ' The notepad gives the Level channel a 10.00 m scale over a range of 1000 with an
            ' offset of 0.
            RunSimulatorWith(f, {Logger_C4_Protocol.ChType.Voltage_LoRes}, "TEST SITE", "Site name:\ABC\", "Level\", "Meas\Level\Scale\10.00 m\Offset\!0.0000\Range\1000\Zero\0\")
            ConnectToSimulator(f)
            ShowTab(f, f.C4_ChannelsTab)
            SelectRow(f.C4_ChannelsTab_ListView, 0)
            PumpUntil(Function() f.CTabLiveInputButton.Enabled, "live input offered")
            f.CTabLiveInputButton.PerformClick()
            ' Edit value becomes available only after a live value has arrived.
            PumpUntil(Function() f.CTabEditValueButton.Enabled, "edit value offered once a live value is in")
            Dim title As String = Nothing, value As String = Nothing
            WhenDialogOpens(Of EditValueForm)(Sub(d)
                                                 title = d.TitleLabel.Text
                                                 value = d.ValueTextBox.Text
                                                 d.ValueTextBox.Text = "6"
                                                 d.OK_Button.PerformClick()
                                             End Sub)
            f.CTabEditValueButton.PerformClick()
            Dim live = Form1a.CTabLiveInputValue(0)
            Assert.Equal("Edit Level value", title)
            ' A live count of 250, for example, shows as 250 × 10 / 1000 = 2.50.
            Assert.Equal((live * 10 / 1000).ToString("0.00"), value.Trim)   ' 10.00 m over 1000 counts
            ShowTab(f, f.C4_GeneralTab)
            ' The edit changes the program's copy of the notepad; Save, shown on the General tab,
            ' writes it to the logger.
            Assert.True(f.NpSaveButton.Visible)
            f.NpSaveButton.PerformClick()
            ' Entering 6 where the live value shows 2.5 gives an offset of 6 − 2.5 = 3.5, expected
            ' in the notepad as "Offset\!3.5".
            Dim offset = CStr(6 - live * 10 / 1000)
            PumpUntil(Function() SimulatorNotepad().Contains("Offset\!" & offset), "offset " & offset & " saved in the logger's notepad: " & SimulatorNotepad())
        Finally
            CloseAndResetSimulator(f)
        End Try
    End Sub

    ' ---------- J69 index format ----------

    <Fact>
    Public Sub J69_IndexFormatRewritesTheChannelScaleInTheNotepad()
        Dim f = StartMainWindow()
        Try
            SetSimulator(f, "C440")
            ' Two channels: Level on a voltage input and Volume on a count input with a 0.1 m3
            ' scale.
            RunSimulatorWith(f, {Logger_C4_Protocol.ChType.Voltage_LoRes, Logger_C4_Protocol.ChType.Count}, "TEST SITE", "Site name:\ABC\", "Level\", "Meas\Level\", "Volume\", "Meas\Volume\Scale\0.1 m3\")
            ConnectToSimulator(f)
            ShowTab(f, f.C4_IndexTab)
            ' The row is found by its Tag of 1, the Volume channel, whatever its position in the
            ' list.
            Dim row = f.IndexTabListView.Items.Cast(Of ListViewItem).First(Function(it) CShort(it.Tag) = 1).Index
            SelectRow(f.IndexTabListView, row)
            Assert.True(f.ITabEditFormatButton.Enabled)
            Dim measurand As String = Nothing, example As String = Nothing
            WhenDialogOpens(Of FormatIndexForm)(Sub(d)
                                                   measurand = d.MeasurandLabel.Text
                                                   ' Six index digits with two decimals give the
                                                   ' example 4567.89 and turn the 0.1 m3 scale into
                                                   ' "0000.10 m3", four digits before the point and two
                                                   ' after.
                                                   d.IndexDigitsNUD.Value = 6
                                                   d.DecimalsNUD.Value = 2
                                                   example = d.ExampleLabel.Text
                                                   d.OK_Button.PerformClick()
                                               End Sub)
            f.ITabEditFormatButton.PerformClick()
            Assert.Equal("Index of 0.1 m3 per count", measurand)
            Assert.Equal("Example: 4567.89 m3", example)
            ShowTab(f, f.C4_GeneralTab)
            Assert.True(f.NpSaveButton.Visible)
            f.NpSaveButton.PerformClick()
            PumpUntil(Function() SimulatorNotepad().Contains("Scale\0000.10 m3\"), "index format saved in the logger's notepad: " & SimulatorNotepad())
        Finally
            CloseAndResetSimulator(f)
        End Try
    End Sub

    ' ---------- J70 remote comms: MSISDN menu, bearer, SIM ----------

    <Fact>
    Public Sub J70_RemoteCommsMsisdnMenuBearerApnAndSimOwnNumberAreWritten()
        Dim f = StartMainWindow()
        Try
            SetSimulator(f, "C450")   ' a Cello with the pressure-control alarm features
            RunSimulatorWith(f, {Logger_C4_Protocol.ChType.Voltage_LoRes})   ' a channel that low-point pressure control can use
            ' 65000 messages sent before this month and 1000 in it (little-endian words at 710 and 712)
            Simulator_C4.Simu_Memory(710) = &HE8 : Simulator_C4.Simu_Memory(711) = &HFD
            Simulator_C4.Simu_Memory(712) = &HE8 : Simulator_C4.Simu_Memory(713) = &H3
            ConnectToSimulator(f)
            ' The label shows the sum of the two words, 65000 + 1000 = 66000.
            Assert.Equal("66000", f.MsgsSentLabel.Text)
            ShowTab(f, f.C4_RemoteCommsTab)
            f.C4_RCTabControl.SelectedTab = f.C4_RCBearerTab
            ' Pump(3) lets the tab change take effect before the controls on it are used.
            Pump(3)
            ' the pager (MSISDN) numbers belong to low-point pressure control: the user enables it first
            Assert.True(f.LPPCheckBox.Enabled)
            ' Ticking the box enables the pager numbers; the number typed next is written to the
            ' 16 bytes at 816.
            f.LPPCheckBox.Checked = True
            f.PagerSMS1TextBox.Text = "447700900123"
            PumpUntil(Function() SimulatorString(816, 16) = "447700900123", "pager number written")
            ' MSISDN menu: the number has no mode prefix, so "SMS to controller" is ticked; with the
            ' pressure-control alarm features the mode items are offered. Paste replaces the number.
            Clipboard.SetText("447700900999")
            ' The number is selected first so Paste replaces it instead of inserting into it.
            f.PagerSMS1TextBox.SelectAll()
            OpenContextMenu(f.MSISDNContextMenuStrip, f.PagerSMS1TextBox)
            Assert.True(f.SMStoControllerToolStripMenuItem.Checked)
            Assert.True(f.SMStoControllerToolStripMenuItem.Enabled)
            Assert.True(f.TCPtoServer2ToolStripMenuItem.Visible AndAlso f.UDPtoServer2ToolStripMenuItem.Enabled)
            f.PasteToolStripMenuItem.PerformClick()
            f.MSISDNContextMenuStrip.Close()
            PumpUntil(Function() SimulatorString(816, 16) = "447700900999", "pasted number written")

            ' The APN goes to the 32 bytes at 960, and the own number on the SIM tab to the 17
            ' bytes at &H350.
            f.APNserverTextBox.Text = "internet.example"
            PumpUntil(Function() SimulatorString(960, 32) = "internet.example", "APN written")
            f.C4_RCTabControl.SelectedTab = f.C4_RCSIMTab
            Pump(3)
            f.OwnNumberTextBox.Text = "07700900123"
            PumpUntil(Function() SimulatorString(&H350, 17) = "07700900123", "own number written")
        Finally
            CloseAndResetSimulator(f)
        End Try
    End Sub

    <Fact>
    Public Sub J70_MsisdnServer1ItemPutsTheGprsMarkerInPager1()
        Dim f = StartMainWindow()
        Try
            SetSimulator(f, "C445")   ' GPRS pressure-control alarms without the TCP/UDP ones
            RunSimulatorWith(f, {Logger_C4_Protocol.ChType.Voltage_LoRes})
            ConnectToSimulator(f)
            ShowTab(f, f.C4_RemoteCommsTab)
            ' Here the pager number is set from the pressure-control tab.
            f.C4_RCTabControl.SelectedTab = f.C4_RCLPPTab
            Pump(3)
            f.LPPCheckBox.Checked = True
            f.PagerSMS1TextBox.Text = "447700900123"
            PumpUntil(Function() SimulatorString(816, 16) = "447700900123", "pager number written")
            OpenContextMenu(f.MSISDNContextMenuStrip, f.PagerSMS1TextBox)
            Assert.True(f.TCPtoServer1ToolStripMenuItem.Visible AndAlso f.TCPtoServer1ToolStripMenuItem.Enabled)
            ' Not Available means only the server 1 mode is offered on this model.
            Assert.False(f.TCPtoServer2ToolStripMenuItem.Available)
            f.TCPtoServer1ToolStripMenuItem.PerformClick()
            f.MSISDNContextMenuStrip.Close()
            ' Choosing TCP to server 1 replaces the number with the marker "GPRS" and disables the
            ' extra pager panel.
            PumpUntil(Function() SimulatorString(816, 16) = "GPRS", "GPRS marker written")
            Assert.False(f.PagerSMSExtraPanel.Enabled)
            ' the menu ticks the server 1 mode; SMS to controller clears the marker
            OpenContextMenu(f.MSISDNContextMenuStrip, f.PagerSMS1TextBox)
            Assert.True(f.TCPtoServer1ToolStripMenuItem.Checked)
            f.SMStoControllerToolStripMenuItem.PerformClick()
            f.MSISDNContextMenuStrip.Close()
            ' SMS to controller writes an empty pager number and enables the panel again.
            PumpUntil(Function() SimulatorString(816, 16) = "", "GPRS marker cleared")
            Assert.True(f.PagerSMSExtraPanel.Enabled)
        Finally
            CloseAndResetSimulator(f)
        End Try
    End Sub

End Class
