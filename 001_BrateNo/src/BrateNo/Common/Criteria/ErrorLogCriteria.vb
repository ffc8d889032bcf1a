Namespace BrateNo.Common.Criteria
''' <summary>
''' Filters for the error log: a date range (either end may be Nothing), and the user and
''' workstation when set.
''' </summary>
Public Class ErrorLogCriteria
    Public Property StartDate As Date?
    Public Property EndDate As Date?
    Public Property UserName As String
    Public Property Workstation As String
End Class
End Namespace
