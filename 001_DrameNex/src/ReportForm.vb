Public Class ReportForm
    Friend Enum ReportType
        Snapshot
        ReportIssue
    End Enum
    Friend ReportMode As ReportType = ReportType.Snapshot
    Friend Basefile As String = ""
End Class
