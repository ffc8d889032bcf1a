' Maps a recordable document element to an identifier attribute. Because `_ASSOCIATED_DOCUMENT`
' has no attribute tag, it becomes a child element of that name.
Imports System.Xml.Serialization

Namespace BrateNo.Common.PRIA
<XmlType(AnonymousType:=True)>
Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTRECORDABLE_DOCUMENT

    Public Property _ASSOCIATED_DOCUMENT As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTRECORDABLE_DOCUMENT_ASSOCIATED_DOCUMENT

    <XmlAttribute()>
    Public Property _ID As String

End Class
End Namespace
