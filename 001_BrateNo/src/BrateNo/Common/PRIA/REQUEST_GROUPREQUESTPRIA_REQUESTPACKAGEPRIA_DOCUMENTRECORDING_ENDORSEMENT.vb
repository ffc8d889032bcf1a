' Maps a recording endorsement element whose only content is a `_FEES` child element holding the
' fee details.
Imports System.Xml.Serialization

Namespace BrateNo.Common.PRIA
<XmlType(AnonymousType:=True)>
Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTRECORDING_ENDORSEMENT

    Public Property _FEES As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTRECORDING_ENDORSEMENT_FEES

End Class
End Namespace
