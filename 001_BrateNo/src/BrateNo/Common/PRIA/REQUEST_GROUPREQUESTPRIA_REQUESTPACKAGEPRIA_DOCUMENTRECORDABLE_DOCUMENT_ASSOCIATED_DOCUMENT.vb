' Maps an associated document reference to book, page, number and identifier string attributes,
' plus any number of reference stamp elements.
Imports System.Xml.Serialization

Namespace BrateNo.Common.PRIA
<XmlType(AnonymousType:=True)>
Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTRECORDABLE_DOCUMENT_ASSOCIATED_DOCUMENT

    <XmlAttribute()>
    Public Property _BookNumber As String

    <XmlAttribute()>
    Public Property _ID As String

    <XmlAttribute()>
    Public Property _Number As String

    <XmlAttribute()>
    Public Property _PageNumber As String

    ''' <summary>
    ''' Written unwrapped, as repeated `REFERENCE_STAMP` siblings. The field starts as Nothing, so a
    ''' caller must create the list before adding stamps.
    ''' </summary>
    <XmlElement("REFERENCE_STAMP")>
    Public REFERENCE_STAMP As List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTRECORDABLE_DOCUMENT_ASSOCIATED_DOCUMENTREFERENCE_STAMP)

End Class
End Namespace
