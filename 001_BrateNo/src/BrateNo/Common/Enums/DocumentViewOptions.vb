' Relative date ranges for listing documents, numbered 1 to 6 with labels, so zero names no range.
Imports System.ComponentModel

Namespace BrateNo.Common.Enums
    Public Enum DocumentViewOptions
        ''' <summary>
        ''' These values equal Today through LastMonth in DocumentsRecordedDateFilters.
        ''' </summary>
        <Description("Today's Documents")>
        Today = 1
        <Description("Yesterday's Documents")>
        Yesterday
        <Description("This Week's Documents")>
        ThisWeek
        <Description("Last Week's Documents")>
        LastWeek
        <Description("This Month's Documents")>
        ThisMonth
        <Description("Last Month's Documents")>
        LastMonth
    End Enum
End Namespace
