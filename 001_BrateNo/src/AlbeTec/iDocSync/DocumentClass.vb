' Holds one document class, serialized as a Class element carrying only a Name attribute. It also
' has two integer keys that are never serialized.
Imports System.Xml.Serialization

Namespace AlbeTec.iDocSync
<XmlType(AnonymousType:=True)>
Public Class DocumentClass

    Private nameField As String

    <XmlAttributeAttribute()>
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(ByVal value As String)
            Me.nameField = value
        End Set
    End Property

    ''' <summary>
    ''' Ignored by the serializer, so it reads 0 after deserialization.
    ''' </summary>
    <XmlIgnore()>
    Public Property DocumentId As Integer

    <XmlIgnore()>
    Public Property ClassId As Integer

End Class
End Namespace
