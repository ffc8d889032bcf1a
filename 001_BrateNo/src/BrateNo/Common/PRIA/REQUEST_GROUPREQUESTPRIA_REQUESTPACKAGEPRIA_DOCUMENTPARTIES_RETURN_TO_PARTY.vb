' Maps the return-to party element to string attributes for its identifier, name and mailing
' address. XmlSerializer writes each property as an attribute on one element, not as child
' elements.
Imports System.Xml.Serialization

Namespace BrateNo.Common.PRIA
<XmlType(AnonymousType:=True)>
Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTPARTIES_RETURN_TO_PARTY

    <XmlAttribute()>
    Public Property _City As String

    <XmlAttribute()>
    Public Property _ID As String

    <XmlAttribute()>
    Public Property _PostalCode As String

    <XmlAttribute()>
    Public Property _State As String

    <XmlAttribute()>
    Public Property _StreetAddress As String

    <XmlAttribute()>
    Public Property _StreetAddress2 As String

    <XmlAttribute()>
    Public Property _UnparsedName As String

End Class
End Namespace
