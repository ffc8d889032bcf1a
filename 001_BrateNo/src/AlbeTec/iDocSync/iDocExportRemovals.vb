Imports System.Xml.Serialization

Namespace AlbeTec.iDocSync
''' <remarks>To avoid conflict with objects loaded from the server, these objects are ONLY to be used when building an export file of documents to be sent to the server</remarks>
<XmlType(AnonymousType:=True)>
<XmlRoot("documents")>
Public Class iDocExportRemovals
    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor. Keep this one if other constructors
    ''' are added.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Items are written as repeated document elements directly under the root. A Nothing list
    ''' writes none.
    ''' </summary>
    <XmlElement("document")>
    Public Property RemovalDocuments As List(Of RemovalDocument)
End Class

End Namespace
