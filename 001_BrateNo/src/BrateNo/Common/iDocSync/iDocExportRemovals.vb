Imports System.Xml.Serialization

Namespace BrateNo.Common.iDocSync
<XmlType(AnonymousType:=True)>
<XmlRoot("documents")>
Public Class iDocExportRemovals

    ''' <summary>
    ''' Each document child of the documents root becomes one list entry, with no wrapping element.
    ''' </summary>
    <XmlElement("document")>
    Public Property RemovalDocuments As List(Of RemovalDocument)

End Class

Public Class RemovalDocument

    ''' <summary>
    ''' Read from the docnumber attribute of its document element.
    ''' </summary>
    <XmlAttribute("docnumber")>
    Public Property DocumentNumber As String

End Class
End Namespace
