' Maps a document-set XML layout onto classes for XmlSerializer. DocumentSet and ImageSet are the
' two root element types, both in the empty namespace. DocumentSet holds repeated document
' elements, and each document carries its metadata as XML attributes, a list of data fields and an
' attachments element. The attachments type wraps a multiimage element and is reused by ImageSet,
' so an image set and a document describe their attachments with the same XML shape.
Imports System.Xml
Imports System.Xml.Serialization

Namespace AlbeTec.DocumentAPI.Document
''' <summary>
''' ImageSet maps only attachments as its root content, with no document list and no attributes.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true),  _
 System.Xml.Serialization.XmlRootAttribute(Namespace:="", IsNullable:=false)>  _
Public Class ImageSet
    
    Private _attachments As documentSetDocumentAttachments
    
    Public Property attachments() As documentSetDocumentAttachments
        Get
            Return Me._attachments
        End Get
        Set
            Me._attachments = value
        End Set
    End Property
End Class

<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true),  _
 System.Xml.Serialization.XmlRootAttribute(Namespace:="", IsNullable:=false)>  _
Public Class DocumentSet
    
    ''' <summary>
    ''' This list is not created here, so a DocumentSet built in code holds Nothing until a list is
    ''' assigned.
    ''' </summary>
    Private _Document As System.Collections.Generic.List(Of documentSetDocument)
    
    ''' <summary>
    ''' With XmlElement and no array wrapper, each list item is written as a sibling document
    ''' element directly under the root, not inside a container element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("document")>  _
    Public Property Document() As System.Collections.Generic.List(Of documentSetDocument)
        Get
            Return Me._Document
        End Get
        Set
            Me._Document = value
        End Set
    End Property
End Class

''' <summary>
''' This is an anonymous type, so the serializer treats it only as the content of a document element
''' and not as a named schema type.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true)>  _
Public Class documentSetDocument
    
    Private _datafields As System.Collections.Generic.List(Of documentSetDocumentField)
    
    Private _attachments As documentSetDocumentAttachments
    
    Private _documentid As String
    
    Private _createdate As String
    
    Private _modificationdate As String
    
    Private _documenttitle As String
    
    Private _code As String
    
    Private _mimetype As String
    
    Private _documenttype As String
    
    ''' <summary>
    ''' Serialized as a datafields wrapper element whose children are named field; with IsNullable
    ''' false, Nothing entries are not written as nil-marked elements.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("field", IsNullable:=false)>  _
    Public Property datafields() As System.Collections.Generic.List(Of documentSetDocumentField)
        Get
            Return Me._datafields
        End Get
        Set
            Me._datafields = value
        End Set
    End Property
    
    Public Property attachments() As documentSetDocumentAttachments
        Get
            Return Me._attachments
        End Get
        Set
            Me._attachments = value
        End Set
    End Property
    
    ''' <summary>
    ''' Each attribute property is a plain String, so ids and codes round-trip exactly as they
    ''' appear in the XML, with no parsing or validation.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property documentid() As String
        Get
            Return Me._documentid
        End Get
        Set
            Me._documentid = value
        End Set
    End Property
    
    ''' <summary>
    ''' The create and modification dates stay raw text, so callers that need real dates must parse
    ''' them themselves.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property createdate() As String
        Get
            Return Me._createdate
        End Get
        Set
            Me._createdate = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property modificationdate() As String
        Get
            Return Me._modificationdate
        End Get
        Set
            Me._modificationdate = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property documenttitle() As String
        Get
            Return Me._documenttitle
        End Get
        Set
            Me._documenttitle = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property code() As String
        Get
            Return Me._code
        End Get
        Set
            Me._code = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property mimetype() As String
        Get
            Return Me._mimetype
        End Get
        Set
            Me._mimetype = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property documenttype() As String
        Get
            Return Me._documenttype
        End Get
        Set
            Me._documenttype = value
        End Set
    End Property
End Class

''' <summary>
''' This type holds the single multiimage element and is shared by ImageSet and documentSetDocument.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true)>  _
Public Class documentSetDocumentAttachments
    
    Private _multiimage As documentSetDocumentAttachmentsMultiimage
    
    Public Property multiimage() As documentSetDocumentAttachmentsMultiimage
        Get
            Return Me._multiimage
        End Get
        Set
            Me._multiimage = value
        End Set
    End Property
End Class


End Namespace
