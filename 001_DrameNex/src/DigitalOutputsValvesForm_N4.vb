Public Class DigitalOutputsValvesForm_N4
    Inherits System.Windows.Forms.Form
    Friend Sub N4_DigOutTestInfoDone()
    End Sub
    Friend Sub OutputsUpdated()
    End Sub
    Friend Sub UpdateOutputs()
    End Sub
End Class
