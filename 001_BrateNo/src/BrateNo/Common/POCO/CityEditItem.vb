Namespace BrateNo.Common.POCO
''' <summary>
''' A city as the city grid edits it: its name, the name it had when loaded, and its subdivisions.
''' </summary>
Public Class CityEditItem
    Public Property CityId As Integer
    Public Property Name As String
    Public Property OriginalName As String
    Public Property Subdivisions As New List(Of SubdivisionEditItem)
End Class
End Namespace
