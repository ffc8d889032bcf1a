Imports System.Xml.Serialization

Namespace AlbeTec.iDocSync
''' <remarks>To avoid conflict with objects loaded from the server, these objects are ONLY to be used when building an export file of documents to be sent to the server</remarks>
<XmlType(AnonymousType:=True)>
Public Class Instrument
    ''' <summary>
    ''' The explicit lowercase names fix the output, so renaming these properties does not change
    ''' the file.
    ''' </summary>
    <XmlAttribute("name")>
    Public Property Name As String
    <XmlAttribute("group")>
    Public Property Group As String
End Class
End Namespace
