' Names report query kinds: worklog (1) and issue (2).
Namespace AlbeTec.Enums
    Public Enum JIRAReportQueryTypes
        Worklog = 1
        JIRAIssue
    End Enum
End Namespace
