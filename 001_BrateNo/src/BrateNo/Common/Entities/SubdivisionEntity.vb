' Logic-free subdivision record whose city, jurisdiction and condo fields are nullable, so they
' may stay unset.
Namespace BrateNo.Common.Entities
Public Class SubdivisionEntity

    Public Property SubdivisionId As Integer
    Public Property CityId As Integer?
    ''' <summary>
    ''' String properties start as String.Empty, so they read as empty rather than Nothing until
    ''' assigned.
    ''' </summary>
    Public Property Name As String = String.Empty
    Public Property Code As String = String.Empty
    Public Property Twp As String = String.Empty
    Public Property Rge As String = String.Empty
    Public Property Sec As String = String.Empty
    Public Property Condo As Boolean?
    Public Property JurisdictionId As Integer?
    Public Property Description As String = String.Empty
    Public Property Notes As String = String.Empty
End Class
End Namespace
