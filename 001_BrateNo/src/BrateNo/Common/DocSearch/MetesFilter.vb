' Search fields for section, abstract number, survey name, lot and description, all as strings.
Namespace BrateNo.Common.DocSearch
Public Class MetesFilter
    Public Property Section As String
    Public Property AbstractNumber As String
    Public Property SurveyName As String
    Public Property Lot As String
    Public Property Description As String
End Class
End Namespace
