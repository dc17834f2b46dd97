Public Class FirmwareUpdateForm_N4
    Inherits System.Windows.Forms.Form
    Friend FWUpdateResult As Byte
    Friend Sub Firmware_Exists()
    End Sub
    Friend Sub WrittenFwBlock()
    End Sub
    Friend Sub FinishedFWWrite()
    End Sub
    Friend Sub FWUpdating()
    End Sub
End Class
