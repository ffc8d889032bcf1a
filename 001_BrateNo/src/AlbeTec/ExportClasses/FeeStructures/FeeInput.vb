' Describes one fee input for XML export; every property has XmlAttribute, so XmlSerializer writes
' each as an attribute of one element.
Imports System.Xml.Serialization

Namespace AlbeTec.ExportClasses.FeeStructures
Public Class FeeInput

    <XmlAttribute> _
    Public Property Name() As String

    <XmlAttribute> _
    Public Property Code() As String

    <XmlAttribute> _
    Public Property Type() As String

    <XmlAttribute> _
    Public Property InternalType() As String

    ''' <summary>
    ''' Integer attributes are always written, so an unset value appears as 0.
    ''' </summary>
    <XmlAttribute> _
    Public Property SortOrder() As Integer

    <XmlAttribute> _
    Public Property MaxLength() As Integer

    <XmlAttribute> _
    Public Property CustomField() As Integer

    <XmlAttribute> _
    Public Property LookupGroup() As String

End Class
End Namespace
