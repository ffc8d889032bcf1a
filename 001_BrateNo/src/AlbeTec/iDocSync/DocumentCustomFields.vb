' Models the single CustomFields element of a document: GroupName and TabName attributes on the
' element itself, and a flattened list of Field children whose shape is defined by
' DocumentCustomFieldsField.
Imports System.Xml.Serialization

Namespace AlbeTec.iDocSync
<XmlType(AnonymousType:=True)>
Public Class DocumentCustomFields

    Private _fieldsFields As System.Collections.Generic.List(Of DocumentCustomFieldsField)

    Private _groupNameField As String
    Private _tabNameField As String

    ''' <summary>
    ''' Flattened like Document's lists, so each entry appears as a &lt;Field&gt; directly inside
    ''' &lt;CustomFields&gt;. A Nothing list writes none.
    ''' </summary>
    <XmlElementAttribute("Field")>
    Public Property Fields() As System.Collections.Generic.List(Of DocumentCustomFieldsField)
        Get
            Return Me._fieldsFields
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of DocumentCustomFieldsField))
            Me._fieldsFields = value
        End Set
    End Property

    ''' <summary>
    ''' Written as an attribute on the CustomFields element, not on each Field, so one group name
    ''' applies to every field in the list.
    ''' </summary>
    <XmlAttributeAttribute>
    Public Property GroupName() As String
        Get
            Return Me._groupNameField
        End Get
        Set(ByVal value As String)
            Me._groupNameField = value
        End Set
    End Property

    <XmlAttributeAttribute>
    Public Property TabName() As String
        Get
            Return Me._tabNameField
        End Get
        Set(ByVal value As String)
            Me._tabNameField = value
        End Set
    End Property


End Class
End Namespace
