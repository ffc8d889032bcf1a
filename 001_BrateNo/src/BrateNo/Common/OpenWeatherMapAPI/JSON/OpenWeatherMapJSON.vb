' Defines classes whose property names follow the keys of a weather JSON document, so
' Newtonsoft.Json can deserialize it. Rootobject is the entry point: it holds one Current block
' and lists of Minutely, Hourly and Daily entries. Current, Hourly and Daily each carry a list of
' Weather. Daily nests Temp and Feels_Like objects. Every scalar value is kept as a String, so
' callers must parse numbers and times themselves.
Imports System.Net.Http
Imports System.Runtime.Serialization.Json
Imports BrateNo.Common.OpenWeatherMapAPI
Imports Newtonsoft.Json

Namespace BrateNo.Common.OpenWeatherMapAPI.JSON
''' <summary>
''' Members whose keys are absent from the JSON keep their default, so any of these lists or the
''' current block may be Nothing after deserialization.
''' </summary>
Public Class Rootobject
    Public Property lat As String
    Public Property lon As String
    Public Property timezone As String
    Public Property timezone_offset As String
    Public Property current As Current
    Public Property minutely As List(Of Minutely)
    Public Property hourly As List(Of Hourly)
    Public Property daily As List(Of Daily)
End Class
Public Class Current
    Public Property dt As String
    Public Property sunrise As String
    Public Property sunset As String
    Public Property temp As String
    Public Property feels_like As String
    Public Property pressure As String
    Public Property humidity As String
    ''' <summary>
    ''' The attribute binds the JSON key "dew_point" to this property; without it the name would not
    ''' match that key and the value would stay Nothing. Hourly and Daily repeat the same mapping.
    ''' </summary>
    <JsonProperty("dew_point")> Public Property dew_postring As String
    Public Property uvi As String
    Public Property clouds As String
    Public Property visibility As String
    Public Property wind_speed As String
    Public Property wind_deg As String
    Public Property weather As List(Of Weather)
End Class

Public Class Weather
    Public Property id As String
    Public Property main As String
    Public Property description As String
    Public Property icon As String
End Class

Public Class Minutely
    Public Property dt As String
    Public Property precipitation As String
End Class

Public Class Hourly
    Public Property dt As String
    Public Property temp As String
    Public Property feels_like As String
    Public Property pressure As String
    Public Property humidity As String
    <JsonProperty("dew_point")> Public Property dew_postring As String
    Public Property uvi As String
    Public Property clouds As String
    Public Property visibility As String
    Public Property wind_speed As String
    Public Property wind_deg As String
    Public Property wind_gust As String
    Public Property weather As List(Of Weather)
    Public Property pop As String
End Class

''' <summary>
''' Daily.feels_like uses this class, so daily values are split by time of day rather than held as
''' one string.
''' </summary>
Public Class Feels_Like
    Public Property day As String
    Public Property night As String
    Public Property eve As String
    Public Property morn As String
End Class

Public Class Temp
    Public Property day As String
    Public Property min As String
    Public Property max As String
    Public Property night As String
    Public Property eve As String
    Public Property morn As String
End Class

Public Class Daily
    Public Property dt As String
    Public Property sunrise As String
    Public Property sunset As String
    Public Property moonrise As String
    Public Property moonset As String
    Public Property moon_phase As String
    ''' <summary>
    ''' In daily entries temp and feels_like are nested objects, while Current and Hourly declare
    ''' scalar strings under the same names.
    ''' </summary>
    Public Property temp As Temp
    Public Property feels_like As Feels_Like
    Public Property pressure As String
    Public Property humidity As String
    <JsonProperty("dew_point")> Public Property dew_postring As String
    Public Property wind_speed As String
    Public Property wind_deg As String
    Public Property wind_gust As String
    Public Property weather As List(Of Weather)
    Public Property clouds As String
    Public Property pop As String
    Public Property uvi As String
    ''' <summary>
    ''' Only Daily declares rain, so a rain key in the current or hourly blocks is dropped during
    ''' deserialization.
    ''' </summary>
    Public Property rain As String
End Class

End Namespace
