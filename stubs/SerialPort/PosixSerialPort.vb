' REPLACEMENT for System.IO.Ports.SerialPort, whose Mono build fails here: ReceivedBytesThreshold throws
' NotImplementedException, DataReceived is never raised and Open fails on a pty. Only the members DrameNex calls
' (Comms.vb, Form1.29.vb, TerminalForm.4.vb). It does real I/O on a serial device or pty through the C library
' (open/read/write, termios, ioctl FIONREAD/TIOCMBIS/TIOCMBIC) and raises DataReceived on the UI thread
' (a Windows Forms timer) when ReceivedBytesThreshold bytes or more wait.
Imports System.IO.Ports
Imports System.Runtime.InteropServices

Public Class PosixSerialPort
    Implements IDisposable

    Private Const O_RDWR As Integer = 2, O_NOCTTY As Integer = &H100, O_NONBLOCK As Integer = &H800
    Private Const FIONREAD As Integer = &H541B, TIOCMBIS As Integer = &H5416, TIOCMBIC As Integer = &H5417
    Private Const TIOCM_DTR As Integer = 2, TIOCM_RTS As Integer = 4
    Private Const TCSANOW As Integer = 0, CLOCAL As UInteger = &H800, CREAD As UInteger = &H80
    Private Const EAGAIN As Integer = 11

    <DllImport("libc", SetLastError:=True)> Private Shared Function open(path As String, flags As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Shared Function close(fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Shared Function read(fd As Integer, buf As Byte(), count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)> Private Shared Function write(fd As Integer, buf As Byte(), count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)> Private Shared Function ioctl(fd As Integer, request As Integer, ByRef arg As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Shared Function tcgetattr(fd As Integer, termios As Byte()) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Shared Function tcsetattr(fd As Integer, actions As Integer, termios As Byte()) As Integer
    End Function
    <DllImport("libc")> Private Shared Sub cfmakeraw(termios As Byte())
    End Sub
    <DllImport("libc")> Private Shared Function cfsetspeed(termios As Byte(), speed As UInteger) As Integer
    End Function

    Private fd As Integer = -1
    Private _baudRate As Integer = 9600
    Private _dtr, _rts As Boolean
    Private WithEvents PollTimer As System.Windows.Forms.Timer

    Public Event DataReceived As SerialDataReceivedEventHandler

    ''' <summary>
    ''' This defaults to "None" here, where the real class defaults to "COM1".
    ''' </summary>
    Public Property PortName As String = "None"
    ''' <summary>
    ''' Parity, DataBits and StopBits are stored but never applied to the device, unlike the real
    ''' class; cfmakeraw leaves the line at eight data bits without parity.
    ''' </summary>
    Public Property Parity As Parity = Parity.None
    Public Property DataBits As Integer = 8
    Public Property StopBits As StopBits = StopBits.One
    Public Property ReadTimeout As Integer = -1
    ''' <summary>DataReceived is raised while at least this many bytes wait.</summary>
    Public Property ReceivedBytesThreshold As Integer = 1

    Public ReadOnly Property IsOpen As Boolean
        Get
            Return fd >= 0
        End Get
    End Property

    Public Property BaudRate As Integer
        Get
            Return _baudRate
        End Get
        Set(value As Integer)
            _baudRate = value
            If IsOpen Then ApplyLineSettings()
        End Set
    End Property

    Public Property DtrEnable As Boolean
        Get
            Return _dtr
        End Get
        Set(value As Boolean)
            _dtr = value
            If IsOpen Then SetModemLine(TIOCM_DTR, value)
        End Set
    End Property

    Public Property RtsEnable As Boolean
        Get
            Return _rts
        End Get
        Set(value As Boolean)
            _rts = value
            If IsOpen Then SetModemLine(TIOCM_RTS, value)
        End Set
    End Property

    Public Sub Open()
        If IsOpen Then Throw New InvalidOperationException("The port is already open.")
        fd = open(PortName, O_RDWR Or O_NOCTTY Or O_NONBLOCK)
        If fd < 0 Then Throw New IO.IOException("Cannot open " & PortName & " (errno " & Marshal.GetLastWin32Error() & ").")
        ApplyLineSettings()
        SetModemLine(TIOCM_DTR, _dtr)
        SetModemLine(TIOCM_RTS, _rts)
        PollTimer = New System.Windows.Forms.Timer With {.Interval = 15}
        PollTimer.Start()
    End Sub

    Public Sub Close()
        If PollTimer IsNot Nothing Then PollTimer.Dispose() : PollTimer = Nothing
        If fd >= 0 Then close(fd)
        fd = -1
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Close()
    End Sub

    Public ReadOnly Property BytesToRead As Integer
        Get
            Dim n As Integer = 0
            If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
            If ioctl(fd, FIONREAD, n) < 0 Then Return 0
            Return n
        End Get
    End Property

    ''' <summary>Reads what waits, up to count bytes, blocking until at least one byte has come.</summary>
    Public Function Read(buffer As Byte(), offset As Integer, count As Integer) As Integer
        Dim chunk(count - 1) As Byte
        Dim waited As Integer = 0
        Do
            ' There is no open check: on a closed port the read call fails and an IOException is
            ' thrown, where the real class throws InvalidOperationException.
            Dim n = read(fd, chunk, New IntPtr(count)).ToInt32()
            If n > 0 Then
                Array.Copy(chunk, 0, buffer, offset, n)
                Return n
            End If
            If n < 0 AndAlso Marshal.GetLastWin32Error() <> EAGAIN Then Throw New IO.IOException("Read failed on " & PortName & ".")
            If ReadTimeout >= 0 AndAlso waited >= ReadTimeout Then Throw New TimeoutException()
            Threading.Thread.Sleep(1)
            waited += 1
        Loop
    End Function

    Public Function ReadByte() As Integer
        Dim b(0) As Byte
        Read(b, 0, 1)
        Return b(0)
    End Function

    Public Sub Write(text As String)
        ' Text is always encoded as ASCII here; the real class encodes with its Encoding property,
        ' which defaults to ASCII.
        Dim bytes = System.Text.Encoding.ASCII.GetBytes(text)
        Write(bytes, 0, bytes.Length)
    End Sub

    Public Sub Write(buffer As Byte(), offset As Integer, count As Integer)
        If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
        Dim data(count - 1) As Byte
        Array.Copy(buffer, offset, data, 0, count)
        Dim sent As Integer = 0
        Do While sent < count
            Dim part(count - sent - 1) As Byte
            Array.Copy(data, sent, part, 0, part.Length)
            Dim n = write(fd, part, New IntPtr(part.Length)).ToInt32()
            If n < 0 AndAlso Marshal.GetLastWin32Error() <> EAGAIN Then Throw New IO.IOException("Write failed on " & PortName & ".")
            If n > 0 Then sent += n Else Threading.Thread.Sleep(1)
        Loop
    End Sub

    Private Sub PollTimer_Tick(sender As Object, e As EventArgs) Handles PollTimer.Tick
        ' The event argument is Nothing here, while the real class passes a
        ' SerialDataReceivedEventArgs that gives the event type.
        If IsOpen AndAlso BytesToRead >= ReceivedBytesThreshold Then RaiseEvent DataReceived(Me, Nothing)
    End Sub

    Private Sub ApplyLineSettings()
        Dim termios(255) As Byte
        If tcgetattr(fd, termios) < 0 Then Return ' not a terminal
        cfmakeraw(termios)
        Dim cflag = BitConverter.ToUInt32(termios, 8) Or CLOCAL Or CREAD
        BitConverter.GetBytes(cflag).CopyTo(termios, 8)
        cfsetspeed(termios, SpeedCode(_baudRate))
        tcsetattr(fd, TCSANOW, termios)
    End Sub

    Private Shared Function SpeedCode(rate As Integer) As UInteger
        Select Case rate
            Case 1200 : Return 9
            Case 2400 : Return 11
            Case 4800 : Return 12
            Case 19200 : Return 14
            Case 38400 : Return 15
            Case 57600 : Return &O10001
            Case 115200 : Return &O10002
            Case Else : Return 13 ' 9600
        End Select
    End Function

    Private Sub SetModemLine(line As Integer, state As Boolean)
        Dim bits = line
        ioctl(fd, If(state, TIOCMBIS, TIOCMBIC), bits) ' a pty has no modem lines: the call fails and is ignored
    End Sub
End Class
