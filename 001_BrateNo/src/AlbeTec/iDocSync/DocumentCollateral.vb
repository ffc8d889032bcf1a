' Serializes one collateral entry as attributes named Year, Make, VIN and Notes. The two integer
' ids are XmlIgnore'd, so they stay in memory and never appear in the output file.
Imports System.Xml.Serialization

Namespace AlbeTec.iDocSync
''' <summary>
''' Represents the &lt;collateral/&gt; container element in the output file
''' </summary>
<XmlType(AnonymousType:=True)>
Public Class DocumentCollateral
    <XmlAttributeAttribute()>
    Public Property Year As String

    <XmlAttributeAttribute()>
    Public Property Make As String

    <XmlAttributeAttribute()>
    Public Property VIN As String

    <XmlAttributeAttribute()>
    Public Property Notes As String

    <XmlIgnore()>
    Public Property DocumentId As Integer

    <XmlIgnore()>
    Public Property CollateralId As Integer
End Class
End Namespace
