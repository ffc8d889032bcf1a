' Maps the submitting party element to a single identifier attribute.
Imports System.Xml.Serialization

Namespace BrateNo.Common.PRIA
<XmlType(AnonymousType:=True)>
Public Class REQUEST_GROUPSUBMITTING_PARTY

    <XmlAttribute()>
    Public Property _Identifier As String


End Class
End Namespace
