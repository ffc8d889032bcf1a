' Defines the shapes that XmlSerializer maps to and from a document service's XML, plus a small
' holder for where submissions are sent. APIInstrument reads DocumentType elements and their Code
' and Description attributes. A DocumentSet root holds repeated document elements. Each document
' carries string attributes, a list of data fields and an attachments element. The attachments
' element wraps one multiimage element, which holds repeated image elements. ImageSet is a second
' root that carries only the attachments part. XML names come from the attributes and the property
' names as written, so renaming a property changes the XML it matches.
Imports System.Net.Http
Imports System.Xml.Serialization
Imports BrateNo.Common.DocumentAPI.Settings

Namespace BrateNo.Common.DocumentAPI
    ''' <summary>
    ''' XmlType("DocumentType") makes the serializer use the element name DocumentType instead of
    ''' the class name.
    ''' </summary>
    <XmlType("DocumentType")>
    Public Class APIInstrument
        <XmlAttribute("Code")>
        Public Property Code As String
        ''' <summary>
        ''' The Name property is read from and written to the Description attribute, so the
        ''' attribute string, not the property name, must match the XML.
        ''' </summary>
        <XmlAttribute("Description")>
        Public Property Name As String
    End Class

    ''' <summary>
    ''' All three values are plain strings, including the port, so no parsing or checking happens
    ''' here.
    ''' </summary>
    Public Class DocumentPluginSubmissionInfo
        Public Property BrateNoServerAddress As String
        Public Property BrateNoServerPort As String
        Public Property DocumentWebAPIAddress As String
    End Class
End Namespace

Namespace BrateNo.Common.DocumentAPI.Document
    ''' <summary>
    ''' The root element keeps the class name ImageSet. It is in no XML namespace, and a null root
    ''' is not written as a nil element.
    ''' </summary>
    <XmlType(AnonymousType:=True), XmlRoot([Namespace]:="", IsNullable:=False)>
    Public Class ImageSet
        Private attachmentsField As documentSetDocumentAttachments
        ''' <summary>
        ''' With no naming attribute, this maps to a child element named exactly "attachments", so
        ''' the case matters.
        ''' </summary>
        Public Property attachments() As documentSetDocumentAttachments
            Get
                Return Me.attachmentsField
            End Get
            Set
                Me.attachmentsField = Value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' The root element is named DocumentSet and has no namespace.
    ''' </summary>
    <XmlType(AnonymousType:=True), XmlRoot([Namespace]:="", IsNullable:=False)>
    Public Class DocumentSet
        Private documentField As List(Of documentSetDocument)

        ''' <summary>
        ''' XmlElement on a list gives repeated "document" children with no wrapper element. For
        ''' example, two document elements directly under DocumentSet become two list entries.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("document")>
        Public Property Document() As List(Of documentSetDocument)
            Get
                Return Me.documentField
            End Get
            Set(ByVal value As List(Of documentSetDocument))
                Me.documentField = value
            End Set
        End Property


    End Class

    <XmlType(AnonymousType:=True)>
    Public Class documentSetDocument

        Private dataFieldsField As List(Of documentSetDocumentField)
        ''' <summary>
        ''' XmlArrayItem wraps the list in a "datafields" element and gives each entry a "field"
        ''' child element. A DocumentSet can therefore nest document, then datafields, then field.
        ''' </summary>
        <XmlArrayItem("field", IsNullable:=False)>
        Public Property datafields() As List(Of documentSetDocumentField)
            Get
                Return Me.dataFieldsField
            End Get
            Set
                Me.dataFieldsField = Value
            End Set
        End Property
        Private attachmentsField As documentSetDocumentAttachments
        Public Property attachments() As documentSetDocumentAttachments
            Get
                Return Me.attachmentsField
            End Get
            Set
                Me.attachmentsField = Value
            End Set
        End Property

        ''' <summary>
        ''' Every document attribute is kept as a string, so the dates and codes pass through in
        ''' whatever form the XML holds, with no parsing.
        ''' </summary>
        Private documentidField As String
        <XmlAttribute()>
        Public Property documentid() As String
            Get
                Return Me.documentidField
            End Get
            Set
                Me.documentidField = Value
            End Set
        End Property

        Private createdateField As String
        <XmlAttribute()>
        Public Property createdate() As String
            Get
                Return Me.createdateField
            End Get
            Set
                Me.createdateField = Value
            End Set
        End Property

        Private modificationdateField As String
        <XmlAttribute()>
        Public Property modificationdate() As String
            Get
                Return Me.modificationdateField
            End Get
            Set
                Me.modificationdateField = Value
            End Set
        End Property


        Private documenttitleField As String
        ''' <summary>
        ''' This attribute is named documenttitle. At the multiimage level the matching attribute is
        ''' named title.
        ''' </summary>
        <XmlAttribute()>
        Public Property documenttitle() As String
            Get
                Return Me.documenttitleField
            End Get
            Set
                Me.documenttitleField = Value
            End Set
        End Property

        Private codeField As String
        <XmlAttribute()>
        Public Property code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = Value
            End Set
        End Property
        Private mimetypeField As String
        <XmlAttribute()>
        Public Property mimetype() As String
            Get
                Return Me.mimetypeField
            End Get
            Set
                Me.mimetypeField = Value
            End Set
        End Property

        ''' <summary>
        ''' The document has both a code and a documenttype attribute, and each is kept as a
        ''' separate string.
        ''' </summary>
        Private documenttypeField As String
        <XmlAttribute()>
        Public Property documenttype() As String
            Get
                Return Me.documenttypeField
            End Get
            Set
                Me.documenttypeField = Value
            End Set
        End Property


    End Class
    ''' <summary>
    ''' This wrapper is shared by documentSetDocument and ImageSet, and it holds a single multiimage
    ''' element.
    ''' </summary>
    <XmlType(AnonymousType:=True)>
    Public Class documentSetDocumentAttachments
        Private multiimageField As documentSetDocumentAttachmentsMultiimage
        Public Property multiimage() As documentSetDocumentAttachmentsMultiimage
            Get
                Return Me.multiimageField
            End Get
            Set
                Me.multiimageField = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Multiimage repeats some of the document-level attributes under its own names, such as title,
    ''' and lists its images.
    ''' </summary>
    <XmlType(AnonymousType:=True)>
    Public Class documentSetDocumentAttachmentsMultiimage
        Private imageField As List(Of documentSetDocumentAttachmentsMultiimageImage)
        ''' <summary>
        ''' Each "image" element directly under multiimage becomes one list entry, with no extra
        ''' wrapper element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("image")>
        Public Property image() As List(Of documentSetDocumentAttachmentsMultiimageImage)
            Get
                Return Me.imageField
            End Get
            Set
                Me.imageField = Value
            End Set
        End Property

        Private documentidField As String
        <XmlAttribute()>
        Public Property documentid() As String
            Get
                Return Me.documentidField
            End Get
            Set
                Me.documentidField = Value
            End Set
        End Property

        Private createdateField As String
        <XmlAttribute()>
        Public Property createdate() As String
            Get
                Return Me.createdateField
            End Get
            Set
                Me.createdateField = Value
            End Set
        End Property

        Private modificationdateField As String
        <XmlAttribute()>
        Public Property modificationdate() As String
            Get
                Return Me.modificationdateField
            End Get
            Set
                Me.modificationdateField = Value
            End Set
        End Property


        Private titleField As String
        <XmlAttribute()>
        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = Value
            End Set
        End Property

        Private codeField As String
        <XmlAttribute()>
        Public Property code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = Value
            End Set
        End Property


        Private mimetypeField As String
        <XmlAttribute()>
        Public Property mimetype() As String
            Get
                Return Me.mimetypeField
            End Get
            Set
                Me.mimetypeField = Value
            End Set
        End Property


    End Class

End Namespace
