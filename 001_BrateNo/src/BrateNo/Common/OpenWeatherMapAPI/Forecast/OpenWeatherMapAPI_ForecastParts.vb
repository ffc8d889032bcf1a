Imports System.Xml.Serialization

Namespace BrateNo.Common.OpenWeatherMapAPI.Forecast

    ''' <summary>
    ''' Wind direction of one forecast slot: degrees, compass code and name, all attributes.
    ''' </summary>
    <XmlType(AnonymousType:=True)>
    Public Class weatherdataTimeWindDirection
        <XmlAttribute()> Public Property deg As Decimal
        <XmlAttribute()> Public Property code As String
        <XmlAttribute()> Public Property name As String
    End Class

    ''' <summary>
    ''' Cloud cover of one forecast slot: its name, amount and unit, all attributes.
    ''' </summary>
    <XmlType(AnonymousType:=True)>
    Public Class weatherdataTimeClouds
        <XmlAttribute()> Public Property value As String
        <XmlAttribute()> Public Property all As Byte
        <XmlAttribute()> Public Property unit As String
    End Class

End Namespace
