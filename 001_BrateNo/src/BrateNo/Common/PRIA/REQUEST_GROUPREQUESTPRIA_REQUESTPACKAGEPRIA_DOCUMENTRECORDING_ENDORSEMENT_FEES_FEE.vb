' Maps one endorsement fee to amount and description attributes. The amount stays a string, so no
' numeric check happens here.
Imports System.Xml.Serialization

Namespace BrateNo.Common.PRIA
<XmlType(AnonymousType:=True)>
Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTRECORDING_ENDORSEMENT_FEES_FEE

    <XmlAttribute()>
    Public Property _Amount As String

    <XmlAttribute()>
    Public Property _Description As String

End Class
End Namespace
