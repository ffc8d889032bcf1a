' Start and end document numbers for a range search, kept as strings.
Namespace BrateNo.Common.DocSearch
Public Class DocNumberFilter
    Public Property StartNumber As String
    Public Property EndNumber As String
End Class
End Namespace
