' Describes one image page of a document for XML serialization. Filename, page and private flag
' are kept as text attributes, while the ids, relative path and last-modified time stay out of the
' XML.
Imports System.Xml.Serialization
Imports BrateNo.Common.Interfaces

Namespace BrateNo.Common.iDocSync
<XmlType(AnonymousType:=True)>
Public Class DocumentImage

    <XmlAttribute>
    Public Property Filename As String

    <XmlAttribute>
    Public Property Page As String

    <XmlAttribute>
    Public Property IsPrivate As String

    <XmlIgnoreAttribute>
    Public Property DocumentId As Integer

    <XmlIgnoreAttribute>
    Public Property RelativePath As String

    <XmlIgnoreAttribute>
    Public Property LastModified As Nullable(Of Date)

    <XmlIgnoreAttribute>
    Public Property ImageId As Integer

    ''' <summary>
    ''' With no attribute, ImageTypeId and DocumentNumber are written as child elements.
    ''' </summary>
    Public Property ImageTypeId As Integer

    Public Property DocumentNumber As String

End Class
End Namespace
