''' <summary>
''' Drives all communication with a data logger over a serial port, a simulator or a Wi-Fi web
''' endpoint, using a 200 ms Windows Forms timer that steps a state machine held in
''' CurrentCommsState. CommsTimer_Tick finds the port and wakes the logger. It then sends queued
''' requests through TxBuildNextPacket, handles missing replies and reads live inputs, running
''' several states in one tick whenever a state sets WaitForTicks to 0. Replies reach
''' SerialPort1_DataReceived, either from the port or from WiFiClient_UpLoadStringCompleted after
''' hex decoding, which passes them to the C4 or N4 protocol handlers and queues the resulting
''' event. Every read and write goes through the Logged* routines, which pick the Wi-Fi, simulator
''' or port route and copy the traffic into RxLogBuffer for the comms view. The module also tracks
''' Wi-Fi state by pinging the logger host and redraws the status strip when the connected mode
''' changes.
''' </summary>
Friend Module Comms
    Friend Enum LoggerProtocol As Integer
        C4
        N4
        None
    End Enum
    ''' <summary>
    ''' Chooses which protocol-specific routine KeepAwake, SendCommand, TxBuildNextPacket and
    ''' SerialPort1_DataReceived call. It is set to C4 when a fresh session starts, and to N4 when
    ''' NoReply falls back after an unanswered first C4 packet.
    ''' </summary>
    Friend CurrentProtocol As LoggerProtocol

    ''' <summary>
    ''' State of the tick-driven machine in CommsTimer_Tick. TxBuildNextPacket and the Wi-Fi reply
    ''' handler also write it, so the next tick may resume in a state set outside the timer.
    ''' </summary>
    Friend CurrentCommsState As CommsState = CommsState.DoNothing
    Friend Enum CommsState As Integer
        DoNothing = 0
        Detect = 1
        Wakeup0 = 2
        Wakeup1 = 3
        Wakeup2 = 4
        Wakeup3 = 5
        Wakeup4 = 6
        Wakeup5 = 7

        Input1 = 8
        Input2 = 9
        Input3 = 10
        Input3P = 11
        InputCommand = 12
        InputValue = 13
        InputPulses = 14
        InputMeterString = 15
        InputCR = 16
        InputExit = 17

        ProcessRequests = 18
        NoReply = 19
        FinishComms = 20

        WaitForRxComplete = 21
    End Enum

    ''' <summary>
    ''' Activity shown in the status strip. States write NewConnectedMode, and UpdateStatusStrip
    ''' copies it into CurrentConnectedMode and redraws only when the two differ.
    ''' </summary>
    Friend Enum ConnectedMode As Integer
        Unknown = -1
        NoPort = 0
        Ready = 1
        Testing = 2
        KeepAwake = 3
        Reading = 4
        Writing = 5
        CriticalReading = 6
        CriticalWriting = 7
        ReceivingPulses = 8
        FWUpdating = 9
    End Enum
    Friend CurrentConnectedMode As ConnectedMode = ConnectedMode.Unknown
    Friend NewConnectedMode As ConnectedMode
    ''' <summary>
    ''' Re-entrancy guard for CommsTimer_Tick, which can pump messages (through MsgBox, for example)
    ''' while a tick is still running.
    ''' </summary>
    Friend InCommsTimer As Boolean = False
    Friend ConnectedTime, LastActivityTime As Date
    Friend TriggerDetect As Boolean
    ''' <summary>
    ''' WaitForTicks counts timer ticks before the state machine runs again: 1 means the next tick,
    ''' 2 skips one tick, and 0 makes the loop run another state within the same tick. RetryCount is
    ''' compared against the retry limit in NoReply. KeepAwakeTimer counts down idle ticks in
    ''' ProcessRequests.
    ''' </summary>
    Friend WaitForTicks, RetryCount, KeepAwakeTimer As Short
    ''' <summary>
    ''' Tick counter used by InputCommand. It starts at -1 so that its first increment gives 0,
    ''' which the periodic carriage-return test skips.
    ''' </summary>
    Private LingerTimer As Short
    Friend NewBaudRate As Integer
    Friend SerialPortError As Boolean = False
    ''' <summary>
    ''' Event tied to the request most recently plucked from the comms queue. NoReply inspects it to
    ''' decide between a protocol fallback, a retry or giving up.
    ''' </summary>
    Friend CurrentPacketReceivedEvent As CommsEvent = CommsEvent.None
    ''' <summary>
    ''' Tick period in milliseconds. Tick counts below are derived from it, e.g. 3000 \ 200 = 15
    ''' ticks for three seconds.
    ''' </summary>
    Friend Const COMMSTIMERINTERVAL As Integer = 200
    ''' <summary>
    ''' Fixed number of ticks added to every computed live-value timeout in InputCommand.
    ''' </summary>
    Friend Const VALUEINPUTBASETIME As Short = 8
    ''' <summary>
    ''' When set, the next idle ProcessRequests pass zeroes KeepAwakeTimer so that KeepAwake runs at
    ''' once.
    ''' </summary>
    Friend ImmediateRefresh As Boolean = False
    Friend DiscardReadInFlight As Boolean = False
    Friend EnableSavedModemRx As Boolean = False
    Friend LoggerAttached As Boolean = False
    Friend LoggerClock As Date
    Friend LoggerClockOffset As TimeSpan
    Friend Logging As Boolean

    ''' <summary>
    ''' Packet buffers of 264 bytes each (index 0 to 263). A Wi-Fi reply whose decoded payload
    ''' exceeds RxBuffer.Length is rejected before it is copied.
    ''' </summary>
    Friend RxBuffer(263), TxBuffer(263) As Byte
    ''' <summary>
    ''' Received bytes waiting to be shown in the comms view. Reads write directly into it at
    ''' RxLogBufferCount, and the count advances only while the view is open; RxLogBufferUpdated
    ''' flushes it once more than 260 bytes are held.
    ''' </summary>
    Private RxLogBuffer(1000) As Byte
    Private RxLogBufferCount As Short = 0
    Friend RxTailLength As Short
    Friend RxPacketLength As Short
    Friend TxPacketLength As Short
    Friend Const READALL As Integer = -1
    Friend Const NOPORT As String = "None"
    Friend Const WIFI As String = "Wi-Fi"
    ''' <summary>
    ''' Receive threshold far above any packet size, so the threshold-driven receive path stays
    ''' idle. The Wi-Fi reply handler also reads this value to drop replies that arrive while
    ''' receiving is disabled.
    ''' </summary>
    Private Const RXDISABLED As Integer = 1000000
    ''' <summary>
    ''' Retry count large enough to exceed both retry limits in NoReply, which forces the session to
    ''' finish.
    ''' </summary>
    Private Const RETRYFAIL As Integer = 1000
    Private Const NORMALRETRIES As Integer = 1
    Friend SavedModemRx As String = ""

    Friend WithEvents SerialPort1 As PosixSerialPort
    Friend WithEvents CommsTimer As Windows.Forms.Timer
    Friend WithEvents RxLogBufferTimer As System.Timers.Timer
    'Total critical time in logged-on mode
    Friend CriticalComms As UInteger = 0
    ''' <summary>
    ''' Sets up the timer and puts the machine in Detect. StartComms(False) enables the timer
    ''' without forcing a detection. PingTimer is created afterwards, but the Forms timer cannot
    ''' tick until this sub has returned to the message loop.
    ''' </summary>
    Friend Sub CommsInitialise()
        CommsTimer = New Timer
        CommsTimer.Interval = COMMSTIMERINTERVAL
        CurrentCommsState = CommsState.Detect
        WaitForTicks = 0
        StartComms(False)
        PingTimer = New Timers.Timer
    End Sub

    ''' <summary>
    ''' Releases the two System.Timers timers, whose Elapsed handlers would otherwise keep firing on
    ''' worker threads.
    ''' </summary>
    Friend Sub Close_Comms()
        RxLogBufferTimer.Dispose()
        PingTimer.Dispose()
    End Sub
    Friend Sub UserActivity()
        LastActivityTime = Date.Now
    End Sub

    ''' <summary>
    ''' Returns True when the link is usable. With Wi-Fi selected and standalone False, it only
    ''' creates the web client once and attaches the completion handler; no port is opened.
    ''' Otherwise it configures 8-N-1 with DTR on and RTS off, disables receive events and opens the
    ''' port. The open is skipped while the simulator runs. An open failure shows a Retry/Cancel box
    ''' and loops until it succeeds or the user cancels, and cancelling returns False.
    ''' </summary>
    Friend Function OpenSerialPort(ByVal standalone As Boolean) As Boolean
        If WiFiEnabled And Not standalone Then
            If WiFiClient Is Nothing Then
                WiFiClient = New System.Net.WebClient()
                '   Message formats from https://developer.gainspan.com/doc/gainspan/Chapter02_GainSpan_Embedded_Web_Server_API_reference_for_GSD-00S_v2.9.pdf
                WiFiClient.Headers.Add("Authorization", "Basic " & Convert.ToBase64String(System.Text.Encoding.ASCII.GetBytes("USERNAME:PASSWORD")))
                AddHandler WiFiClient.UploadStringCompleted, AddressOf WiFiClient_UpLoadStringCompleted
            End If
            ' Wi-Fi replies are still filtered on this threshold in
            ' WiFiClient_UpLoadStringCompleted, so the Wi-Fi path also starts with receiving
            ' disabled.
            DisableSerialPortReceive()
        Else
            Dim Retry As Boolean
            Do
                Retry = False
                Try
                    With SerialPort1
                        .Parity = IO.Ports.Parity.None
                        .DataBits = 8
                        .StopBits = IO.Ports.StopBits.One
                        .DtrEnable = True
                        .RtsEnable = False
                        .ReadTimeout = READALL
                        ' Receive events stay disabled until a protocol step lowers the threshold,
                        ' for example to 1 in the pulse-input path.
                        DisableSerialPortReceive()
                        If Not Simu_Running Then .Open()
                    End With
                Catch ex As Exception
                    If MsgBox("Failed to open " & SerialPort1.PortName & " serial port.", MsgBoxStyle.RetryCancel Or MsgBoxStyle.Exclamation) = MsgBoxResult.Cancel Then
                        Return False
                    Else
                        Retry = True
                    End If
                End Try
            Loop While Retry
            'Successful port opening
            SerialPortError = False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Raises the byte threshold to RXDISABLED. Besides stopping threshold-triggered handling, this
    ''' makes any pending Wi-Fi reply be discarded.
    ''' </summary>
    Public Sub DisableSerialPortReceive()
        SerialPort1.ReceivedBytesThreshold = RXDISABLED
    End Sub

    ''' <summary>
    ''' Runs every 200 ms on the UI thread. It first drains form events and refreshes the queue
    ''' view, the Wi-Fi indicator and the N4 keep-awake countdown. It then steps the comms state
    ''' machine, looping while a state leaves WaitForTicks at 0.
    ''' </summary>
    Private Sub CommsTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommsTimer.Tick
        If Not InCommsTimer Then
            InCommsTimer = True

            If MyForm1.FormProcessPacketReceivedEvents() Then Exit Sub
            UpdateStatusStrip()

            If Not ShowQueueObj Is Nothing Then
                If CQUpdated Then
                    CQUpdated = False
                    ShowQueueObj.UpdateCommsList()
                End If
                If CQWaitForShowQueueTicks > 0 Then CQWaitForShowQueueTicks -= 1
            End If

            'Update the Wi-Fi Connection status if necessary
            Dim StateChanged As Boolean = False

            ' First tick only: the Unknown state is replaced so that the Wi-Fi label is drawn once
            ' even if nothing else changes.
            If CurrentWiFiState = WiFiState.Unknown Then
                CurrentWiFiState = WiFiState.Disconnected
                StateChanged = True
            End If


            ' The adapter whose Description matches the configured device name decides the
            ' outcome. If it is missing or not Up, the new state stays Disconnected. If it is Up,
            ' a Disconnected state becomes Connecting and any other state is kept for the ping
            ' result to settle below.
            Dim NewWiFiState As WiFiState = WiFiState.Disconnected
            If WiFiEnabled Then
                Dim y As System.Net.NetworkInformation.NetworkInterface()
                y = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                For i = 0 To y.Length - 1
                    If y(i).Description = Options.CurrentOptions.WiFiDeviceName Then
                        If Not y(i).OperationalStatus = System.Net.NetworkInformation.OperationalStatus.Up Then Exit For
                        NewWiFiState = IIf(CurrentWiFiState = WiFiState.Disconnected, WiFiState.Connecting, CurrentWiFiState)
                        Exit For
                    End If
                Next
            End If

            ' Losing the adapter stops the ping cycle: PingTimer_Tick exits at once when the state
            ' is not Pinging.
            If NewWiFiState = WiFiState.Disconnected Then
                Select Case CurrentWiFiState
                    Case Else
                        CurrentPingState = PingState.Off
                End Select

            ElseIf CurrentWiFiState = WiFiState.Disconnected Then 'Wi-Fi network device is up, start checking if logger is active
                ' The adapter has just come up: this starts a single-shot ping chain with a
                ' 30-second deadline. The 1 ms interval makes the first ping almost immediate, and
                ' PingTimer_Tick re-arms itself at PingInterval until it gets a reply or passes
                ' the deadline.
                CurrentPingState = PingState.Pinging
                PingTimeoutTime = DateTime.Now.AddSeconds(30)
                PingTimer.Interval = 1
                PingTimer.AutoReset = False
                PingTimer.Start()

            Else
                ' Adapter up and already past Disconnected: the Wi-Fi state follows the ping
                ' result (Pinging gives Connecting, Responded gives Connected, Timeout gives
                ' ConnectTimeout). Off leaves the value computed above unchanged.
                Select Case CurrentPingState
                    Case PingState.Pinging
                        NewWiFiState = WiFiState.Connecting
                    Case PingState.Responded
                        NewWiFiState = WiFiState.Connected
                    Case PingState.Timeout
                        NewWiFiState = WiFiState.ConnectTimeout
                End Select
            End If

            If CurrentWiFiState <> NewWiFiState Then
                CurrentWiFiState = NewWiFiState
                StateChanged = True
            End If

            If StateChanged Then
                With MyForm1.WiFiConnectionToolStripStatusLabel
                    Select Case CurrentWiFiState
                        Case WiFiState.Disconnected
                            .Text = " Wi-Fi disconnected"
                            .BackColor = System.Drawing.SystemColors.Control
                            .ForeColor = System.Drawing.SystemColors.ControlText
                        Case WiFiState.Connecting
                            .Text = " Wi-Fi connecting..."
                            .BackColor = System.Drawing.Color.Orange
                            .ForeColor = System.Drawing.Color.Black
                        Case WiFiState.ConnectTimeout
                            .Text = " Not Wi-Fi logger"
                            .BackColor = System.Drawing.Color.Red
                            .ForeColor = System.Drawing.Color.White
                        Case WiFiState.Connected
                            .Text = " Wi-Fi connected"
                            .BackColor = System.Drawing.Color.PaleGreen
                            .ForeColor = System.Drawing.SystemColors.ControlText
                    End Select
                End With
            End If

            'If Logger is attached, protocol is N4 and serial port is the local Con port, then decrement the KeepLoggerAwakeTimer
            'send a 'Select Table' command when the timer expires, and restart the timer
            If LoggerAttached AndAlso CurrentProtocol = LoggerProtocol.N4 Then
                ' Only on the local port and once table 0 is known. When the counter reaches zero,
                ' a select-table request for table 0 is queued so the N4 logger sees traffic
                ' before it sleeps.
                If N4_CurrentDevicePort = N4_DevicePort.EM_LocalPort AndAlso N4_Tables(0) IsNot Nothing AndAlso N4_KeepLoggerAwakeTimer > 0 Then
                    N4_KeepLoggerAwakeTimer -= 1
                    If N4_KeepLoggerAwakeTimer = 0 Then N4_CQAddSelectTable(0, CommsEvent.None, 4)
                End If
            End If
            ' WaitForTicks = 1 lets the state run on this tick, while 2 makes it wait one more
            ' tick. For example, NoReply sets 2 after switching to N4, so ProcessRequests runs two
            ' ticks (400 ms) later.
            If WaitForTicks > 0 Then WaitForTicks -= 1
            If WaitForTicks > 0 Then GoTo ExitSection

            Do
                ' Default delay: a state that does not touch WaitForTicks waits for the next tick.
                ' States set 0 to fall straight into the next state within this tick.
                WaitForTicks = 1

                Select Case CurrentCommsState
                    Case CommsState.Detect
                        ' Any previous session's port is closed so Detect can reapply the port
                        ' name and rate. The rate is set to 115200 before closing.
                        If SerialPort1.IsOpen Then
                            SerialPort1.BaudRate = 115200
                            SerialPort1.Close()
                        End If
                        If RequestInterpretModemComms Then
                            MyForm1.OpenTerminalForm()
                            GoTo ExitSection
                        End If
                        ' Rate, chain ID and port name go back to the configured starting values
                        ' each time Detect runs, undoing rate raises from an earlier session.
                        If SerialPort1.BaudRate <> Options.CurrentOptions.InitialCommsRate Then
                            SerialPort1.BaudRate = Options.CurrentOptions.InitialCommsRate
                            MyForm1.UpdateRateToolStripStatusLabel()
                        End If
                        If C4_ChainID <> C4_InitialChainID Then
                            C4_ChainID = C4_InitialChainID
                            MyForm1.UpdateChainID()
                        End If

                        If Options.CurrentOptions.PortName <> SerialPort1.PortName Then
                            SerialPort1.PortName = Options.CurrentOptions.PortName
                            ' Wi-Fi is selected by choosing the port name "Wi-Fi"; leaving it also
                            ' stops the ping cycle.
                            WiFiEnabled = (Options.CurrentOptions.PortName = WIFI)
                            If Not WiFiEnabled Then
                                CurrentPingState = PingState.Off
                            End If
                            MyForm1.UpdatePortName()
                        End If


                        'Disable the "Modem Terminal" menu item if the serial port is not open or if logging on via Wi-Fi


                        If SerialPort1.PortName = NOPORT And Not Simu_Running Then
                            MyForm1.TerminalToolStripMenuItem.Enabled = False
                            MyForm1.CommunicateButton.Visible = False
                            NewConnectedMode = ConnectedMode.NoPort

                        Else
                            MyForm1.TerminalToolStripMenuItem.Enabled = Not WiFiEnabled
                            NewConnectedMode = ConnectedMode.Ready
                            If WiFiEnabled Then
                                MyForm1.CommunicateButton.Visible = True
                                MyForm1.CommunicateButton.Enabled = (CurrentWiFiState = WiFiState.Connected)
                            ElseIf Options.CurrentOptions.AutoDetect Then
                                MyForm1.CommunicateButton.Visible = False
                                ' Auto-detect keeps probing on each pass through Detect unless a
                                ' form is using the comms.
                                If Not FormInUse Then TriggerDetect = True
                            Else
                                MyForm1.CommunicateButton.Visible = True
                                MyForm1.CommunicateButton.Enabled = True
                            End If
                        End If
                        ' TriggerDetect comes from StartComms(True), from auto-detect above, or
                        ' from a successful ping. Wi-Fi sessions skip the wakeup sequence and
                        ' start with the first-packet request. Serial sessions go through the
                        ' Wakeup0 to Wakeup3 handshake.
                        If TriggerDetect Then
                            TriggerDetect = False
                            UserActivity()

                            If OpenSerialPort(False) Then
                                NewConnectedMode = ConnectedMode.Testing
                                MyForm1.CommunicateButton.Visible = False
                                MyForm1.TerminalToolStripMenuItem.Enabled = False
                                RequestInterpretModemComms = False

                                KeepFocusOnQuit = True
                                If WiFiEnabled Then
                                    'Start dialing via Wi-Fi
                                    CurrentCommsState = CommsState.ProcessRequests
                                    WaitForTicks = 0
                                    ConnectedTime = Date.Now
                                    CommsQueue_Clear()
                                    CommsQueue_AddCommand(New Byte() {&H56}, CommsEvent.C4_FirstPacket, 1)
                                Else
                                    CurrentCommsState = CommsState.Wakeup0
                                    WaitForTicks = 1
                                End If

                            Else
                                ' Cancelling the open sets the port to "None". With WaitForTicks
                                ' 0, Detect reruns in the same tick, adopts that port name and
                                ' shows NoPort.
                                Options.CurrentOptions.PortName = NOPORT
                                WaitForTicks = 0
                            End If


                        Else
                            ' Without auto-detect nothing else will trigger a probe, so the timer
                            ' stops until StartComms enables it again.
                            If Not Options.CurrentOptions.AutoDetect Then
                                CommsTimer.Enabled = False
                                UpdateStatusStrip()
                            End If
                        End If

                    ' Clears stale input and sends a carriage return. When a logger is already
                    ' attached there is no wait, because Wakeup1 then proceeds regardless of any
                    ' answer.
                    Case CommsState.Wakeup0
                        LoggedDiscardInBuffer()
                        LoggedSerialStringWrite(vbCr)
                        WaitForTicks = IIf(LoggerAttached, 0, 1)
                        CurrentCommsState = CommsState.Wakeup1

                    Case CommsState.Wakeup1
                        ' Any bytes echoed after the carriage return, or an attached logger, lead
                        ' to the "Q" exchange in Wakeup2. Silence skips straight to Wakeup3.
                        If SerialBytesToRead() > 0 Or LoggerAttached Then
                            WaitForTicks = 1
                            CurrentCommsState = CommsState.Wakeup2
                            LoggedSerialStringWrite("Q" & vbCr)
                        Else
                            WaitForTicks = 0
                            CurrentCommsState = CommsState.Wakeup3
                        End If
                    Case CommsState.Wakeup2
                        LoggedDiscardInBuffer()
                        WaitForTicks = 1
                        CurrentCommsState = CommsState.Wakeup3
                        LoggedSerialStringWrite(vbCr)
                    ' Sends "L" and moves to request processing. An attached logger only gets the
                    ' optional password command and a rate raise queued. Otherwise a new C4
                    ' session starts from an empty queue with the first-packet request, so NoReply
                    ' can recognise a failed first contact.
                    Case CommsState.Wakeup3
                        WaitForTicks = 1
                        CurrentCommsState = CommsState.ProcessRequests
                        LoggedSerialStringWrite("L")
                        If LoggerAttached Then
                            If C4_PasswordEnabled Then
                                Dim PB As Byte() = New Byte() {&H7A}
                                PB = PB.Concat(System.Text.Encoding.ASCII.GetBytes(C4_Password)).ToArray
                                CommsQueue_AddCommand(PB, CommsEvent.None, 3)
                            End If
                            C4_RaiseCommsRate()
                        Else
                            ConnectedTime = Date.Now
                            CommsQueue_Clear()
                            CurrentProtocol = LoggerProtocol.C4
                            CommsQueue_AddCommand(New Byte() {&H56}, CommsEvent.C4_FirstPacket, 1)

                        End If

                    Case CommsState.ProcessRequests
                        ' A dropped Wi-Fi link is handled as a missing reply, which ends the
                        ' session through NoReply.
                        If WiFiEnabled AndAlso CurrentWiFiState = WiFiState.Disconnected Then
                            CurrentCommsState = CommsState.NoReply
                            WaitForTicks = 0
                        ElseIf Not TxBuildNextPacket() And CQRequests.Count = 0 Then
                            'No requests outstanding
                            NewConnectedMode = ConnectedMode.KeepAwake
                            If ImmediateRefresh Then
                                ImmediateRefresh = False
                                KeepAwakeTimer = 0
                            Else
                                KeepAwakeTimer -= 1
                            End If
                            If KeepAwakeTimer <= 0 Then
                                KeepAwake()
                                WaitForTicks = 0
                            End If
                        End If

                    ' Entered when an expected reply did not come, or when an input step gives up.
                    ' The checks run in order: N4 fallback, immediate finish, retry limit, then
                    ' resend.
                    Case CommsState.NoReply
                        DisableSerialPortReceive()
                        Dim FinishNow As Boolean = False
                        ' An unanswered first C4 packet with bit &H80 of OptionsList2 set retries
                        ' the session as N4 with a select-table request, instead of finishing.
                        If CurrentPacketReceivedEvent = CommsEvent.C4_FirstPacket And (Options.CurrentOptions.OptionsList2 And &H80) > 0 Then
                            CurrentProtocol = LoggerProtocol.N4
                            N4_CQAddSelectTable(0, CommsEvent.N4_FirstPacket, 1)
                            CurrentCommsState = CommsState.ProcessRequests
                            WaitForTicks = 2
                        ElseIf CurrentPacketReceivedEvent = CommsEvent.N4_FirstPacket Or CurrentPacketReceivedEvent = CommsEvent.C4_FirstPacket Or WiFiEnabled Or SerialPortError Then
                            FinishNow = True
                        ElseIf RetryCount >= IIf(CurrentPacketReceivedEvent = CommsEvent.N4_FirstPacketAfterFWUpdate, 20, NORMALRETRIES) Then
                            FinishNow = True
                        Else
                            RetryCount += 1
                            SendCommand()
                        End If

                        If FinishNow Then
                            ' Messages only appear for a logger that was attached. A failure
                            ' during critical comms takes priority, then a port error, which also
                            ' turns off auto-detect so Detect stops the timer instead of
                            ' reprobing. Otherwise a sound plays if bit &H1 of OptionsList1 is
                            ' set.
                            If LoggerAttached Then
                                If CriticalComms > 0 Then
                                    MsgBox("Failure during critical communication with logger." & vbCr & "Parameters or data in logger may be corrupted." & vbCr & "Logger may need to be reconfigured.", MsgBoxStyle.Critical)
                                ElseIf SerialPortError Then
                                    Dim S As String = SerialPort1.PortName & " serial port unavailable."
                                    If Options.CurrentOptions.AutoDetect Then
                                        Options.CurrentOptions.AutoDetect = False
                                        S &= vbCrLf & vbCrLf & "Comms auto-detect disabled."
                                    End If
                                    MsgBox(S, MsgBoxStyle.Critical)
                                ElseIf (Options.CurrentOptions.OptionsList1 And &H1) > 0 Then
                                    My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Exclamation)
                                End If
                            End If
                            RequestInterpretModemComms = False
                            If WiFiEnabled Then WiFiClient.CancelAsync()
                            CurrentCommsState = CommsState.FinishComms
                            WaitForTicks = 0
                        End If

                    ' Tears the session down: it detaches the logger, cancels any Wi-Fi request,
                    ' and notifies each open task object through CommsTerminated before returning
                    ' to Detect. When a close is pending, the form closes and the tick exits here.
                    Case CommsState.FinishComms
                        MyForm1.CTabLVContextMenu.Close()
                        If LoggerAttached Then MyForm1.LoggerDetached()

                        If WiFiEnabled AndAlso WiFiClient.IsBusy Then
                            WiFiClient.CancelAsync()
                        End If
                        If RequestClose Then
                            MyForm1.Close()
                            GoTo ExitSection
                        End If
                        If Not ReadData_C4_Obj Is Nothing Then ReadData_C4_Obj.CommsTerminated()
                        If Not Configure_C4_Obj Is Nothing Then Configure_C4_Obj.CommsTerminated()
                        If Not Configure_N4_Obj Is Nothing Then Configure_N4_Obj.CommsTerminated()
                        If Not EditCP_ParentObj Is Nothing Then EditCP_ParentObj.CommsTerminated()
                        If Not ClearProfiles_N4_Obj Is Nothing Then ClearProfiles_N4_Obj.CommsTerminated()
                        N4_ClearProfilesAfterReset = False
                        N4_SetClockAfterReset = False
                        'Finished. Wait 1 sec then check to see if logger is connected.
                        If Options.CurrentOptions.AutoDetect Then WaitForTicks = 1
                        CurrentCommsState = CommsState.Detect

                    ' Drains input until the port is quiet before resuming requests.
                    ' SerialPort1_DataReceived does not build a packet while this state is active.
                    Case CommsState.WaitForRxComplete
                        If SerialBytesToRead() = 0 Then   '2 packets have now been received
                            CurrentCommsState = CommsState.ProcessRequests
                            WaitForTicks = 0
                        Else
                            LoggedDiscardInBuffer()
                        End If

                    ' Live-input sequence. It returns to the initial rate, arms LingerTimer at -1
                    ' and sends a carriage return, after which Input2 sends "C" with a three-tick
                    ' timeout.
                    Case CommsState.Input1
                        If SerialPort1.BaudRate <> Options.CurrentOptions.InitialCommsRate Then
                            SerialPort1.BaudRate = Options.CurrentOptions.InitialCommsRate
                            MyForm1.UpdateRateToolStripStatusLabel()
                        End If
                        LingerTimer = -1
                        WaitForTicks = 1
                        CurrentCommsState = CommsState.Input2
                        LoggedSerialStringWrite(vbCr)

                    Case CommsState.Input2
                        C4_InputTimer = 3
                        CurrentCommsState = CommsState.Input3
                        LoggedSerialStringWrite("C")

                    Case CommsState.Input3
                        ' Waits for at least six bytes for three ticks. On timeout RetryCount is
                        ' forced to RETRYFAIL so NoReply finishes the session. A "P" in the sixth
                        ' character leads to the password exchange.
                        If SerialBytesToRead() < 6 Then
                            C4_InputTimer -= 1
                            If C4_InputTimer <= 0 Then
                                RetryCount = RETRYFAIL
                                CurrentCommsState = CommsState.NoReply
                                WaitForTicks = 0
                            End If
                        Else
                            If Mid(LoggedSerialReadExisting(READALL), 6, 1) = "P" Then
                                LoggedSerialStringWrite(C4_Password & vbCr)
                                ' Reply allowance for the password write. Six characters give (400
                                ' + 6000 / 120) \ 200 = 450 \ 200 = 2 ticks.
                                C4_InputTimer = (400 + 1000 * Len(C4_Password) / 120) \ COMMSTIMERINTERVAL
                                CurrentCommsState = CommsState.Input3P
                            Else
                                CurrentCommsState = CommsState.InputCommand
                            End If
                            WaitForTicks = 0
                        End If

                    Case CommsState.Input3P
                        If SerialBytesToRead() < 1 Then
                            C4_InputTimer -= 1
                            If C4_InputTimer <= 0 Then
                                CurrentCommsState = CommsState.InputExit
                                WaitForTicks = 0
                            End If
                        Else
                            ' A reply that starts with a carriage return means the password was
                            ' accepted. Any other reply, or silence until the timeout, leaves
                            ' input mode.
                            If LoggedSerialReadExisting(READALL).StartsWith(vbCr) Then
                                CurrentCommsState = CommsState.InputCommand
                            Else
                                CurrentCommsState = CommsState.InputExit
                            End If
                            WaitForTicks = 0
                        End If

                    Case CommsState.InputCommand
                        ' Idle in input mode: a carriage return goes out every 800 \ 200 = 4
                        ' ticks. At 3000 \ 200 = 15 ticks input mode ends and requests an
                        ' immediate refresh. Since LingerTimer starts at -1, the carriage returns
                        ' go out at ticks 4, 8 and 12.
                        If CQRequests.Count = 0 Then
                            NewConnectedMode = ConnectedMode.KeepAwake
                            LingerTimer += 1
                            If LingerTimer >= (3000 \ COMMSTIMERINTERVAL) Then 'After 3sec, refresh all Live Channels
                                ImmediateRefresh = True
                                CurrentCommsState = CommsState.InputExit
                                WaitForTicks = 0
                            ElseIf LingerTimer > 0 AndAlso (LingerTimer Mod (800 \ COMMSTIMERINTERVAL)) = 0 Then
                                LoggedSerialStringWrite(vbCr)
                            End If
                        ElseIf CommsQueue_Preview()(0) = &H49 Then   'Input
                            ' While the queue view or single-step holds the next request, the link
                            ' is kept alive with a carriage return every four ticks.
                            If CQWaitForShowQueueTicks > 0 Or CQWaitForSingleStep Then
                                LingerTimer += 1
                                If LingerTimer >= (800 \ COMMSTIMERINTERVAL) Then
                                    LingerTimer = 0
                                    LoggedSerialStringWrite(vbCr)
                                End If
                            Else
                                LingerTimer = -1
                                Dim x() As Byte = Nothing
                                CommsQueue_Pluck(x, CurrentPacketReceivedEvent)
                                ' Byte 1 of the request minus &H31 gives a zero-based channel. A
                                ' result of -1 sends nothing, and the state stays InputCommand for
                                ' the next request.
                                C4_IcmdChannel = x(1) - &H31
                                If C4_IcmdChannel <> -1 Then
                                    If Scaling(C4_IcmdChannel).IsPulse Then
                                        CTabLiveInputState(C4_IcmdChannel) = LIstate.PulseWaiting
                                        MyForm1.ChannelsTabLVUpdateColumn(3, C4_IcmdChannel, True)
                                        'Display "counting pulses... {#}" in Live Input column
                                        C4_PulseInputCounter = 0
                                        ' Pulse counting allows 22000 \ 200 = 110 ticks. A
                                        ' threshold of 1 makes every incoming byte raise the
                                        ' receive event.
                                        NewConnectedMode = ConnectedMode.ReceivingPulses
                                        C4_InputTimer = (22000 \ COMMSTIMERINTERVAL)
                                        C4_HeadReceived = False
                                        C4_PulseInput = True
                                        SerialPort1.ReceivedBytesThreshold = 1
                                        CurrentCommsState = CommsState.InputPulses
                                    Else
                                        ' Value timeout: sums per-channel delays from the
                                        ' C4_Memory image, selected by the channel's configuration
                                        ' byte and hardware options, then converts to ticks below.
                                        C4_InputTimer = 0
                                        Dim x0 As Byte = C4_Memory(80 + C4_IcmdChannel * 2)
                                        Dim FHObit As Boolean = (CurrentFeatures_C4.FullHardwareOptions AndAlso C4_Memory(20569) = 13)
                                        Dim V As Short = C4_Memory(260)
                                        If CurrentFeatures_C4.LongWaterValveTime AndAlso V And &H80 Then V = (V And &H7F) * 10
                                        If (x0 And &H40) Then
                                            C4_InputTimer += C4_Memory(108)   'In units of 0.1 sec
                                            If FHObit AndAlso (C4_Memory(259) And &H8) > 0 Then
                                                C4_InputTimer += V
                                            End If

                                        End If
                                        If (x0 And &H20) Then
                                            C4_InputTimer += C4_Memory(107)   'In units of 0.1 sec
                                            If FHObit AndAlso (C4_Memory(259) And &H10) > 0 Then
                                                C4_InputTimer += V
                                            End If
                                        End If
                                        Dim RelayInputTimeAdded As Boolean = False
                                        If FHObit AndAlso (C4_Memory(184 + C4_IcmdChannel) And &H8) = 0 Then 'Input is associated with an N4A comms cable
                                            Dim Ctr As Byte = C4_Memory(184 + C4_IcmdChannel) And &H7
                                            If C4_Memory(196 + Ctr) = 6 Then   'Area 3 Relay is an Open Bellows valve auotclosure relay
                                                RelayInputTimeAdded = True
                                                If (C4_Memory(277 + Ctr * 6) And &H1) = 0 Then 'logical Area 1 associated with the relay
                                                    If (C4_Memory(258) And &H40) > 0 Then C4_InputTimer += 1
                                                Else 'Logical Area 2 associated with the relay
                                                    If (C4_Memory(258) And &H80) > 0 Then C4_InputTimer += 1
                                                End If

                                            End If
                                        End If
                                        If Scaling(C4_IcmdChannel).ChannelType = ChType.Frequency And RelayInputTimeAdded = False Then
                                            C4_InputTimer += C4_Memory(65 + C4_IcmdChannel * 2)
                                        End If
                                        NewConnectedMode = ConnectedMode.Reading
                                        ' The sum becomes T * 1000 \ 200 plus the base, so a sum
                                        ' of 3 gives 15 + 8 = 23 ticks before InputValue gives up.
                                        C4_InputTimer = C4_InputTimer * 1000 \ COMMSTIMERINTERVAL + VALUEINPUTBASETIME
                                        C4_InputResponse = ""
                                        CurrentCommsState = CommsState.InputValue
                                    End If
                                    LoggedSerialStringWrite("I" & C4_IcmdChannel + 1 & vbCr)
                                End If
                            End If
                        Else
                            CurrentCommsState = CommsState.InputExit
                            WaitForTicks = 0
                        End If

                    Case CommsState.InputValue
                        ' A queued request whose first byte is &H51, or a cancel, ends input mode.
                        ' A first answer of exactly two bytes is read and kept; if it is "E" plus
                        ' carriage return the channel is marked Possible.
                        If C4_CancelInput Or CommsQueue_Preview()(0) = &H51 Then
                            CurrentCommsState = CommsState.InputExit
                            WaitForTicks = 0
                        ElseIf C4_InputResponse = "" And SerialBytesToRead() = 2 Then
                            C4_InputResponse = LoggedSerialReadExisting(READALL)
                            If C4_InputResponse = "E" & vbCr Then
                                'e Channel config error
                                CTabLiveInputState(C4_IcmdChannel) = LIstate.Possible
                                MyForm1.ChannelsTabLVUpdateColumn(3, C4_IcmdChannel, True)
                                CurrentCommsState = CommsState.InputCommand
                                WaitForTicks = 0
                            End If

                        ElseIf C4_InputResponse.Length + SerialBytesToRead() >= 5 Then
                            Dim Response As String = C4_InputResponse & LoggedSerialReadExisting(READALL)
                            Dim x1 As Byte = Convert.ToByte(Left(Response, 2), 16)
                            Dim x2 As Byte = Convert.ToByte(Mid(Response, 3, 2), 16)
                            Dim x1x2 As Double
                            If x1 < &H80 Then
                                x1x2 = x1 * 128 + x2
                            Else
                                x1x2 = -((x1 - &H80) * 128 + x2)
                            End If
                            MyForm1.CTabNewLiveInputValue(C4_IcmdChannel, x1x2, "")
                            CurrentCommsState = CommsState.InputCommand
                            WaitForTicks = 0
                        Else
                            ' Still waiting: each tick counts down and marks the channel
                            ' ValueWaiting. The mark is repeated every tick, and reaching zero
                            ' leaves input mode.
                            C4_InputTimer -= 1
                            If C4_InputTimer > 0 Then
                                CTabLiveInputState(C4_IcmdChannel) = LIstate.ValueWaiting
                                MyForm1.ChannelsTabLVUpdateColumn(3, C4_IcmdChannel, True)
                            Else
                                CurrentCommsState = CommsState.InputExit
                                WaitForTicks = 0
                            End If
                        End If

                    Case CommsState.InputPulses
                        If C4_CancelInput Or CommsQueue_Preview()(0) = &H51 Then
                            CurrentCommsState = CommsState.InputExit
                            WaitForTicks = 0
                        ElseIf CQRequests.Count > 0 Then
                            If CTabLiveInputState(C4_IcmdChannel) = LIstate.PulseWaiting Then
                                CTabLiveInputState(C4_IcmdChannel) = LIstate.Possible
                                MyForm1.ChannelsTabLVUpdateColumn(3, C4_IcmdChannel, True)
                            End If
                            DisableSerialPortReceive()
                            NewConnectedMode = ConnectedMode.Reading
                            C4_InputTimer = 3
                            CurrentCommsState = CommsState.InputCR
                            WaitForTicks = 0
                            LoggedSerialStringWrite(vbCr)
                        Else
                            C4_InputTimer -= 1
                            If C4_InputTimer <= 0 Then
                                CurrentCommsState = CommsState.InputExit
                                WaitForTicks = 0
                            End If
                        End If

                    ' Any answer to the carriage return is discarded and the next request is
                    ' handled; three silent ticks leave input mode.
                    Case CommsState.InputCR
                        If SerialBytesToRead() > 0 Then
                            LoggedDiscardInBuffer()
                            CurrentCommsState = CommsState.InputCommand
                            WaitForTicks = 0
                        Else
                            C4_InputTimer -= 1
                            If C4_InputTimer <= 0 Then
                                CurrentCommsState = CommsState.InputExit
                                WaitForTicks = 0
                            End If
                        End If

                    Case CommsState.InputMeterString
                        ' Meter text is gathered until the port has been silent for two ticks,
                        ' then decoded by ConvertEncodedMeter and shown as the channel's text
                        ' value.
                        If SerialBytesToRead() > 0 Then
                            C4_MeterString &= LoggedSerialReadExisting(READALL)
                            C4_InputTimer = 2
                        Else
                            C4_InputTimer -= 1
                            If C4_InputTimer <= 0 Then
                                MyForm1.CTabNewLiveInputValue(C4_IcmdChannel, 0, ConvertEncodedMeter(C4_MeterString))
                                CurrentCommsState = CommsState.InputCommand
                                WaitForTicks = 0
                            End If
                        End If

                    Case CommsState.InputExit
                        DisableSerialPortReceive()
                        ' A queued request starting with &H51 is sent as text framed by carriage
                        ' returns, and the session finishes a tick later.
                        If CommsQueue_Preview()(0) = &H51 Then
                            CurrentCommsState = CommsState.FinishComms
                            WaitForTicks = 1
                            LoggedSerialStringWrite(vbCr & System.Text.Encoding.ASCII.GetString(CommsQueue_Preview()) & vbCr)
                        Else
                            ' On cancel, every queued input request at the head of the queue is
                            ' removed so none of them is sent later.
                            If C4_CancelInput Then
                                While CommsQueue_Preview()(0) = &H49
                                    Dim x() As Byte = Nothing
                                    CommsQueue_Pluck(x, CurrentPacketReceivedEvent)
                                End While
                            End If
                            ' Any of the eight channels left waiting goes back to Possible. The
                            ' session then restarts the wakeup sequence in KeepAwake mode to
                            ' continue normal requests.
                            For i = 0 To 7
                                Select Case CTabLiveInputState(i)
                                    Case LIstate.Reading, LIstate.ValueWaiting, LIstate.PulseWaiting
                                        CTabLiveInputState(i) = LIstate.Possible
                                        MyForm1.ChannelsTabLVUpdateColumn(3, i, True)
                                End Select
                            Next
                            NewConnectedMode = ConnectedMode.KeepAwake
                            CurrentCommsState = CommsState.Wakeup0
                            WaitForTicks = 0
                        End If
                End Select
            Loop While WaitForTicks = 0

ExitSection:
            InCommsTimer = False
        End If
    End Sub

    ''' <summary>
    ''' Dispatches to the protocol's keep-awake routine; with no protocol selected nothing is sent.
    ''' </summary>
    Private Sub KeepAwake()
        Select Case CurrentProtocol
            Case LoggerProtocol.C4
                C4_KeepAwake()
            Case LoggerProtocol.N4
                N4_KeepAwake()
        End Select
    End Sub

    ''' <summary>
    ''' Resends through the protocol's own send routine, used by NoReply for retries.
    ''' </summary>
    Private Sub SendCommand()
        Select Case CurrentProtocol
            Case LoggerProtocol.C4
                C4_SendCommand()
            Case LoggerProtocol.N4
                N4_SendCommand()
        End Select
    End Sub

    ''' <summary>
    ''' Only enables the tick loop and sets TriggerDetect; the probe itself happens in the Detect
    ''' state on a later tick.
    ''' </summary>
    Friend Function StartComms(ByVal trigger As Boolean) As Boolean   'returns True if logger is attached, False if search is required
        If LoggerAttached Then
            'Logger is already attached
            Return True
        Else
            TriggerDetect = trigger
            CommsTimer.Enabled = True
            Return False
        End If

    End Function

    ''' <summary>
    ''' Redraws the activity label only when NewConnectedMode differs from the mode already shown.
    ''' Unsaved notepad changes or critical comms turn the connected modes red and drop the
    ''' disconnect hint.
    ''' </summary>
    Friend Sub UpdateStatusStrip()
        If CurrentConnectedMode <> NewConnectedMode Then
            CurrentConnectedMode = NewConnectedMode
            Dim Ok As Boolean = (NotepadChanged Or CriticalComms > 0)
            Dim BG1 As Color = IIf(Ok, Color.Red, Color.PaleGreen)
            Dim BGfont As Color = IIf(Ok, Color.White, SystemColors.ControlText)
            Dim S1 As String = IIf(Ok, "", "OK to disconnect (click / Ctrl+D / unplug logger).     ")

            With MyForm1.ActivityToolStripStatusLabel
                Select Case CurrentConnectedMode

                    Case ConnectedMode.NoPort
                        .Text = "Cannot open a Comm Port - click here"
                        .BackColor = Color.Red
                        .ForeColor = Color.White

                    Case ConnectedMode.Ready
                        .Text = "Ready"
                        .BackColor = SystemColors.Control
                        .ForeColor = SystemColors.ControlText

                    Case ConnectedMode.Testing
                        .Text = "Testing for logger..."
                        .BackColor = SystemColors.Control
                        .ForeColor = SystemColors.ControlText

                    Case ConnectedMode.KeepAwake
                        .Text = S1
                        .BackColor = BG1
                        .ForeColor = BGfont

                    Case ConnectedMode.Reading
                        .Text = S1 & "Reading..."
                        .BackColor = BG1
                        .ForeColor = BGfont

                    Case ConnectedMode.Writing
                        .Text = S1 & "Writing..."
                        .BackColor = BG1
                        .ForeColor = BGfont

                    Case ConnectedMode.CriticalReading
                        .Text = "Reading..."
                        .BackColor = Color.Red
                        .ForeColor = Color.White
                    Case ConnectedMode.CriticalWriting
                        .Text = "Writing..."
                        .BackColor = Color.Red
                        .ForeColor = Color.White

                    Case ConnectedMode.ReceivingPulses
                        .BackColor = Color.Red
                        .ForeColor = Color.White
                        .Text = "Counting pulses...  " & CStr(C4_PulseInputCounter)
                        ' Resetting the shown mode to Unknown makes the next call redraw, so the
                        ' pulse count keeps updating while the mode stays ReceivingPulses.
                        CurrentConnectedMode = ConnectedMode.Unknown
                    Case ConnectedMode.FWUpdating
                        .Text = "FW updating and restarting..."
                        .BackColor = Color.Red
                        .ForeColor = Color.White
                End Select
            End With
        End If
    End Sub



    'WiFi-related code

    Friend WiFiEnabled As Boolean = False
    ''' <summary>
    ''' Derived each tick in CommsTimer_Tick from the adapter status and CurrentPingState. Unknown
    ''' only exists before the first tick.
    ''' </summary>
    Friend CurrentWiFiState As WiFiState = WiFiState.Unknown
    Friend Enum WiFiState As Integer
        Unknown = 0
        Disconnected = 1
        Connecting = 2
        Connected = 3
        ConnectTimeout = 4
    End Enum
    Public Enum PingState As Integer
        Off = 0
        Pinging = 1
        Responded = 2
        Timeout = 3
    End Enum
    ''' <summary>
    ''' Written by both CommsTimer_Tick on the UI thread and PingTimer_Tick on a timer thread.
    ''' </summary>
    Private CurrentPingState As PingState
    Friend WiFiTimeout As Integer = 10 'seconds
    Friend Const WiFiResponseTimeout As Short = 25
    Friend Const PingInterval As Integer = 1000 ' milliseconds between pings
    Friend Const PingTimeout As Integer = 30 ' seconds of failed pings until timeout
    Private PingTimeoutTime As DateTime


    'global Wi-Fi objects
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> Private WiFiClient As System.Net.WebClient
    ''' <summary>
    ''' Host that is both pinged to detect the logger and used to build the comms URI.
    ''' </summary>
    Private Const WiFiPingURL As String = "config.gainspan.local"
    Private WithEvents PingTimer As System.Timers.Timer

    ''' <summary>
    ''' Endpoint that receives the JSON requests from LoggedSerialBufferWrite.
    ''' </summary>
    Private WiFiCommsURI As New Uri("http://" & WiFiPingURL & "/comms/")
    ' public call-back structures for strongly typed deserialization of WiFi responses 
    Private Structure WiFiReceive
        Public res As String
        Public typ As String
        Public pay As String
        Public ecode As UInteger
    End Structure

    Private JSON As New System.Web.Script.Serialization.JavaScriptSerializer()
    ''' <summary>
    ''' Shape of a Wi-Fi request: typ is always "ep", pay holds the hex-encoded packet and tim is
    ''' WiFiTimeout times 100.
    ''' </summary>
    Private Structure WiFiSend
        Public typ As String
        Public pay As String
        Public tim As UInteger
    End Structure

    ''' <summary>
    ''' Single-shot ping step. A reply marks the logger as responding and, with auto-detect,
    ''' triggers Detect. A failure either re-arms the timer for another attempt after PingInterval
    ''' or, after the 30-second deadline, records Timeout. A ping that throws counts as a failure.
    ''' </summary>
    Private Sub PingTimer_Tick(sender As Object, e As EventArgs) Handles PingTimer.Elapsed
        If CurrentPingState <> PingState.Pinging Then Exit Sub
        Dim replied As Boolean
        Try
            replied = My.Computer.Network.Ping(WiFiPingURL)
        Catch ex As Exception
            replied = False
        End Try
        If replied Then
            CurrentPingState = PingState.Responded
            If Options.CurrentOptions.AutoDetect Then TriggerDetect = True
        Else
            If DateTime.Now > PingTimeoutTime Then
                CurrentPingState = PingState.Timeout
            Else
                PingTimer.Interval = PingInterval
                PingTimer.Start()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Decodes meter text by the kind of reply held in RxBuffer(0) and returns "serial" or "serial,
    ''' ID=reading". Unknown kinds return the kind character in front of the raw text.
    ''' </summary>
    Private Function ConvertEncodedMeter(s As String) As String
        Dim SerialNumber, ReadingValue As String
        SerialNumber = ""
        ReadingValue = ""

        Select Case RxBuffer(0)

            ' Fixed positions: six serial characters followed by ten reading characters.
            Case &H4B   '"K" Kamstrup reply
                SerialNumber = Left(s, 6)
                ReadingValue = Mid(s, 7, 10)

            Case &H52  '"R"
                SerialNumber = Left(s, 4)
                ReadingValue = Mid(s, 5, 8)

            ' Walks the ";"-separated fields after the first ";", where the last field ends at a
            ' carriage return. For "H;RB123,9;I=42" plus CR, the fields are "RB123,9" (serial
            ' "123", cut at the comma) and "I=42" (reading "42"), giving "123, ID=42".
            Case &H56  '"V" AMCO reply
                Dim x01, x02 As Short
                x02 = InStr(s, ";") + 1
                Do While x02 > 1
                    x01 = x02
                    x02 = InStr(x01, s, ";") + 1
                    If x02 = 1 Then x02 = InStr(x01, s, vbCr) + 1
                    If x02 > 1 Then
                        Dim t As String = Mid(s, x01, (x02 - x01) - 1)
                        If t.StartsWith("RB") Then
                            'Series I "RBxxxxxx"
                            'RB200000 - unprogrammed
                            Dim x4 As Short = InStr(t, ",")
                            If x4 > 0 Then t = Left(t, x4 - 1)
                            SerialNumber = Mid(t, 3)
                        ElseIf t.StartsWith("I") Then
                            ReadingValue = Mid(t, 3)
                        End If
                    End If
                Loop

            ' Fields are separated by Chr(&H17). The first is a type tag, then the serial, then
            ' the reading. For tags starting "2" with "SW" at position 4, two characters after the
            ' fourth separator are appended to the serial.
            Case 2 'Digital Sensus. 
                Dim x02 As Short = InStr(s, Chr(&H17)) + 1
                If x02 > 1 Then
                    Dim tm As String = Left(s, x02 - 2)
                    Dim x03 As Short = InStr(x02, s, Chr(&H17)) + 1
                    If x03 > 1 Then
                        SerialNumber = Mid(s, x02, (x03 - x02) - 1)
                        Dim x04 As Short = InStr(x03, s, Chr(&H17)) + 1
                        If x04 > 1 Then
                            ReadingValue = Mid(s, x03, (x04 - x03) - 1)
                            If (tm.StartsWith("2") And Mid(tm, 4, 2) = "SW") Then
                                Dim x05 As Short = InStr(x04, s, Chr(&H17)) + 1
                                If x05 > 1 Then SerialNumber &= Mid(s, x05, 2)
                            End If
                        End If
                    End If
                End If

            Case Else
                Return (ChrW(RxBuffer(0)) & s)
        End Select
        If ReadingValue = "" Then
            Return SerialNumber
        Else
            Return (SerialNumber & ", ID=" & ReadingValue)
        End If


    End Function

    ''' <summary>
    ''' Called by the port for received data, and with Nothing arguments by the Wi-Fi reply handler
    ''' after it fills RxBuffer. When the protocol handler returns True, nothing more is done.
    ''' Otherwise the packet's event is queued and the next request is sent.
    ''' </summary>
    Friend Sub SerialPort1_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        'Handles events from the comms serial port
        If e IsNot Nothing AndAlso e.EventType = System.IO.Ports.SerialData.Eof Then Exit Sub

        Select Case CurrentProtocol
            Case LoggerProtocol.C4
                If C4_SerialPort1_DataReceived() Then Exit Sub
            Case LoggerProtocol.N4
                If N4_SerialPort1_DataReceived() Then GoTo ExitSection
        End Select

        EventQueue_Add(CurrentPacketReceivedEvent)


        If CurrentCommsState <> CommsState.WaitForRxComplete Then
            ' When no packet could be sent, WaitForTicks 0 lets the next tick run ProcessRequests
            ' without waiting.
            If Not TxBuildNextPacket() Then WaitForTicks = 0
        End If
ExitSection:
    End Sub

    ''' <summary>
    ''' Sends the next real request and returns True, or returns False when the queue is empty,
    ''' paused by the queue view or single-step, or Wi-Fi is not connected. Queue entries whose
    ''' first byte is 0 carry only an event: they are passed to the event queue without transmission
    ''' and the loop moves on. Forcing ProcessRequests first means a reply or timeout resumes from
    ''' there.
    ''' </summary>
    Private Function TxBuildNextPacket() As Boolean
        Dim Pkt As Byte() = Nothing
        CurrentCommsState = CommsState.ProcessRequests

        Do
            If CQRequests.Count = 0 Then Return False
            If CQWaitForShowQueueTicks > 0 Or CQWaitForSingleStep Then Return False
            If WiFiEnabled AndAlso Not CurrentWiFiState = WiFiState.Connected Then Return False

            CommsQueue_Pluck(Pkt, CurrentPacketReceivedEvent)
            If Pkt(0) = 0 Then
                EventQueue_Add(CurrentPacketReceivedEvent)
            End If
        Loop While Pkt(0) = 0

        ' The read-discard flag is cleared before each new packet is built.
        DiscardReadInFlight = False
        Select Case CurrentProtocol
            Case LoggerProtocol.C4
                C4_TxBuildNextPacket(Pkt)

            Case LoggerProtocol.N4
                N4_TxBuildNextPacket(Pkt)

            Case Else
                Return False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Sends text on the active route. The Wi-Fi route sends nothing. The simulator only accepts it
    ''' when its cable is attached and the rates match, and a port write error sets SerialPortError
    ''' and skips logging. Pending received bytes are flushed to the comms view first so the log
    ''' keeps send and receive order.
    ''' </summary>
    Friend Sub LoggedSerialStringWrite(ByVal s As String)
        If WiFiEnabled Then
            'not used, but needed for debug or future
            Exit Sub
        ElseIf Simu_Running Then
            If Simu_CommsCableAttached And (Simu_Baudrate = SerialPort1.BaudRate) Then
                If Len(s) > 0 Then
                    For i = 1 To Len(s)
                        Simu_RxBuffer(Simu_RxBufferCount + i - 1) = AscW(Mid(s, i, 1))
                    Next
                    Simu_RxBufferCount += Len(s)
                    ' Simulated delivery time of about ten bits per byte in milliseconds: 10 bytes
                    ' at 9600 baud give 100000 / 9600 + 1, about 11.4 ms.
                    Simu_RxTimer.Interval = 10000 * Simu_RxBufferCount / Simu_Baudrate + 1
                    Simu_RxTimer.Enabled = True
                End If
            End If
        Else
            Try
                SerialPort1.Write(s)
            Catch ex As Exception
                SerialPortError = True
                Exit Sub
            End Try
        End If
        If Not ShowCommsObj Is Nothing Then
            RxLogBufferTransfer()
            If Len(s) > 0 Then
                Dim x(255) As Byte
                For i = 1 To Len(s)
                    x(i - 1) = AscW(Mid(s, i, 1))
                Next
                ShowCommsObj.AppendTransmittedLine(x, 0, Len(s))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binary send. Over Wi-Fi the bytes go out as uppercase hex in a JSON body posted
    ''' asynchronously, and the reply arrives later in WiFiClient_UpLoadStringCompleted. For example
    ''' {&amp;H12, &amp;HAB} becomes "12AB".
    ''' </summary>
    Friend Sub LoggedSerialBufferWrite(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer)
        If WiFiEnabled Then
            Dim S As WiFiSend
            S.typ = "ep"
            S.tim = WiFiTimeout * 100
            Dim t As String = ""
            For i = 0 To (count - 1)
                t &= buffer(offset + i).ToString("X2")
            Next
            S.pay = t
            Dim Body As String = JSON.Serialize(S)
            WiFiClient.UploadStringAsync(WiFiCommsURI, Body)
        ElseIf Simu_Running Then
            If Not (Simu_CommsCableAttached And (Simu_Baudrate = SerialPort1.BaudRate)) Then Exit Sub
            If count > 0 Then
                Array.Copy(buffer, offset, Simu_RxBuffer, Simu_RxBufferCount, count)
                Simu_RxBufferCount += count
                Simu_RxTimer.Interval = 10000 * Simu_RxBufferCount / Simu_Baudrate + 1
                Simu_RxTimer.Enabled = True
            End If
        Else
            Try
                SerialPort1.Write(buffer, offset, count)
            Catch ex As Exception
                SerialPortError = True
                Exit Sub
            End Try
        End If
        If Not ShowCommsObj Is Nothing Then
            RxLogBufferTransfer()
            ShowCommsObj.AppendTransmittedLine(buffer, offset, count)
        End If
    End Sub

    ''' <summary>
    ''' Handles the Wi-Fi reply. Cancelled requests are ignored. Any other failure, including
    ''' reading Result after an error or invalid JSON, ends up in NoReply so the state machine
    ''' finishes the session.
    ''' </summary>
    Private Sub WiFiClient_UpLoadStringCompleted(sender As Object, e As System.Net.UploadStringCompletedEventArgs)
        If Not e.Cancelled Then
            Dim result As WiFiReceive
            Try
                result = JSON.Deserialize(Of WiFiReceive)(e.Result)
                Select Case result.res
                    Case "rep"
                        ' Replies that arrive while receiving is disabled are dropped, as serial
                        ' data would be.
                        If SerialPort1.ReceivedBytesThreshold = RXDISABLED Then Exit Select
                        If (Len(result.pay) \ 2) > RxBuffer.Length Then
                            CurrentCommsState = CommsState.NoReply
                            WaitForTicks = 0
                            MsgBox("WiFi comms error.", MsgBoxStyle.Exclamation)
                            Exit Select
                        End If
                        ' Each hex pair is decoded into one byte: the pair starting at 1-based
                        ' position i goes into RxBuffer(i \ 2), so "12AB" fills bytes 0 and 1.
                        For i = 1 To Len(result.pay) - 1 Step 2
                            RxBuffer(i \ 2) = Hex2Dec(result.pay, i)
                        Next i
                        SerialPort1_DataReceived(Nothing, Nothing)
                        If ShowCommsObj IsNot Nothing Then
                            Array.Copy(RxBuffer, 0, RxLogBuffer, RxLogBufferCount, (Len(result.pay) \ 2))
                            RxLogBufferCount += (Len(result.pay) \ 2)
                            RxLogBufferUpdated()
                        End If
                    ' These reply types end the session without a message.
                    Case "tpk", "tch"
                        CurrentCommsState = CommsState.NoReply
                        WaitForTicks = 0
                    Case "err"
                        CurrentCommsState = CommsState.NoReply
                        WaitForTicks = 0
                        MsgBox("Logger/WiFi comms error " & result.ecode, MsgBoxStyle.Exclamation)
                End Select
            Catch ex As Exception
                CurrentCommsState = CommsState.NoReply
                WaitForTicks = 0
                MsgBox("WiFi comms error.", MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reads count bytes on the active route. Over Wi-Fi nothing is read. In the simulator the
    ''' bytes come from the 256-byte ring Simu_TxBuffer and wrap at its end: with the read index at
    ''' 250 and count 10, six bytes come from 250 onward, four from 0, and the index becomes 4.
    ''' </summary>
    Friend Sub LoggedSerialBufferRead(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer)
        If WiFiEnabled Then
            'not used, but needed for debug or future
            Exit Sub
        ElseIf Simu_Running Then
            Array.Copy(Simu_TxBuffer, 0, buffer, offset, count)
            If Simu_TxBufferOutdex + count <= 256 Then
                Array.Copy(Simu_TxBuffer, Simu_TxBufferOutdex, buffer, offset, count)
            Else
                Dim n As UShort = 256 - Simu_TxBufferOutdex
                Array.Copy(Simu_TxBuffer, Simu_TxBufferOutdex, buffer, offset, n)
                Array.Copy(Simu_TxBuffer, 0, buffer, offset + n, count - n)
            End If
            Simu_TxBufferOutdex = (Simu_TxBufferOutdex + count) Mod 256
            Simu_TxBufferCount -= count
            If Simu_TxBufferCount > 0 Then
                SimuCheckDataReceivedThreshold()
            Else
                ' Once the simulator's output is drained, its transmit timer stops and any pending
                ' rate change takes effect.
                Simu_TxTimer.Enabled = False
                Simu_Baudrate = Simu_NewBaudRate
            End If
        Else
            Try
                SerialPort1.Read(buffer, offset, count)
            Catch ex As Exception
                SerialPortError = True
                Exit Sub
            End Try
        End If
        If Not ShowCommsObj Is Nothing Then
            Array.Copy(buffer, offset, RxLogBuffer, RxLogBufferCount, count)
            RxLogBufferCount += count
            RxLogBufferUpdated()
        End If
    End Sub

    ''' <summary>
    ''' Reads one byte, logs it, and appends it to SavedModemRx while that capture is enabled. Over
    ''' Wi-Fi, or after a port error, it returns 0.
    ''' </summary>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> Friend Function LoggedSerialByteRead() As Byte
        If WiFiEnabled Then
            Return 0 'not used, but needed to save for later
        Else
            Dim ReadByte As Byte
            If Simu_Running Then
                ReadByte = Simu_TxBuffer(Simu_TxBufferOutdex)
                Simu_TxBufferOutdex = (Simu_TxBufferOutdex + 1) Mod 256
                Simu_TxBufferCount -= 1
                If Simu_TxBufferCount = 0 Then
                    Simu_TxTimer.Enabled = False
                    Simu_Baudrate = Simu_NewBaudRate
                End If
            Else

                Try
                    ReadByte = SerialPort1.ReadByte

                Catch ex As Exception
                    SerialPortError = True
                    Return 0
                End Try
            End If

            If Not ShowCommsObj Is Nothing Then
                RxLogBuffer(RxLogBufferCount) = ReadByte
                RxLogBufferCount += 1
                RxLogBufferUpdated()
            End If

            If EnableSavedModemRx Then
                SavedModemRx &= Convert.ToChar(ReadByte)
            End If

            Return ReadByte


        End If
    End Function

    ''' <summary>
    ''' Over Wi-Fi this is always 0, so the polling states never see data on that route. A simulator
    ''' with its cable detached loses its pending bytes.
    ''' </summary>
    Friend Function SerialBytesToRead() As Integer
        If WiFiEnabled Then
            Return 0
        ElseIf Simu_Running Then
            If Simu_CommsCableAttached Then
                Return Simu_TxBufferCount
            Else
                Simu_TxBufferCount = 0
                Return 0
            End If
        Else
            Try
                Return SerialPort1.BytesToRead
            Catch ex As Exception
                SerialPortError = True
                Return 0
            End Try
        End If

    End Function

    ''' <summary>
    ''' Returns the bytes read as one character each; READALL reads whatever is waiting. The bytes
    ''' are read straight into RxLogBuffer at the current log position, and that position only
    ''' advances while the comms view is open. Otherwise the next read reuses the same slots.
    ''' </summary>
    Friend Function LoggedSerialReadExisting(ByVal count As Integer) As String
        Dim s As String = ""
        If WiFiEnabled Then
            Return "" 'not used, save for later
        Else
            If count = READALL Then count = SerialBytesToRead()
            If count > 0 Then
                If Simu_Running Then
                    If Simu_TxBufferOutdex + count <= 256 Then
                        Array.Copy(Simu_TxBuffer, Simu_TxBufferOutdex, RxLogBuffer, RxLogBufferCount, count)
                    Else
                        Dim n As UShort = 256 - Simu_TxBufferOutdex
                        Array.Copy(Simu_TxBuffer, Simu_TxBufferOutdex, RxLogBuffer, RxLogBufferCount, n)
                        Array.Copy(Simu_TxBuffer, 0, RxLogBuffer, RxLogBufferCount + n, count - n)
                    End If
                    Simu_TxBufferOutdex = (Simu_TxBufferOutdex + count) Mod 256
                    Simu_TxBufferCount -= count
                    If Simu_TxBufferCount > 0 Then
                        SimuCheckDataReceivedThreshold()
                    Else
                        Simu_TxTimer.Enabled = False
                        Simu_Baudrate = Simu_NewBaudRate
                    End If
                Else
                    Try
                        SerialPort1.Read(RxLogBuffer, RxLogBufferCount, count)
                    Catch ex As Exception
                        SerialPortError = True
                        Return ""
                    End Try
                End If

                s = Space(count)
                For i = 1 To count
                    Mid(s, i, 1) = Convert.ToChar(RxLogBuffer(RxLogBufferCount + i - 1))
                Next

                If Not ShowCommsObj Is Nothing Then
                    RxLogBufferCount += count
                    RxLogBufferUpdated()
                End If

                If EnableSavedModemRx Then
                    SavedModemRx &= s
                End If


            End If
            Return s
        End If

    End Function

    ''' <summary>
    ''' Discards pending input through the logged read, so discarded bytes still appear in the comms
    ''' view and SavedModemRx.
    ''' </summary>
    Friend Sub LoggedDiscardInBuffer()
        LoggedSerialReadExisting(READALL)
    End Sub

    ''' <summary>
    ''' More than 260 pending bytes are flushed at once; otherwise the timer restarts, so the flush
    ''' waits for a gap in the incoming data.
    ''' </summary>
    Friend Sub RxLogBufferUpdated()
        If RxLogBufferCount > 260 Then
            RxLogBufferTransfer()
            Exit Sub
        End If
        If RxLogBufferTimer.Enabled Then RxLogBufferTimer.Stop()
        RxLogBufferTimer.Start()
    End Sub

    ''' <summary>
    ''' Moves the pending bytes to the comms view and stops the flush timer. Callers check that
    ''' ShowCommsObj exists first.
    ''' </summary>
    Private Sub RxLogBufferTransfer()
        If RxLogBufferCount > 0 Then
            ShowCommsObj.AppendReceivedLine(RxLogBuffer, 0, RxLogBufferCount)
            RxLogBufferCount = 0
            RxLogBufferTimer.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Flushes after a quiet period. It runs on a timer thread, so the view may have closed in the
    ''' meantime, hence the check.
    ''' </summary>
    Private Sub RxLogBufferTimer_Elapsed(sender As Object, e As EventArgs) Handles RxLogBufferTimer.Elapsed
        If ShowCommsObj IsNot Nothing Then
            RxLogBufferTransfer()
        End If
    End Sub

End Module
