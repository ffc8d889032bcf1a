' Maps the prepared-by party element to two XML attributes, an identifier and an unparsed name.
Imports System.Xml.Serialization

Namespace BrateNo.Common.PRIA
<XmlType(AnonymousType:=True)>
Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTPARTIES_PREPARED_BY_PARTY

    <XmlAttribute()>
    Public Property _ID As String
    <XmlAttribute()>
    Public Property _UnparsedName As String

End Class
End Namespace
