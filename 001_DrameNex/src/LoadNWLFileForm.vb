Partial Class LoadNWLFileForm
    Friend DataMemory() As Byte
    Friend Sub WrittenLGRFileBlock()
    End Sub
    Friend Sub FinishedLGRFile()
    End Sub
End Class
