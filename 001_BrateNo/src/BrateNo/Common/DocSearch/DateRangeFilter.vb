' Optional start and end bounds of a date search; both nullable.
Namespace BrateNo.Common.DocSearch
Public Class DateRangeFilter
    Public Property StartDate As DateTime?
    Public Property EndDate As DateTime?
End Class
End Namespace
