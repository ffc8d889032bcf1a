' Pairs a city with subdivisions; the list starts empty rather than Nothing.
Namespace BrateNo.Common.Entities
Public Class CityEntity
    Public Property CityId As Integer
    Public Property CityName As String
    Public Property Subdivisions As New List(Of SubdivisionEntity)
End Class
End Namespace
