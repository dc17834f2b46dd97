Public Class ResetLoggerForm_N4
    Inherits System.Windows.Forms.Form
    Friend Prompt As Boolean
    Friend ClearProfiles As Boolean
    Friend UseCurrentID As Boolean
    Friend SetClock As Boolean
    Friend Sub ReadNVUnitID()
    End Sub
End Class
