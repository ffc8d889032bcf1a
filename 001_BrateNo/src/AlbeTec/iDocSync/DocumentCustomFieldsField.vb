' Serializes one custom field as string attributes named after each property. XmlSerializer omits
' any attribute whose value is Nothing, so an unset Max or List leaves no attribute at all rather
' than an empty one.
Imports System.Xml.Serialization

Namespace AlbeTec.iDocSync
''' <summary>
''' Represents the &lt;field/&gt; element in the &lt;field-group/&gt; container in the output file
''' </summary>
<XmlType(AnonymousType:=True)>
Public Class DocumentCustomFieldsField

    <XmlAttributeAttribute()>
    Public Property Name As String

    <XmlAttributeAttribute()>
    Public Property Type As String

    <XmlAttributeAttribute()>
    Public Property Max As String

    <XmlAttributeAttribute()>
    Public Property List As String

    <XmlAttributeAttribute()>
    Public Property Sort As String

    <XmlAttributeAttribute()>
    Public Property Value As String

    ''' <summary>
    ''' These three ids are kept out of the XML and only link the field to its document and group in
    ''' memory.
    ''' </summary>
    <XmlIgnore()>
    Public Property DocumentId As Integer
    <XmlIgnore()>
    Public Property FieldGroupId As Integer
    <XmlIgnore()>
    Public Property CustomFieldId As Integer

End Class

End Namespace
