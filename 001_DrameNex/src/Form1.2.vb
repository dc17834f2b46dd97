' Handles the comms-queue events for a connected logger, one CommsEventHandler_ function per
' reply. Each handler updates shared state such as CurrentFeatures_N4, N4_ChannelDataTables, the
' tab read states and menu enables, or passes the reply to a tab routine or to an open dialog
' object. The MRT handler sets IsTellano and Logger_Version, and the EM handler sets EM_Name and
' EM_Version. ScanTables_End later reads all four to map channels and build the window title.
' Every handler that returns True first sets InCommsTimer to False.
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    Private Const COGRAPHWIDTH As Integer = 480

    ''' <summary>
    ''' Fixed column indexes 10 to 15 for the alarm list; each constant must keep a distinct value.
    ''' </summary>
    Private Const ALARMLV_COLUMN_PROFILE_NORMALTOLOW_ENABLED As Integer = 10
    Private Const ALARMLV_COLUMN_PROFILE_CURRENTLYLOW_ENABLED As Integer = 11
    Private Const ALARMLV_COLUMN_PROFILE_LOWTONORMAL_ENABLED As Integer = 12
    Private Const ALARMLV_COLUMN_GAP As Integer = 13
    Private Const ALARMLV_COLUMN_PROFILE_AVAILABLE As Integer = 14               'Make sure this is the last column

    Private Const ALARMLV_COLUMN_REPEATDATASEND_ENABLED As Integer = 15      'Make sure this is the last column

    ''' <summary>
    ''' Read state of each tab. The matching handler sets it to Available and then calls
    ''' UpdateHourglass.
    ''' </summary>
    Private PowerTabRead As Form1a.TabState
    Private ClockedOutputsTabRead As Form1a.TabState
    Private DisplayTabRead As Form1a.TabState
    Private DigitalAlarmsTabRead As Form1a.TabState
    Private TableScanRead As Form1a.TabState
    ''' <summary>
    ''' Only used when a HWEdit reply arrives; while it is Nothing, that reply is ignored.
    ''' </summary>
    Private HardwareBuildN4Obj As HardwareBuildForm_N4

    Friend WithEvents LoadConfigFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Runs when the table scan is finished. It builds the window title, maps strategy tables onto
    ''' nine channel slots and loads each slot's scaling. It returns True only when a channel names
    ''' a table that was never read, after clearing InCommsTimer.
    ''' </summary>
    Private Function CommsEventHandler_N4_ScanTables_End() As Boolean

        Dim ReturnValue As Boolean

        TableScanRead = Form1a.TabState.Available
        UpdateHourglass()

        SaveLoggerInfoToolStripMenuItem.Enabled = True
        ShowTablesToolStripMenuItem.Enabled = True


        Dim ProductStr As String
        Dim RemoteCommsTable As Byte()

        ProductStr = N4_LoggerVersionLabel.Text

        ' Byte 4 of table 15 picks the title format. Example for &H80: EM_Name "Autogas IP",
        ' Logger_Version 480 and EM_Version 105 give "Autogas IP 4.80/1.05".
        RemoteCommsTable = N4_Tables(15)
        If RemoteCommsTable IsNot Nothing Then
            If (RemoteCommsTable(4) = &H80) Then
                'New spec for Config file Remote Comms Type 
                ProductStr = CurrentFeatures_N4.EM_Name & " " & FormatNumber(CurrentFeatures_N4.Logger_Version / 100, 2) & _
                                "/" & FormatNumber(CurrentFeatures_N4.EM_Version / 100, 2)
            Else
                'Old spec for Config file with Remote Comms Type 
                ProductStr = CStr(IIf(ProductStr <> "", ProductStr & " & ", "") & N4_EMVersionLabel.Text)
            End If
        End If

        Text = My.Application.Info.ProductName & " - " & ProductStr


        Dim Channels As List(Of String)
        Dim StrategiesTable As Byte()
        Dim O As Int32

        ' Channel mapping needs table 0; without it, channel slots and their menus are left as
        ' they were.
        If N4_Tables(0) IsNot Nothing Then

            ' All 9 entries are cleared, matching the 0 To 8 channel loop below; the non-Tellano
            ' branch fills at most 5, so entries 5 to 8 stay 0 there.
            Array.Clear(N4_ChannelDataTables, 0, 9)

            ' Each Tellano slot takes a table number from a fixed byte of table &H43, e.g. slot 0
            ' from byte 2 and slot 1 from byte 1. A number of 0 leaves the slot unused in the loop
            ' below.
            If CurrentFeatures_N4.IsTellano Then
                StrategiesTable = N4_Tables(&H43)   'Never access a 64k device
                N4_ChannelDataTables(0) = StrategiesTable(2)
                N4_ChannelDataTables(1) = StrategiesTable(1)
                N4_ChannelDataTables(2) = StrategiesTable(9)
                N4_ChannelDataTables(3) = StrategiesTable(10)
                N4_ChannelDataTables(4) = StrategiesTable(12)
                N4_ChannelDataTables(5) = StrategiesTable(7)
                N4_ChannelDataTables(6) = StrategiesTable(8)
                N4_ChannelDataTables(7) = StrategiesTable(13)
                N4_ChannelDataTables(8) = StrategiesTable(14)

                ' Uses Or, so both strategy lookups always run. The menu is only ever enabled
                ' here, never disabled.
                If (N4_FindTableFromStrategy(N4_Strategy.DigitalOutputs) <> -1) Or _
                   (N4_FindTableFromStrategy(N4_Strategy.PressureControl) <> -1) Then
                    DigitalOutputsValvesToolStripMenuItem.Enabled = True
                End If

                ' The flag is cleared before the command is queued, so each reset queues the
                ' profile clear only once.
                If N4_ClearProfilesAfterReset Then
                    N4_ClearProfilesAfterReset = False
                    CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.N4_ClearProfiles, 1)
                End If

            Else

                ' Tables 0 to 16 fill the slots in table order, up to five. Example: if only
                ' tables 2, 5 and 7 pass IsStrategyData, slots 0 to 2 get 2, 5 and 7.
                Dim StrategiesFound As Integer = 0

                For T As Int32 = 0 To 16
                    If N4_Tables(T) IsNot Nothing Then
                        If IsStrategyData(N4_Tables(T)(3)) Then
                            N4_ChannelDataTables(StrategiesFound) = CByte(T)
                            StrategiesFound += 1
                            If StrategiesFound >= 5 Then Exit For
                        End If
                    End If
                Next T
            End If

            'Is each channel active?
            Channels = New List(Of String)
            ' A slot whose table was never read is listed for the error message and set to 0.
            ' Later code then treats that channel as absent instead of reading a missing table. A
            ' slot with a table gets its Scaling(C) filled in.
            For C As Int32 = 0 To 8
                O = N4_ChannelDataTables(C)
                If O > 0 Then
                    StrategiesTable = N4_Tables(O)
                    If StrategiesTable Is Nothing Then
                        Channels.Add(CStr(O))
                        N4_ChannelDataTables(C) = 0
                    Else
                        N4_TableToScaling(StrategiesTable, Scaling(C))
                    End If
                End If
            Next C

            ' Runs after missing tables are removed, so the channels tab only sees slots with
            ' data.
            N4_ChannelsTab_N4_ScanTables_End()

            ReadDataToolStripMenuItem.Enabled = True
            ' Reset is offered only to loggers at version 480 or later.
            ResetToolStripMenuItem.Enabled = CurrentFeatures_N4.Logger_MkII_OrLater
            If Channels.Count > 0 Then
                ' InCommsTimer is cleared before the modal message box. This path returns early
                ' and skips the CPInfoAvailable request below.
                InCommsTimer = False
                MsgBox("Logger configuration or memory error." & vbCrLf & vbCrLf & _
                       "The following tables are defined in the logger configuration but do not appear as active tables:  " & _
                       ConvertTermListToText(Channels) & vbCrLf & vbCrLf & _
                       "Proceeding without presenting these tables.", MsgBoxStyle.Critical)
                ReturnValue = True
                Return ReturnValue
            End If
        End If

        ' Queues the CP info request only when the EditCP parent exists.
        If Form1a.EditCP_ParentObj IsNot Nothing Then
            CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.CPInfoAvailable, 1)
        End If

        ReturnValue = False

        Return ReturnValue

    End Function

    ''' <summary>
    ''' Reads the logger identity from table 0. The name is the 5 characters at offset 6, and
    ''' "TECHN" marks a Tellano logger.
    ''' </summary>
    Private Function CommsEventHandler_N4_MRT() As Boolean

        Dim MRTTable As Byte()
        Dim LoggerName As String

        MRTTable = N4_Tables(0)
        LoggerName = ArrayToString(MRTTable, 6, 5, True)
        CurrentFeatures_N4.IsTellano = (LoggerName = "TECHN")
        ' A Tellano logger gets the S_NEWLOG name instead of its raw name field.
        CurrentFeatures_N4.Logger_Name = CStr(IIf(CurrentFeatures_N4.IsTellano, S_NEWLOG, LoggerName))
        ' Version = byte 11 × 100 + byte 12, e.g. 4 and 80 give 480, which just meets the MkII
        ' threshold. The MkIII threshold &H1EF is 495. The largest value, 25755, still fits in a
        ' Short.
        CurrentFeatures_N4.Logger_Version = CShort((CInt(MRTTable(11)) * 100) + MRTTable(12))
        CurrentFeatures_N4.Logger_MkII_OrLater = (CurrentFeatures_N4.Logger_Version >= 480)
        CurrentFeatures_N4.Logger_MkIII_OrLater = (CurrentFeatures_N4.Logger_Version >= &H1EF)
        ' Bytes 68 and 69 form a big-endian 16-bit value, integer-divided by 4. Example: &H10 and
        ' &H00 give 4096 \ 4 = 1024.
        CurrentFeatures_N4.MemorySize = CShort(((CInt(MRTTable(68)) * 256) + MRTTable(69)) \ 4)

        N4_GeneralTab_N4_MRT()

        N4_DigitalAlarmsTab_N4_MRT()

        N4_RemoteCommsTab_N4_MRT()

        N4_PowerTab_N4_MRT()

        ' Config-file loading needs the same version 480 threshold as reset.
        LoadConfigFileToolStripMenuItem.Enabled = CurrentFeatures_N4.Logger_MkII_OrLater
        MemoryTestToolStripMenuItem.Enabled = True
        ' A placeholder title; ScanTables_End replaces it with the product string.
        Text = My.Application.Info.ProductName & " - " & "..."

        Return False

    End Function

    Private Function CommsEventHandler_N4_MRT_Status() As Boolean

        N4_GeneralTab_N4_MRT_Status()

        N4_DigitalAlarmsTab_N4_MRT_Status()

        Return False

    End Function

    Private Function CommsEventHandler_N4_MRT_Clock() As Boolean

        N4_GeneralTab_N4_MRT_Clock()

        Return False

    End Function

    ''' <summary>
    ''' Returns True after clearing InCommsTimer, like VersionInfo below.
    ''' </summary>
    Private Function CommsEventHandler_N4_StartLogging() As Boolean

        InCommsTimer = False

        N4_GeneralTab_N4_StartLogging()

        Return True

    End Function

    Private Function CommsEventHandler_N4_Scratchpad() As Boolean

        N4_GeneralTab_N4_Scratchpad()

        Return False

    End Function

    ''' <summary>
    ''' Reads table 15 without a Nothing check, so that table must already be loaded. Byte 4 picks
    ''' the EM name, and any value other than 0, &amp;H40 or &amp;H80 gives "Product? ".
    ''' </summary>
    Private Function CommsEventHandler_N4_EM() As Boolean

        Dim RemoteCommsTable As Byte()

        RemoteCommsTable = N4_Tables(15)
        Select Case RemoteCommsTable(4)
            Case 0
                CurrentFeatures_N4.EM_Name = "EM/IP"
            Case &H40
                CurrentFeatures_N4.EM_Name = "Cello M"
            Case &H80
                CurrentFeatures_N4.EM_Name = "Autogas IP"
            Case Else
                CurrentFeatures_N4.EM_Name = "Product? "
        End Select

        ' Same encoding as the logger version: bytes 1 and 5 give 105, shown as 1.05.
        CurrentFeatures_N4.EM_Version = CShort((CInt(RemoteCommsTable(5)) * 100) + RemoteCommsTable(6))

        N4_GeneralTab_N4_EM()

        N4_RemoteCommsTab_N4_EM()

        N4_PowerTab_N4_EM()

        ViewLogsToolStripMenuItem.Enabled = True
        ' Tests bit 0 of OptionsList2. For example, 5 enables the menu and 4 disables it.
        HardwareBuildToolStripMenuItem.Enabled = ((CLng(CurrentOptions.OptionsList2) And 1) > 0)
        FirmwareUpdateToolStripMenuItem.Enabled = True

        Return False

    End Function

    Private Function CommsEventHandler_N4_EM_Clock() As Boolean

        N4_GeneralTab_N4_EM_Clock()

        Return False

    End Function

    Private Function CommsEventHandler_N4_EM_HWEdit() As Boolean

        If HardwareBuildN4Obj IsNot Nothing Then
            HardwareBuildN4Obj.ReadHWEdit()
        End If

        Return False

    End Function

    ''' <summary>
    ''' Returns True, after clearing InCommsTimer, only when the firmware update form is open.
    ''' Otherwise the reply is ignored.
    ''' </summary>
    Private Function CommsEventHandler_N4_EM_Firmware() As Boolean

        If FirmwareUpdate_N4_Obj IsNot Nothing Then
            InCommsTimer = False
            FirmwareUpdate_N4_Obj.Firmware_Exists()
            CommsEventHandler_N4_EM_Firmware = True
        Else
            CommsEventHandler_N4_EM_Firmware = False
        End If

    End Function

    ''' <summary>
    ''' This handler and the ones that follow pass the reply to their dialog object only while it
    ''' exists; otherwise the reply is dropped and they return False.
    ''' </summary>
    Private Function CommsEventHandler_N4_WrittenFWBlock() As Boolean

        If FirmwareUpdate_N4_Obj IsNot Nothing Then
            FirmwareUpdate_N4_Obj.WrittenFwBlock()
        End If

        Return False

    End Function

    Private Function CommsEventHandler_N4_FinishedFWWrite() As Boolean

        If FirmwareUpdate_N4_Obj IsNot Nothing Then
            FirmwareUpdate_N4_Obj.FinishedFWWrite()
        End If

        Return False

    End Function

    Private Function CommsEventHandler_N4_FWUpdating() As Boolean

        If FirmwareUpdate_N4_Obj IsNot Nothing Then
            FirmwareUpdate_N4_Obj.FWUpdating()
        End If

        Return False

    End Function

    Private Function CommsEventHandler_N4_WrittenConfigBlock() As Boolean

        If Configure_N4_Obj IsNot Nothing Then
            Configure_N4_Obj.WrittenConfigBlock()
        End If

        Return False

    End Function

    Private Function CommsEventHandler_N4_FinishedConfig() As Boolean

        If Configure_N4_Obj IsNot Nothing Then
            Configure_N4_Obj.FinishedConfig()
        End If

        Return False

    End Function

    Private Function CommsEventHandler_N4_ReadNVUnitID() As Boolean

        If ResetLogger_N4_Obj IsNot Nothing Then
            ResetLogger_N4_Obj.ReadNVUnitID()
        End If

        Return False


    End Function

    ''' <summary>
    ''' After a reset the logger is treated as detached. Selecting table 0 with N4_FirstPacket then
    ''' starts the read sequence again.
    ''' </summary>
    Private Function CommsEventHandler_N4_FinishedReset() As Boolean

        LoggerDetached()

        N4_CQAddSelectTable(0, EventHandlerTypes.CommsEvent.N4_FirstPacket, 1)

        Return False

    End Function

    ''' <summary>
    ''' The tab is marked Available before its data is handed to the tab routine.
    ''' </summary>
    Private Function CommsEventHandler_N4_DigAlmTabAll() As Boolean

        DigitalAlarmsTabRead = Form1a.TabState.Available
        UpdateHourglass()

        N4_DigitalAlarmsTab_N4_DigAlmTabAll()

        Return False

    End Function

    Private Function CommsEventHandler_N4_DigAlmTabUpdate() As Boolean

        N4_DigitalAlarmsTab_N4_DigAlmTabUpdate()

        Return False

    End Function

    Private Function CommsEventHandler_N4_PowerTabAll() As Boolean

        PowerTabRead = Form1a.TabState.Available
        UpdateHourglass()

        N4_PowerTab_N4_PowerTabAll()

        Return False

    End Function

    Private Function CommsEventHandler_N4_LoggerPowerLive() As Boolean

        N4_PowerTab_N4_LoggerPowerLive()

        Return False

    End Function

    Private Function CommsEventHandler_N4_LoggerPowerStatus() As Boolean

        N4_PowerTab_N4_LoggerPowerStatus()

        Return False

    End Function

    Private Function CommsEventHandler_N4_EMPowerStatus() As Boolean

        N4_PowerTab_N4_EMPowerStatus()

        Return False

    End Function

    Private Function CommsEventHandler_N4_ChannelsTabUpdate() As Boolean

        N4_ChannelsTab_N4_ChannelsTabUpdate()

        Return False

    End Function

    Private Function CommsEventHandler_N4_ClockedOutputsTabAll() As Boolean

        ClockedOutputsTabRead = Form1a.TabState.Available
        UpdateHourglass()

        N4_ClockedOutputsTab_N4_ClockOutputsTabAll()

        Return False

    End Function

    Private Function CommsEventHandler_N4_PressureControlTabAll() As Boolean

        ' The pressure control read state is kept on Form1a, not in this class.
        Form1a.PressureControlTabRead = Form1a.TabState.Available
        UpdateHourglass()

        N4_PressureControlTab_N4_PressureControlTabAll()

        Return False

    End Function

    Private Function CommsEventHandler_N4_PresConTabUpdate() As Boolean

        N4_PressureControlTab_N4_PresConTabUpdate()

        Return False

    End Function

    Private Function CommsEventHandler_N4_DisplayTabAll() As Boolean

        DisplayTabRead = Form1a.TabState.Available
        UpdateHourglass()

        N4_DisplayTab_N4_DisplayTabAll()

        Return False

    End Function

    Private Function CommsEventHandler_N4_CalibrateRead() As Boolean

        If Calibrate_N4_Obj IsNot Nothing Then
            Calibrate_N4_Obj.N4_CalibrateRead()
        End If

        Return False

    End Function

    Private Function CommsEventHandler_N4_CalibrateUpdate() As Boolean

        If Calibrate_N4_Obj IsNot Nothing Then
            Calibrate_N4_Obj.N4_CalibrateUpdate()
        End If

        Return False

    End Function

    ''' <summary>
    ''' Returns True after clearing InCommsTimer, like StartLogging.
    ''' </summary>
    Private Function CommsEventHandler_N4_VersionInfo() As Boolean

        InCommsTimer = False

        N4_GeneralTab_N4_VersionInfo()

        Return True

    End Function

    Private Function CommsEventhandler_N4_GotNumberOfrecords() As Boolean

        If ReadData_N4_Obj IsNot Nothing Then
            ReadData_N4_Obj.GotNumberOfRecords()
        End If

        Return False

    End Function

    Private Function CommsEventHandler_N4_GotStartHeader() As Boolean

        If ReadData_N4_Obj IsNot Nothing Then
            ReadData_N4_Obj.GotStartHeader()
        End If

        Return False

    End Function

    ''' <summary>
    ''' Returns True, after clearing InCommsTimer, only while the outputs form is open.
    ''' </summary>
    Private Function CommsEventHandler_N4_DigOutTestInfoDone() As Boolean

        If DigitalOutputsValves_N4_Obj IsNot Nothing Then
            InCommsTimer = False
            DigitalOutputsValves_N4_Obj.N4_DigOutTestInfoDone()
            CommsEventHandler_N4_DigOutTestInfoDone = True
        Else
            CommsEventHandler_N4_DigOutTestInfoDone = False
        End If

    End Function

    Private Function CommsEventHandler_N4_OutputsUpdated() As Boolean

        If DigitalOutputsValves_N4_Obj IsNot Nothing Then
            DigitalOutputsValves_N4_Obj.OutputsUpdated()
        End If

        Return False

    End Function

    ''' <summary>
    ''' Needs table 64 (&amp;H40) loaded and longer than &amp;HE724. When the low three bits of byte
    ''' &amp;HE724 are not all set (e.g. 5 And 7 = 5), it changes three bytes in the cached table
    ''' and queues a one-byte write at each offset. The event is None, so completion calls no
    ''' handler.
    ''' </summary>
    Private Function CommsEventHandler_N4_CheckP11() As Boolean

        Dim DiagTable As Byte()

        DiagTable = N4_Tables(64)
        If (DiagTable(&HE724) And 7) <> 7 Then
            DiagTable(&HE722) = 2
            N4_CQAddWrite(&H40, &HE722, 1, EventHandlerTypes.CommsEvent.None, 3)

            ' With the cached byte set to 7, a repeat check passes without queuing the writes
            ' again.
            DiagTable(&HE724) = 7
            N4_CQAddWrite(&H40, &HE724, 1, EventHandlerTypes.CommsEvent.None, 3)

            DiagTable(&HE6A4) = &HFF
            N4_CQAddWrite(&H40, &HE6A4, 1, EventHandlerTypes.CommsEvent.None, 3)

        End If

        Return False

    End Function

    ''' <summary>
    ''' Runs only when a pressure control table exists; its index, known here not to be -1, is
    ''' passed to the dialog as a byte. ShowDialog blocks until the dialog closes. The reference is
    ''' then set to Nothing, so later block replies are dropped.
    ''' </summary>
    Private Function CommsEventHandler_N4_ClearProfiles() As Boolean

        Dim PresConTable As Int16

        PresConTable = N4_FindTableFromStrategy(N4_Strategy.PressureControl)
        If PresConTable <> -1 Then
            InCommsTimer = False
            ClearProfiles_N4_Obj = New ClearProfilesForm_N4
            ClearProfiles_N4_Obj.PresConTable = CByte(PresConTable)
            ClearProfiles_N4_Obj.ShowDialog()
            ClearProfiles_N4_Obj = Nothing
            CommsEventHandler_N4_ClearProfiles = True
        Else
            CommsEventHandler_N4_ClearProfiles = False
        End If

    End Function

    ''' <summary>
    ''' Forwards block replies only while the clear-profiles dialog is open. There is no explicit
    ''' Return, so the result is the default False.
    ''' </summary>
    Private Function CommsEventHandler_N4_ClearProfilesBlock() As Boolean

        If ClearProfiles_N4_Obj IsNot Nothing Then
            ClearProfiles_N4_Obj.WrittenBlock()
        End If

    End Function

End Class
