' Maps a document-types reply to objects through XmlSerializer. A RESPONSE_GROUP root holds one
' PRIA_RESPONSE element, which holds repeated PRIA_DOCUMENT entries whose data sits entirely in
' attributes. Deserializing fills the tree from the top down, and a caller reaches the entries
' through RESPONSE_GROUP.PRIA_RESPONSE.PRIA_DOCUMENT. Every value is a plain string, so nothing is
' parsed or checked here.
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace BrateNo.Common.PRIA.DocumentTypesResponse
<System.Serializable()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
<System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=False)> _
Partial Public Class RESPONSE_GROUP

    ''' <summary>
    ''' Maps to the child element PRIA_RESPONSE. Nothing creates it by default, so it stays Nothing
    ''' when the reply lacks that element, and callers must check it before reading PRIA_DOCUMENT.
    ''' </summary>
    Private _PRIA_RESPONSE As RESPONSE_GROUPPRIA_RESPONSE

    Private _PRIAVersionIdentifier As String

    Public Property PRIA_RESPONSE() As RESPONSE_GROUPPRIA_RESPONSE
        Get
            Return Me._PRIA_RESPONSE
        End Get
        Set(value As RESPONSE_GROUPPRIA_RESPONSE)
            Me._PRIA_RESPONSE = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property PRIAVersionIdentifier() As String
        Get
            Return Me._PRIAVersionIdentifier
        End Get
        Set(value As String)
            Me._PRIAVersionIdentifier = value
        End Set
    End Property
End Class
<System.Serializable()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class RESPONSE_GROUPPRIA_RESPONSE

    Private _PRIA_DOCUMENT() As RESPONSE_GROUPPRIA_RESPONSEPRIA_DOCUMENT

    Private __Type As String

    ''' <summary>
    ''' With no wrapper element, each PRIA_DOCUMENT child becomes one array item, kept in document
    ''' order. For example, two PRIA_DOCUMENT elements give an array of length two.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PRIA_DOCUMENT")> _
    Public Property PRIA_DOCUMENT() As RESPONSE_GROUPPRIA_RESPONSEPRIA_DOCUMENT()
        Get
            Return Me._PRIA_DOCUMENT
        End Get
        Set(value As RESPONSE_GROUPPRIA_RESPONSEPRIA_DOCUMENT())
            Me._PRIA_DOCUMENT = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property _Type() As String
        Get
            Return Me.__Type
        End Get
        Set(value As String)
            Me.__Type = value
        End Set
    End Property
End Class

<System.Serializable()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class RESPONSE_GROUPPRIA_RESPONSEPRIA_DOCUMENT

    Private _RecordableDocumentType As String

    Private __Code As String

    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property RecordableDocumentType() As String
        Get
            Return Me._RecordableDocumentType
        End Get
        Set(value As String)
            Me._RecordableDocumentType = value
        End Set
    End Property

    ''' <summary>
    ''' The underscore is part of the name, so this reads and writes the XML attribute _Code.
    ''' RecordableDocumentType likewise maps to an attribute with exactly that name.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property _Code() As String
        Get
            Return Me.__Code
        End Get
        Set(value As String)
            Me.__Code = value
        End Set
    End Property
End Class
End Namespace
