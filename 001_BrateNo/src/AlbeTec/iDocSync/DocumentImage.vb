Imports System.Xml.Serialization

Namespace AlbeTec.iDocSync
''' <summary>
''' Represents the &lt;image/&gt; element in the &lt;images/&gt; container in the output file
''' </summary>
<XmlType(AnonymousType:=True)>
Public Class DocumentImage

    <XmlAttributeAttribute()>
    Public Property Filename As String

    <XmlAttributeAttribute()>
    Public Property Page As String

    ''' <summary>
    ''' IsPrivate is a String, so whatever text is set is written. No true/false conversion happens.
    ''' </summary>
    <XmlAttributeAttribute()>
    Public Property IsPrivate As String

    <XmlIgnore()>
    Public Property DocumentId As Integer
    <XmlIgnore()>
    Public Property RelativePath As String
    <XmlIgnore()>
    Public Property LastModified As DateTime?
    ''' <summary>
    ''' ImageId is not written. ImageTypeId below has no XmlIgnore, so it is written as an
    ''' ImageTypeId child element.
    ''' </summary>
    <XmlIgnore()>
    Public Property ImageId As Integer
    ''' <summary>
    ''' The Type of the primary image.  1 = Document, 2 = Indexing/Questionnaire attachment
    ''' </summary>
    ''' <remarks>Primary Documents have an ID of 1.  SSFs have an ID of 2</remarks>
    Public Property ImageTypeId As Integer
End Class

End Namespace
