' Maps a property element to an identifier attribute and one child element named
' `_LEGAL_DESCRIPTION`, since that property carries no attribute tag.
Imports System.Xml.Serialization

Namespace BrateNo.Common.PRIA
<XmlType(AnonymousType:=True)>
Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_MELRIBEXPERTY

    Public Property _LEGAL_DESCRIPTION As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_MELRIBEXPERTY_LEGAL_DESCRIPTION

    <XmlAttribute()>
    Public Property _ID As String

End Class
End Namespace
