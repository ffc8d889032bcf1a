' Logic-free holder of a state's id, abbreviation, name, entry text and optional numeric code.
Namespace BrateNo.Common.Entities
Public Class StateEntity

    Public Property StateID As Integer
    Public Property Abbreviation As String
    Public Property Name As String
    Public Property Entry As String
    Public Property Code As Integer?
End Class
End Namespace
