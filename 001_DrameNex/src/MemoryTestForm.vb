Public Class MemoryTestForm
    Friend Sub SaveData()
    End Sub
    Friend Sub WriteLoc()
    End Sub
    Friend Sub ReadLoc()
    End Sub
    Friend Sub Restored()
    End Sub
End Class
