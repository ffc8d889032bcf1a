' Maps a governmentlots XML root holding repeated governmentlot elements with lowercase
' attributes, each stored as text.
Imports System.Xml.Serialization

Namespace AlbeTec.iDocSync
Public Class GovernmentLot

    <XmlAttribute("township")>
    Public Property Township As String

    <XmlAttribute("range")>
    Public Property Range As String

    <XmlAttribute("section")>
    Public Property Section As String

    <XmlAttribute("lot")>
    Public Property Lot As String

    <XmlAttribute("legalcompare")>
    Public Property LegalCompare As String

End Class

''' <summary>
''' XmlRoot fixes the lowercase root name, and XmlElement on Lots flattens the list, so each item is
''' a &lt;governmentlot&gt; directly under the root.
''' </summary>
<XmlRoot("governmentlots")>
Public Class GovernmentLots
    <XmlElement("governmentlot")>
    Public Property Lots As List(Of GovernmentLot)

End Class
End Namespace
