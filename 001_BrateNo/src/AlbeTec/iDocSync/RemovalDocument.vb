' Holds one removal's document number, serialized as a docnumber attribute.
Imports System.Xml.Serialization

Namespace AlbeTec.iDocSync
Public Class RemovalDocument
    <XmlAttribute("docnumber")>
    Public Property DocumentNumber As String
End Class
End Namespace
