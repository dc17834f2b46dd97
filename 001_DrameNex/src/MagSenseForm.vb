''' <summary>
''' Diagnostics > Magnetic Sensor. While ProcessEnable is set the keep-awake poll calls ReadSensor,
''' which reads the sensor's 4 I/O bytes at 0x3ED (bit 3 of the last byte is set while a magnet is
''' present). The test passes once the logger has seen the magnet both arrive and go away;
''' Process then ends polling and reports it.
''' </summary>
Public Class MagSenseForm

    Private Const SENSORADDRESS As UInt16 = &H3ED
    Private Const SENSORLENGTH As Short = 4
    Private Const MAGNETBIT As Byte = &H8

    Friend ProcessEnable As Boolean
    Private Readings As Integer
    Private LastState As Boolean
    Private Changes As Integer

    Private Sub MagSenseForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = My.Application.Info.ProductName & " - Magnetic Sensor"
        StartTest()
    End Sub

    Private Sub StartTest()
        Readings = 0
        Changes = 0
        StateLabel.Text = "Reading sensor..."
        StateLabel.BackColor = SystemColors.Control
        ChangesLabel.Text = ""
        RestartButton.Enabled = False
        ProcessEnable = True
        ReadSensor()
    End Sub

    ''' <summary>
    ''' Queues one sensor read. I/O memory is opened and closed around the read as the hardware
    ''' build form does for its I/O byte.
    ''' </summary>
    Friend Sub ReadSensor()
        CommsQueue_AddCommand(New Byte() {C4_Cmd.Write, &H1, &HF0, 1}, CommsEvent.None, 1)
        C4_CQAddIORead(SENSORADDRESS, SENSORLENGTH, CommsEvent.C4_MagnetRead, 1)
        CommsQueue_AddCommand(New Byte() {C4_Cmd.Write, &H11, &HF0, 0}, CommsEvent.None, 1)
    End Sub

    ''' <summary>Returns True, after stopping the comms timer's hold, when the test has just passed.</summary>
    Friend Function Process() As Boolean
        If Not ProcessEnable Then Return False
        Dim s As String = "Sensor bytes:"
        For n As Integer = 0 To SENSORLENGTH - 1
            s &= " " & C4_IOMemory(SENSORADDRESS + n).ToString("X2")
        Next
        SensorBytesLabel.Text = s
        Dim magnet As Boolean = (C4_IOMemory(SENSORADDRESS + SENSORLENGTH - 1) And MAGNETBIT) > 0
        StateLabel.Text = CStr(IIf(magnet, "Magnet detected", "No magnet"))
        StateLabel.BackColor = CType(IIf(magnet, Color.LightGreen, SystemColors.Control), Color)
        If Readings > 0 AndAlso magnet <> LastState Then Changes += 1
        LastState = magnet
        Readings += 1
        ChangesLabel.Text = Readings & " readings, " & Changes & " changes seen"
        If Changes >= 2 Then
            ProcessEnable = False
            RestartButton.Enabled = True
            InCommsTimer = False
            MsgBox("The magnetic sensor detected the magnet arriving and going away.", MsgBoxStyle.Information)
            Return True
        End If
        Return False
    End Function

    Private Sub RestartButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RestartButton.Click
        StartTest()
    End Sub

    Private Sub MagSenseForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ProcessEnable = False
    End Sub

End Class
