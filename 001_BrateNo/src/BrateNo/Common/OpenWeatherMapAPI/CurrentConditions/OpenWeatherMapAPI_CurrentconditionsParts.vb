Imports System.Xml.Serialization

Namespace BrateNo.Common.OpenWeatherMapAPI.CurrentConditions

    ''' <summary>
    ''' The city of a current-conditions reply: id and name as attributes, its coordinates,
    ''' country and sun times as child elements. Values stay text, as in the sibling classes.
    ''' </summary>
    <XmlType(AnonymousType:=True)>
    Public Class currentCity
        Public Property coord As currentCityCoord
        Public Property country As String
        Public Property sun As currentCitySun
        <XmlAttribute()> Public Property id As String
        <XmlAttribute()> Public Property name As String
    End Class

    ''' <summary>
    ''' Wind direction: degrees, compass code and name, kept as text.
    ''' </summary>
    <XmlType(AnonymousType:=True)>
    Public Class currentWindDirection
        <XmlAttribute()> Public Property value As String
        <XmlAttribute()> Public Property code As String
        <XmlAttribute()> Public Property name As String
    End Class

End Namespace
