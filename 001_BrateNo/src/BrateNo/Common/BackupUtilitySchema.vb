' Groups several enumerations with explicit integer values. TorrensStatusType and the logging
' levels have no member at 0, so an unassigned variable of either type matches none of them.
Namespace BrateNo.Common
    Public Enum SearchResultsReportSortFields
        DocumentNumber = 0
        RecordDate = 1
        BookPage = 2
    End Enum

    Public Enum AuditListTypes
        Databases = 0
        Fields = 1
        Tables = 2
        Users = 3
    End Enum

    Public Enum BrateNoServiceLoggingEventLevels
        [Error] = 1
        Information = 2
        Warning = 3
    End Enum

    Public Enum TurnAroundTimeReportTypes
        ItemizedDetail = 0
        SubtotalByMonth = 1
        SummaryByDepartment = 2
    End Enum

    Public Enum TorrensStatusType
        ''' <summary>
        ''' Unknown sits at -1, outside the 1 to 3 range the real statuses use.
        ''' </summary>
        Unknown = -1
        Active = 1
        Cancelled = 2
        Suspended = 3
    End Enum
End Namespace
