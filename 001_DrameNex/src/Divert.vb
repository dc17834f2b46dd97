''' <summary>
''' The "Divert Alarms and Clocked Outputs" setting of ControlOutputsForm: bits 0-1 of
''' configuration byte 472 (bit 0 control output 1, bit 1 control output 2; feature
''' DivertAlarmsAndClockedOutputs). Index is the DivertComboBox index, Names its items.
''' </summary>
Friend Class Divert
    Friend Const ADDRESS As Integer = 472
    Friend Const MASK As Byte = 3
    Friend Shared ReadOnly Names() As String = {"None", "Out 1", "Out 2", "Both"}

    Friend Index As Integer

    ''' <summary>Reads the setting from a copy of the logger memory (C4_Memory or ConfigMemory).</summary>
    Friend Sub New(ByVal memory() As Byte)
        Index = memory(ADDRESS) And MASK
    End Sub

    ''' <summary>Puts the setting back into the memory copy, keeping the other bits of the byte.</summary>
    Friend Sub Store(ByVal memory() As Byte)
        memory(ADDRESS) = CByte((memory(ADDRESS) And Not MASK) Or (Index And MASK))
    End Sub
End Class
