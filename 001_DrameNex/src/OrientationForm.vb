''' <summary>
''' Diagnostics > Orientation. Reads the logger's accelerometer over its I2C bus (device 3,
''' registers from 0x28 with auto-increment: X, Y and Z as little-endian 16-bit values, 1 g =
''' 16384) when it opens and at every keep-awake poll, and shows the gravity direction.
''' </summary>
Public Class OrientationForm

    Private Const ACCELDEVICE As Byte = 3
    Private Const ACCELREGISTERS As Byte = &HA8
    Private Const ACCELLENGTH As Byte = 6
    Private Const ONEG As Double = 16384

    ' Written on the receive thread, read on the UI thread.
    Private RxLock As New Object
    Private RxBytes(ACCELLENGTH - 1) As Byte
    Private RxValid As Boolean
    Private Gx, Gy, Gz As Double
    Private HaveReading As Boolean
    Private Readings As Integer

    Private Sub OrientationForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = My.Application.Info.ProductName & " - Orientation"
        ReadingsLabel.Text = "Reading accelerometer..."
        ReadSensor()
    End Sub

    Friend Sub ReadSensor()
        CommsQueue_AddCommand(New Byte() {C4_Cmd.ReadI2C, ACCELDEVICE, ACCELREGISTERS, ACCELLENGTH}, CommsEvent.C4_AccelRead, 1)
    End Sub

    ''' <summary>Receive thread: keeps the reply bytes before RxBuffer is reused.</summary>
    Friend Sub RxThread_AccelRead()
        SyncLock RxLock
            RxValid = RxPacketLength >= ACCELLENGTH + 3
            If RxValid Then Buffer.BlockCopy(RxBuffer, 2, RxBytes, 0, ACCELLENGTH)
        End SyncLock
    End Sub

    Friend Sub AccelRead()
        SyncLock RxLock
            If Not RxValid Then
                ReadingsLabel.Text = "No accelerometer data in reply"
                Return
            End If
            Gx = BitConverter.ToInt16(RxBytes, 0) / ONEG
            Gy = BitConverter.ToInt16(RxBytes, 2) / ONEG
            Gz = BitConverter.ToInt16(RxBytes, 4) / ONEG
        End SyncLock
        HaveReading = True
        Readings += 1
        XLabel.Text = "X: " & Gx.ToString("+0.00;-0.00") & " g"
        YLabel.Text = "Y: " & Gy.ToString("+0.00;-0.00") & " g"
        ZLabel.Text = "Z: " & Gz.ToString("+0.00;-0.00") & " g"
        Dim total As Double = Math.Sqrt(Gx * Gx + Gy * Gy + Gz * Gz)
        RotationLabel.Text = "Rotation (X-Y): " & (Math.Atan2(Gx, Gy) * 180 / Math.PI).ToString("0") & "°"
        If total > 0 Then
            TiltLabel.Text = "Tilt from Z axis: " & (Math.Acos(Math.Max(-1, Math.Min(1, Gz / total))) * 180 / Math.PI).ToString("0") & "°"
        Else
            TiltLabel.Text = "Tilt from Z axis: -"
        End If
        ReadingsLabel.Text = Readings & " readings, |g| = " & total.ToString("0.00")
        DialPictureBox.Invalidate()
    End Sub

    ''' <summary>Draws the X-Y plane with the gravity vector; its length shows how much of g lies in that plane.</summary>
    Private Sub DialPictureBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles DialPictureBox.Paint
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim cx As Single = DialPictureBox.ClientSize.Width / 2.0F
        Dim cy As Single = DialPictureBox.ClientSize.Height / 2.0F
        Dim r As Single = Math.Min(cx, cy) - 14
        g.DrawEllipse(Pens.Gray, cx - r, cy - r, 2 * r, 2 * r)
        g.DrawLine(Pens.LightGray, cx - r, cy, cx + r, cy)
        g.DrawLine(Pens.LightGray, cx, cy - r, cx, cy + r)
        g.DrawString("+X", Font, Brushes.Gray, cx + r - 4, cy - 14)
        g.DrawString("+Y", Font, Brushes.Gray, cx + 2, cy - r - 13)
        If HaveReading Then
            Dim ex As Single = CSng(cx + Math.Max(-1, Math.Min(1, Gx)) * r)
            Dim ey As Single = CSng(cy - Math.Max(-1, Math.Min(1, Gy)) * r)
            Using p As New Pen(Color.Red, 3)
                p.EndCap = Drawing2D.LineCap.ArrowAnchor
                g.DrawLine(p, cx, cy, ex, ey)
            End Using
        End If
    End Sub

End Class
