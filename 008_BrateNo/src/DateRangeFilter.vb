' Holds an optional start and end date, and either may be left as Nothing.
Namespace BrateNo
Friend Class DateRangeFilter
    Public Property StartDate As Nullable(Of DateTime)

    Public Property EndDate As Nullable(Of DateTime)

End Class
End Namespace
