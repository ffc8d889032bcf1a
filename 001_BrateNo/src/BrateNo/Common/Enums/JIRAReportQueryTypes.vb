' Report query kinds with explicit values. Worklog is 1 and JIRAIssue 2, so zero names neither.
Namespace BrateNo.Common.Enums

    Public Enum JIRAReportQueryTypes
        [Worklog] = 1
        [JIRAIssue] = 2
    End Enum
End Namespace
