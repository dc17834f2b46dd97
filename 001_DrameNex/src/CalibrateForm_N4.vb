''' <summary>
''' N4 Channels > Calibrate (Tellano loggers, inputs 0-3): sets the input's zero offset (logger
''' memory OutletOffset + Channel, signed counts) and the input scaler (Scaler, shared by the inputs)
''' while the channel's live value and raw reading are shown. The values in use (logger memory,
''' table 64) and those kept for a reset (non-volatile memory, table 67) are read at load and after
''' each write (N4_CalibrateRead); Write sets both (N4_CalibrateUpdate). The live value is read
''' again at every keep-awake (ReadLiveValue).
''' </summary>
Public Class CalibrateForm_N4

    Friend Channel As Integer

    Private Loaded As Boolean
    Private Writing As Boolean

    Private Sub CalibrateForm_N4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = "Calibrate " & N4_GetMeasurand(CShort(Channel))
        StatusLabel.Text = "Reading the calibration..."
        WriteButton.Enabled = False
        ReadCalibration()
    End Sub

    Private Sub ReadCalibration()
        N4_CQAddRead(N4_Table.Logger_Memory, N4_Logger_Memory.OutletOffset, N4_MAXOFFSETCHANNELS + 1, CommsEvent.None, 1)
        N4_CQAddRead(N4_Table.Logger_NVMemory, N4_Logger_NVMemory.OutletOffset, N4_MAXOFFSETCHANNELS + 1, CommsEvent.None, 1)
        QueueLiveReads()
    End Sub

    Private Sub QueueLiveReads()
        Dim table As Byte = N4_ChannelDataTables(Channel)
        If table > 0 Then N4_CQAddRead(table, N4_AnalogData.LiveValue, 1, CommsEvent.None, 1)
        N4_CQAddRead(N4_Table.Logger_Memory, CUShort(N4_Logger_Memory.ADC0_Outlet + 2 * Channel), 1, CommsEvent.N4_CalibrateRead, 1)
    End Sub

    ''' <summary>Keep-awake while the dialog is open.</summary>
    Friend Sub ReadLiveValue()
        If Loaded And Not Writing Then QueueLiveReads()
    End Sub

    Private Shared Function Signed(ByVal b As Byte) As Integer
        Return CInt(IIf(b >= &H80, CInt(b) - 256, CInt(b)))
    End Function

    Friend Sub N4_CalibrateRead()
        Dim mem() As Byte = N4_Tables(N4_Table.Logger_Memory)
        Dim nv() As Byte = N4_Tables(N4_Table.Logger_NVMemory)
        If mem Is Nothing OrElse nv Is Nothing Then Exit Sub
        Dim table As Byte = N4_ChannelDataTables(Channel)
        If table > 0 Then
            LiveValueLabel.Text = ScaledValueToString(Scaling(Channel), N4_Tables(table)(N4_AnalogData.LiveValue), 1, True, True)
        End If
        RawValueLabel.Text = CStr(mem(N4_Logger_Memory.ADC0_Outlet + 2 * Channel))
        Dim offset As Integer = Signed(mem(N4_Logger_Memory.OutletOffset + Channel))
        Dim scaler As Byte = mem(N4_Logger_Memory.Scaler)
        InUseLabel.Text = "In use: offset " & offset & ", scaler " & scaler
        StoredLabel.Text = "Kept for a reset: offset " & Signed(nv(N4_Logger_NVMemory.OutletOffset + Channel)) & ", scaler " & nv(N4_Logger_NVMemory.Scaler)
        If Not Loaded Then
            OffsetNUD.Value = offset
            ScalerNUD.Value = scaler
            Loaded = True
            WriteButton.Enabled = True
            StatusLabel.Text = ""
        End If
    End Sub

    Private Sub WriteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteButton.Click
        Dim offset As Byte = CByte(CInt(OffsetNUD.Value) And &HFF)
        Dim scaler As Byte = CByte(ScalerNUD.Value)
        Dim mem() As Byte = N4_Tables(N4_Table.Logger_Memory)
        Dim nv() As Byte = N4_Tables(N4_Table.Logger_NVMemory)
        mem(N4_Logger_Memory.OutletOffset + Channel) = offset
        mem(N4_Logger_Memory.Scaler) = scaler
        nv(N4_Logger_NVMemory.OutletOffset + Channel) = offset
        nv(N4_Logger_NVMemory.Scaler) = scaler
        Writing = True
        WriteButton.Enabled = False
        StatusLabel.Text = "Writing the calibration..."
        N4_CQAddWrite(N4_Table.Logger_Memory, CUShort(N4_Logger_Memory.OutletOffset + Channel), 1, CommsEvent.None, 1)
        N4_CQAddWrite(N4_Table.Logger_Memory, N4_Logger_Memory.Scaler, 1, CommsEvent.None, 1)
        N4_CQAddWrite(N4_Table.Logger_NVMemory, CUShort(N4_Logger_NVMemory.OutletOffset + Channel), 1, CommsEvent.None, 1)
        N4_CQAddWrite(N4_Table.Logger_NVMemory, N4_Logger_NVMemory.Scaler, 1, CommsEvent.N4_CalibrateUpdate, 1)
    End Sub

    ''' <summary>The calibration is written: read it back so the labels show what the logger holds.</summary>
    Friend Sub N4_CalibrateUpdate()
        If Not Writing Then Exit Sub
        Writing = False
        WriteButton.Enabled = True
        StatusLabel.Text = "Calibration written."
        ReadCalibration()
    End Sub

End Class
