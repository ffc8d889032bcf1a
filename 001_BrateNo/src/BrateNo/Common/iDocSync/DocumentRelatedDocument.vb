' Describes a document linked to another one. Its number, book, page, release flags, target id and
' department are written as XML attributes, while the two integer keys stay out of the XML.
Imports System.Xml.Serialization

Namespace BrateNo.Common.iDocSync
<XmlType(AnonymousType:=True)>
Public Class DocumentRelatedDocument

    <XmlAttribute>
    Public Property Number As String

    <XmlAttribute>
    Public Property Book As String

    <XmlAttribute>
    Public Property Page As String

    <XmlAttribute>
    Public Property VolCert As String

    <XmlAttribute>
    Public Property FullRelease As String

    <XmlAttribute>
    Public Property PartialRelease As String

    <XmlAttribute>
    Public Property RelatedDocID As String

    <XmlAttribute>
    Public Property RelatedDocDepartment As String

    ''' <summary>
    ''' Written as a boolean attribute, true or false.
    ''' </summary>
    <XmlAttribute>
    Public Property ExistsInMelriBex As Boolean

    <XmlIgnoreAttribute>
    Public Property DocumentId As Integer

    <XmlIgnoreAttribute>
    Public Property PrimaryId As Integer
End Class
End Namespace
