' Holds one assessor reference on a document: two text attributes serialized as an Assessor
' element inside Document, plus two ignored integer keys.
Imports System.Xml.Serialization

Namespace AlbeTec.iDocSync
''' <summary>
''' AnonymousType keeps this type out of the generated schema as a named type, and the element name
''' comes from the parent's XmlElement("Assessor").
''' </summary>
<XmlType(AnonymousType:=True)>
Public Class DocumentAssessor


    Private numberField As String

    Private sortField As String

    <XmlAttributeAttribute()>
    Public Property Number() As String
        Get
            Return Me.numberField
        End Get
        Set(ByVal value As String)
            Me.numberField = value
        End Set
    End Property

    <XmlAttributeAttribute()>
    Public Property Sort() As String
        Get
            Return Me.sortField
        End Get
        Set(ByVal value As String)
            Me.sortField = value
        End Set
    End Property

    ''' <summary>
    ''' Both keys are excluded from XML, so they stay 0 after deserialization until assigned.
    ''' </summary>
    <XmlIgnore()>
    Public Property DocumentId As Integer

    <XmlIgnore()>
    Public Property AssessorId As Integer

End Class
End Namespace
