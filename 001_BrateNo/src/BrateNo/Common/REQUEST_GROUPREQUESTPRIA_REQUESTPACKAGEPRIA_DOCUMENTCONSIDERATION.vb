' Maps a document consideration to string attributes held in public fields: amount, identifier,
' sequence, type and an other-type description.
Imports System.Xml.Serialization

Namespace BrateNo.Common
Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTCONSIDERATION

    <XmlAttribute()>
    Public _Amount As String


    <XmlAttribute()>
    Public _ID As String

    <XmlAttribute()>
    Public _SequenceIdentifier As String

    <XmlAttribute()>
    Public _Type As String

    <XmlAttribute()>
    Public _TypeOtherDescription As String

End Class
End Namespace
