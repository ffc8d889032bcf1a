' Groups fee items under one named structure for XML export.
Imports System.Collections.Generic
Imports System.Xml.Serialization

Namespace AlbeTec.ExportClasses.FeeStructures
Public Class FeeStructure

    <XmlAttribute> _
    Public Property Name() As String

    ''' <summary>
    ''' Starting with an empty list lets callers Add items straight away.
    ''' </summary>
    Public Sub New()
        FeeItems = New List(Of FeeItem)
    End Sub

    ''' <summary>
    ''' Without XmlAttribute, this list is written as a FeeItems child element with one element per
    ''' item.
    ''' </summary>
    Public Property FeeItems() As List(Of FeeItem)

End Class

End Namespace
