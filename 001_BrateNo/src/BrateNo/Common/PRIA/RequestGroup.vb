' Defines the object model that XmlSerializer maps to and from one document entry of a request
' package. The root class holds lists of grantors, grantees and embedded files, single property,
' parties, consideration and recording parts, an array of fee inputs, and several string
' attributes. Every class is only private backing fields behind public read/write properties with
' no logic. All XML shape therefore comes from the serialization attributes, which decide whether
' a member becomes a child element, an attribute, a wrapped array or element text. Callers build
' or read the graph by assigning properties, and the serializer walks it from the document object
' down through the nested classes.
Imports System.Xml.Serialization

Namespace BrateNo.Common.PRIA
    ''' <summary>
    ''' AnonymousType:=True makes the serializer treat this type as declared inline in its parent
    ''' element rather than as a named schema type, so the long class name never appears in the XML;
    ''' the element name comes from the parent property that holds it.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENT

        ''' <summary>
        ''' Backing fields are private, so XmlSerializer ignores them and works only through the
        ''' public properties. Every field starts as Nothing and no list is created here, so code
        ''' that adds to GRANTOR, GRANTEE or EMBEDDED_FILE on a new instance must assign a list
        ''' first or Add will throw.
        ''' </summary>
        Private _GRANTOR As System.Collections.Generic.List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTGRANTOR)

        Private _GRANTEE As System.Collections.Generic.List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTGRANTEE)

        Private _PROPERTY As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_MELRIBEXPERTY

        Private _PARTIES As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTPARTIES

        Private _MORTGAGE_CONSIDERATION As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTMORTGAGE_CONSIDERATION

        Private _CONSIDERATION As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTCONSIDERATION

        ''' <summary>
        ''' FEEINPUTS is an array, not a List like the other collections, so adding one fee means
        ''' building and assigning a new, longer array.
        ''' </summary>
        Private _FEEINPUTS As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTFEEINPUT()

        Private _RECORDABLE_DOCUMENT As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTRECORDABLE_DOCUMENT

        Private _RECORDING_ENDORSEMENT As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTRECORDING_ENDORSEMENT

        Private _EMBEDDED_FILE As System.Collections.Generic.List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTEMBEDDED_FILE)

        ''' <summary>
        ''' These seven string fields back attributes of the document element; none of them is
        ''' parsed or checked, so any text round-trips unchanged.
        ''' </summary>
        Private _RecordableDocumentSequenceIdentifier As String

        Private _RecordableDocumentType As String

        Private __Code As String

        Private __UniqueIdentifier As String

        Private __ContactType As String

        Private __ContactValue As String

        Private __CertifiedCopy As String

        ''' <summary>
        ''' XmlElementAttribute on a list flattens it: each grantor is written as its own GRANTOR
        ''' element directly under the document element with no wrapping container, so two grantors
        ''' give two sibling GRANTOR elements, and reading collects them back in document order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("GRANTOR")>
        Public Property GRANTOR() As System.Collections.Generic.List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTGRANTOR)
            Get
                Return Me._GRANTOR
            End Get
            Set
                Me._GRANTOR = value
            End Set
        End Property

        ''' <summary>
        ''' Same flattening as GRANTOR: each list item is one GRANTEE element placed straight under
        ''' the document element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("GRANTEE")>
        Public Property GRANTEE() As System.Collections.Generic.List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTGRANTEE)
            Get
                Return Me._GRANTEE
            End Get
            Set
                Me._GRANTEE = value
            End Set
        End Property

        ''' <summary>
        ''' With no serialization attribute the property maps to a child element named after it; the
        ''' square brackets only escape the Visual Basic keyword, so the XML element is PROPERTY.
        ''' The type name is used as it stands.
        ''' </summary>
        Public Property [PROPERTY]() As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_MELRIBEXPERTY
            Get
                Return Me._PROPERTY
            End Get
            Set
                Me._PROPERTY = value
            End Set
        End Property

        ''' <summary>
        ''' PARTIES and the four single-object properties after it each map to one child element of
        ''' the same name; a Nothing value is left out of the output instead of being written as an
        ''' empty element.
        ''' </summary>
        Public Property PARTIES() As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTPARTIES
            Get
                Return Me._PARTIES
            End Get
            Set
                Me._PARTIES = value
            End Set
        End Property

        Public Property MORTGAGE_CONSIDERATION() As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTMORTGAGE_CONSIDERATION
            Get
                Return Me._MORTGAGE_CONSIDERATION
            End Get
            Set
                Me._MORTGAGE_CONSIDERATION = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing here links CONSIDERATION to MORTGAGE_CONSIDERATION; either, both or neither may
        ''' be set, and each is written whenever it is not Nothing.
        ''' </summary>
        Public Property CONSIDERATION() As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTCONSIDERATION
            Get
                Return Me._CONSIDERATION
            End Get
            Set
                Me._CONSIDERATION = value
            End Set
        End Property

        ''' <summary>
        ''' XmlArrayItemAttribute makes FEEINPUTS a wrapper element with one FEEINPUT child per
        ''' entry, unlike the flattened lists. An array of three fees gives a FEEINPUTS element
        ''' holding three FEEINPUT elements. IsNullable:=False means Nothing entries inside the
        ''' array are skipped rather than written as nil elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("FEEINPUT", IsNullable:=False)>
        Public Property FEEINPUTS() As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTFEEINPUT()
            Get
                Return Me._FEEINPUTS
            End Get
            Set
                Me._FEEINPUTS = value
            End Set
        End Property

        Public Property RECORDABLE_DOCUMENT() As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTRECORDABLE_DOCUMENT
            Get
                Return Me._RECORDABLE_DOCUMENT
            End Get
            Set
                Me._RECORDABLE_DOCUMENT = value
            End Set
        End Property

        Public Property RECORDING_ENDORSEMENT() As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTRECORDING_ENDORSEMENT
            Get
                Return Me._RECORDING_ENDORSEMENT
            End Get
            Set
                Me._RECORDING_ENDORSEMENT = value
            End Set
        End Property

        ''' <summary>
        ''' Flattened like GRANTOR: each embedded file is a separate EMBEDDED_FILE element under the
        ''' document element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("EMBEDDED_FILE")>
        Public Property EMBEDDED_FILE() As System.Collections.Generic.List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTEMBEDDED_FILE)
            Get
                Return Me._EMBEDDED_FILE
            End Get
            Set
                Me._EMBEDDED_FILE = value
            End Set
        End Property

        ''' <summary>
        ''' XmlAttributeAttribute with no name takes the property name verbatim, so this becomes a
        ''' RecordableDocumentSequenceIdentifier attribute on the document element; a Nothing value
        ''' writes no attribute at all.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property RecordableDocumentSequenceIdentifier() As String
            Get
                Return Me._RecordableDocumentSequenceIdentifier
            End Get
            Set
                Me._RecordableDocumentSequenceIdentifier = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property RecordableDocumentType() As String
            Get
                Return Me._RecordableDocumentType
            End Get
            Set
                Me._RecordableDocumentType = value
            End Set
        End Property

        ''' <summary>
        ''' Because the attribute name is taken from the property name, the leading underscore is
        ''' part of the XML: this reads and writes an attribute literally named _Code, not Code.
        ''' Renaming the property changes the output and stops existing XML from filling it on read.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _Code() As String
            Get
                Return Me.__Code
            End Get
            Set
                Me.__Code = value
            End Set
        End Property

        ''' <summary>
        ''' As with _Code, the attributes _UniqueIdentifier, _ContactType, _ContactValue and
        ''' _CertifiedCopy keep their leading underscore in the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _UniqueIdentifier() As String
            Get
                Return Me.__UniqueIdentifier
            End Get
            Set
                Me.__UniqueIdentifier = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _ContactType() As String
            Get
                Return Me.__ContactType
            End Get
            Set
                Me.__ContactType = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _ContactValue() As String
            Get
                Return Me.__ContactValue
            End Get
            Set
                Me.__ContactValue = value
            End Set
        End Property

        ''' <summary>
        ''' _CertifiedCopy is held as a string rather than a Boolean, so whatever text the attribute
        ''' carries is kept as is and no value check happens in this class.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _CertifiedCopy() As String
            Get
                Return Me.__CertifiedCopy
            End Get
            Set
                Me.__CertifiedCopy = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One entry of the document's EMBEDDED_FILE list: its file metadata travels as attributes on
    ''' the EMBEDDED_FILE element, and its content sits in one or more flattened DOCUMENT child
    ''' elements.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTEMBEDDED_FILE

        ''' <summary>
        ''' Starts as Nothing like the other lists, so it must be assigned before items are added.
        ''' </summary>
        Private _DOCUMENT As System.Collections.Generic.List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTEMBEDDED_FILEDOCUMENT)

        Private _EmbeddedFileName As String

        Private _EmbeddedFileType As String

        Private _EmbeddedFileVersion As String

        Private _FileDescription As String

        Private _FileEncodingType As String

        Private _MIMEType As String

        Private __ID As String

        ''' <summary>
        ''' Each DOCUMENT element under an embedded file becomes one list item, kept in the order
        ''' the elements appear; there is no DOCUMENTS wrapper element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DOCUMENT")>
        Public Property DOCUMENT() As System.Collections.Generic.List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTEMBEDDED_FILEDOCUMENT)
            Get
                Return Me._DOCUMENT
            End Get
            Set
                Me._DOCUMENT = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property EmbeddedFileName() As String
            Get
                Return Me._EmbeddedFileName
            End Get
            Set
                Me._EmbeddedFileName = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property EmbeddedFileType() As String
            Get
                Return Me._EmbeddedFileType
            End Get
            Set
                Me._EmbeddedFileType = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property EmbeddedFileVersion() As String
            Get
                Return Me._EmbeddedFileVersion
            End Get
            Set
                Me._EmbeddedFileVersion = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property FileDescription() As String
            Get
                Return Me._FileDescription
            End Get
            Set
                Me._FileDescription = value
            End Set
        End Property

        ''' <summary>
        ''' FileEncodingType and MIMEType only carry text; these classes do no decoding of the
        ''' DOCUMENT content, so any decoding the encoding type calls for is up to the callers.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property FileEncodingType() As String
            Get
                Return Me._FileEncodingType
            End Get
            Set
                Me._FileEncodingType = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property MIMEType() As String
            Get
                Return Me._MIMEType
            End Get
            Set
                Me._MIMEType = value
            End Set
        End Property

        ''' <summary>
        ''' Written as an attribute literally named _ID, underscore included.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _ID() As String
            Get
                Return Me.__ID
            End Get
            Set
                Me.__ID = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Content of one DOCUMENT element: a single attribute plus the element's own text.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTEMBEDDED_FILEDOCUMENT

        Private __DocumentNonRecordableIndicator As String

        Private _Value As String

        ''' <summary>
        ''' Serialized as an attribute named _DocumentNonRecordableIndicator, underscore kept; it is
        ''' a plain string with no parsing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _DocumentNonRecordableIndicator() As String
            Get
                Return Me.__DocumentNonRecordableIndicator
            End Get
            Set
                Me.__DocumentNonRecordableIndicator = value
            End Set
        End Property

        ''' <summary>
        ''' XmlTextAttribute maps Value to the text content of the DOCUMENT element itself rather
        ''' than to a child element, so the whole content is held in memory as one string.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()>
        Public Property Value() As String
            Get
                Return Me._Value
            End Get
            Set
                Me._Value = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One fee as a name and value pair, written as the _Name and _Value attributes of a FEEINPUT
    ''' element inside the FEEINPUTS wrapper; both are strings, so no numeric parsing or range check
    ''' happens here.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTFEEINPUT

        Private __Name As String

        Private __Value As String

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _Name() As String
            Get
                Return Me.__Name
            End Get
            Set
                Me.__Name = value
            End Set
        End Property

        ''' <summary>
        ''' This _Value is an attribute named _Value and has nothing to do with the XmlText Value
        ''' property of the DOCUMENT content class.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _Value() As String
            Get
                Return Me.__Value
            End Get
            Set
                Me.__Value = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One grantee as a flat set of name and address attributes on a GRANTEE element, with no child
    ''' elements; every value is a string and none is required or validated here.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTGRANTEE

        Private __City As String

        Private __FirstName As String

        Private __LastName As String

        Private __MiddleName As String

        Private __NameSuffix As String

        Private __PostalCode As String

        Private __State As String

        Private __StreetAddress As String

        Private __StreetAddress2 As String

        Private __UnparsedName As String

        ''' <summary>
        ''' Like all the grantee and grantor parts, _City is written under its property name with
        ''' the leading underscore, and a Nothing value writes no attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _City() As String
            Get
                Return Me.__City
            End Get
            Set
                Me.__City = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _FirstName() As String
            Get
                Return Me.__FirstName
            End Get
            Set
                Me.__FirstName = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _LastName() As String
            Get
                Return Me.__LastName
            End Get
            Set
                Me.__LastName = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _MiddleName() As String
            Get
                Return Me.__MiddleName
            End Get
            Set
                Me.__MiddleName = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _NameSuffix() As String
            Get
                Return Me.__NameSuffix
            End Get
            Set
                Me.__NameSuffix = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _PostalCode() As String
            Get
                Return Me.__PostalCode
            End Get
            Set
                Me.__PostalCode = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _State() As String
            Get
                Return Me.__State
            End Get
            Set
                Me.__State = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _StreetAddress() As String
            Get
                Return Me.__StreetAddress
            End Get
            Set
                Me.__StreetAddress = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _StreetAddress2() As String
            Get
                Return Me.__StreetAddress2
            End Get
            Set
                Me.__StreetAddress2 = value
            End Set
        End Property

        ''' <summary>
        ''' _UnparsedName sits beside the split name parts; the class never derives one from the
        ''' other, so callers that set one form must fill the other themselves if both are wanted.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _UnparsedName() As String
            Get
                Return Me.__UnparsedName
            End Get
            Set
                Me.__UnparsedName = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A grantor has the same attributes as a grantee plus NonPersonEntityIndicator; the two
    ''' classes share no base type, so a change to one set of address or name fields must be copied
    ''' to the other by hand.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTGRANTOR

        Private __City As String

        Private __FirstName As String

        Private __LastName As String

        Private __MiddleName As String

        Private __NameSuffix As String

        ''' <summary>
        ''' Unlike the other grantor fields this one has a single underscore and its property none,
        ''' so the XML attribute is NonPersonEntityIndicator with no leading underscore.
        ''' </summary>
        Private _NonPersonEntityIndicator As String

        Private __PostalCode As String

        Private __State As String

        Private __StreetAddress As String

        Private __StreetAddress2 As String

        Private __UnparsedName As String

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _City() As String
            Get
                Return Me.__City
            End Get
            Set
                Me.__City = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _FirstName() As String
            Get
                Return Me.__FirstName
            End Get
            Set
                Me.__FirstName = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _LastName() As String
            Get
                Return Me.__LastName
            End Get
            Set
                Me.__LastName = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _MiddleName() As String
            Get
                Return Me.__MiddleName
            End Get
            Set
                Me.__MiddleName = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _NameSuffix() As String
            Get
                Return Me.__NameSuffix
            End Get
            Set
                Me.__NameSuffix = value
            End Set
        End Property

        ''' <summary>
        ''' Held as a string, so the attribute text is kept as given and is not turned into a
        ''' Boolean.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property NonPersonEntityIndicator() As String
            Get
                Return Me._NonPersonEntityIndicator
            End Get
            Set
                Me._NonPersonEntityIndicator = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _PostalCode() As String
            Get
                Return Me.__PostalCode
            End Get
            Set
                Me.__PostalCode = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _State() As String
            Get
                Return Me.__State
            End Get
            Set
                Me.__State = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _StreetAddress() As String
            Get
                Return Me.__StreetAddress
            End Get
            Set
                Me.__StreetAddress = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _StreetAddress2() As String
            Get
                Return Me.__StreetAddress2
            End Get
            Set
                Me.__StreetAddress2 = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _UnparsedName() As String
            Get
                Return Me.__UnparsedName
            End Get
            Set
                Me.__UnparsedName = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds the return-to and prepared-by parties as child elements of PARTIES plus an _ID
    ''' attribute on the PARTIES element.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTPARTIES

        ''' <summary>
        ''' Both party fields start as Nothing; an unset party is omitted from the output.
        ''' </summary>
        Private __RETURN_TO_PARTY As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTPARTIES_RETURN_TO_PARTY

        Private __PREPARED_BY_PARTY As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTPARTIES_PREPARED_BY_PARTY

        Private __ID As String

        ''' <summary>
        ''' With no serialization attribute the element name is the property name with its leading
        ''' underscore, so the child elements are _RETURN_TO_PARTY and _PREPARED_BY_PARTY; renaming
        ''' either property changes the XML.
        ''' </summary>
        Public Property _RETURN_TO_PARTY() As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTPARTIES_RETURN_TO_PARTY
            Get
                Return Me.__RETURN_TO_PARTY
            End Get
            Set
                Me.__RETURN_TO_PARTY = value
            End Set
        End Property

        Public Property _PREPARED_BY_PARTY() As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTPARTIES_PREPARED_BY_PARTY
            Get
                Return Me.__PREPARED_BY_PARTY
            End Get
            Set
                Me.__PREPARED_BY_PARTY = value
            End Set
        End Property

        ''' <summary>
        ''' Written as an attribute named _ID on the PARTIES element, separate from the _ID
        ''' attribute of an embedded file.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property _ID() As String
            Get
                Return Me.__ID
            End Get
            Set
                Me.__ID = value
            End Set
        End Property
    End Class
End Namespace
