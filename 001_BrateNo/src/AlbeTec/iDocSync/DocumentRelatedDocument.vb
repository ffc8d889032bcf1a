' Serializes one related-document reference as attributes, and string properties left as Nothing
' are dropped from the element. DocumentId and PrimaryId stay out of the file.
Imports System.Xml.Serialization

Namespace AlbeTec.iDocSync
''' <summary>
''' Represents the &lt;related_docs/&gt; container element in the output file
''' </summary>
<XmlType(AnonymousType:=True)>
Public Class DocumentRelatedDocument
    <XmlAttributeAttribute()>
    Public Property Number As String

    <XmlAttributeAttribute()>
    Public Property Book As String

    <XmlAttributeAttribute()>
    Public Property Page As String

    <XmlAttributeAttribute()>
    Public Property VolCert As String

    <XmlAttributeAttribute()>
    Public Property FullRelease As String

    <XmlAttributeAttribute()>
    Public Property PartialRelease As String

    <XmlAttributeAttribute()>
    Public Property RelatedDocID As String

    <XmlAttributeAttribute()>
    Public Property RelatedDocDepartment As String

    ''' <summary>
    ''' As a Boolean, ExistsInMelriBex is always written as true or false, so even a default
    ''' instance emits ExistsInMelriBex="false".
    ''' </summary>
    <XmlAttributeAttribute()>
    Public Property ExistsInMelriBex As Boolean

    <XmlIgnore()>
    Public Property DocumentId As Integer

    <XmlIgnore()>
    Public Property PrimaryId As Integer
End Class
End Namespace
