' XmlSerializer writes these four strings as attributes; a property left Nothing is omitted.
Imports System.Xml.Serialization

Namespace AlbeTec.ExportClasses.FeeStructures
Public Class FeeItem

    <XmlAttribute> _
    Public Property FeeItemName() As String

    <XmlAttribute> _
    Public Property RevenueAccount() As String

    <XmlAttribute> _
    Public Property Formula() As String

    <XmlAttribute> _
    Public Property LabelCode() As String

End Class
End Namespace
