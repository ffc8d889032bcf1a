' Describes a city rename: the city id, old and new names, and the acting user and workstation.
Namespace BrateNo.Common.Arguments
    Public Class CityNameChangedArgs

        Public Property CityId As Integer
        Public Property OriginalName As String
        Public Property NewName As String
        Public Property UserId As Integer
        Public Property WorkstationName As String

    End Class
End Namespace
