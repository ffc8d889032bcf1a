' Township, range and section search fields, plus description and lot, all as strings.
Namespace BrateNo.Common.DocSearch
Public Class TRSFilter
    Public Property Township As String
    Public Property Range As String
    Public Property Section As String
    Public Property Description As String
    Public Property Lot As String
End Class
End Namespace
