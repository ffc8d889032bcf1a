' Data holder for one ZIP code's location details, with Lat and Lon stored as Strings rather than
' numbers.
Namespace BrateNo.Common.Entities
    Public Class ZipCodeEntity
        ''' <summary>
        ''' Starts the four WeatherDotGov fields as String.Empty so readers get a string rather than
        ''' Nothing, while the other String properties stay Nothing until set.
        ''' </summary>
        Public Sub New()
            WeatherDotGovGridId = String.Empty
            WeatherDotGOvGridX = String.Empty
            WeatherDotGovGridY = String.Empty
            WeatherDotGovStationIdentifier = String.Empty
        End Sub

        Public Property ZipCodeId As Integer
        Public Property Zip As String
        Public Property City As String
        Public Property State As String
        Public Property County As String
        Public Property Lat As String
        Public Property Lon As String
        Public Property [Type] As String
        Public Property WeatherDotGovGridId As String
        Public Property WeatherDotGOvGridX As String
        Public Property WeatherDotGovGridY As String
        Public Property WeatherDotGovStationIdentifier As String
    End Class
End Namespace
