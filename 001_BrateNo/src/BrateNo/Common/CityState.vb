' Pairs a city name with a state name as two string properties.
Namespace BrateNo.Common
    Public Class CityState
        Public Property City As String
        Public Property State As String
    End Class
End Namespace
