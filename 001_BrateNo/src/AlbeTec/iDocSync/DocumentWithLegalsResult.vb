' Pairs a Document with a separate Legals list and carries no XML mapping attributes of its own.
Imports System.Xml.Serialization

Namespace AlbeTec.iDocSync
Public Class DocumentWithLegalsResult
    Public Property Document As Document
    Public Property Legals As List(Of DocumentLegal)
End Class
End Namespace
