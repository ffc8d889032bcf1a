' Carries one collateral row of a document for XML serialization: year, make, VIN and notes become
' string attributes, while both integer ids stay out of the XML.
Imports System.Xml.Serialization

Namespace BrateNo.Common.iDocSync
<XmlType(AnonymousType:=True)>
Public Class DocumentCollateral

    <XmlAttribute>
    Public Property Year As String

    <XmlAttribute>
    Public Property Make As String

    <XmlAttribute>
    Public Property VIN As String

    <XmlAttribute>
    Public Property Notes As String

    <XmlIgnoreAttribute>
    Public Property DocumentId As Integer

    <XmlIgnoreAttribute>
    Public Property CollateralId As Integer

End Class
End Namespace
