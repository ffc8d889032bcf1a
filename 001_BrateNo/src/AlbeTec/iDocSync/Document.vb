' Defines the recorded-document model that XmlSerializer maps to and from XML. The scalar fields
' are carried as XML attributes holding raw text, so dates and amounts are stored exactly as they
' appear and never parsed here. Each child collection (parties, legals, related documents,
' assessors, collaterals, classes, images) is written as repeated sibling elements with no wrapper
' element. CustomFields and Fees are single nested elements. The four XmlIgnore properties at the
' end never touch the XML and only carry values that code sets in memory.
Imports System.Xml.Serialization

Namespace AlbeTec.iDocSync
''' <summary>
''' With no XmlRoot or XmlType attribute, this class is serialized as a root element named Document,
''' after the class name.
''' </summary>
Public Class Document
    ''' <summary>
    ''' Each list field backs a property marked XmlElement. On serialization, a Nothing list writes
    ''' no elements at all, the same output as an empty list.
    ''' </summary>
    Private _partiesField As System.Collections.Generic.List(Of DocumentParty)

    Private _legalsField As System.Collections.Generic.List(Of DocumentLegal)

    Private _relatedDocumentsField As System.Collections.Generic.List(Of DocumentRelatedDocument)

    Private _assessorsField As System.Collections.Generic.List(Of DocumentAssessor)

    Private _collateralsField As System.Collections.Generic.List(Of DocumentCollateral)

    ''' <summary>
    ''' Single nested object rather than a list, so at most one CustomFields element is produced.
    ''' </summary>
    Private _customFieldsField As DocumentCustomFields

    Private _classesField As System.Collections.Generic.List(Of DocumentClass)

    Private feesField As DocumentFees

    Private _imagesField As System.Collections.Generic.List(Of DocumentImage)

    ''' <summary>
    ''' Every scalar below is a String, so values such as record date, pages and mortgage amount
    ''' keep whatever text the XML held, including blanks or malformed dates.
    ''' </summary>
    Private numberField As String

    Private recordDateTimeField As String

    Private typeField As String

    Private pagesField As String

    Private departmentField As String

    Private releasedByField As String

    Private bookTypeField As String

    Private bookField As String

    Private pageField As String

    Private documentDateField As String

    Private returnToField As String

    Private returnAddress1Field As String

    Private returnAddress2Field As String

    Private returnCityField As String

    Private returnStateField As String

    Private returnZipField As String

    Private returnDateField As String

    Private validatedDateField As String

    Private notesField As String

    Private considerationField As String

    Private descriptionField As String

    Private fileNumberField As String

    Private restrictedField As String

    Private mortgageAmountField As String

    Private expirationDateField As String

    Private volCertField As String

    ''' <summary>
    ''' XmlElement on a list flattens it: two parties become two sibling &lt;Party&gt; elements
    ''' directly under Document, not a &lt;Parties&gt; wrapper holding &lt;DocumentParty&gt; items.
    ''' </summary>
    <XmlElement("Party")>
    Public Property Parties() As System.Collections.Generic.List(Of DocumentParty)
        Get
            ' Returns the stored list reference itself, so callers that add or remove items change
            ' this document's contents directly.
            Return Me._partiesField
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of DocumentParty))
            Me._partiesField = value
        End Set
    End Property

    <XmlElement("Legal")>
    Public Property Legals() As System.Collections.Generic.List(Of DocumentLegal)
        Get
            Return Me._legalsField
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of DocumentLegal))
            Me._legalsField = value
        End Set
    End Property

    <XmlElement("RelatedDocument")>
    Public Property RelatedDocuments() As System.Collections.Generic.List(Of DocumentRelatedDocument)
        Get
            Return Me._relatedDocumentsField
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of DocumentRelatedDocument))
            Me._relatedDocumentsField = value
        End Set
    End Property

    <XmlElement("Assessor")>
    Public Property Assessors() As System.Collections.Generic.List(Of DocumentAssessor)
        Get
            Return Me._assessorsField
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of DocumentAssessor))
            Me._assessorsField = value
        End Set
    End Property

    <XmlElement("Collateral")>
    Public Property Collaterals() As System.Collections.Generic.List(Of DocumentCollateral)
        Get
            Return Me._collateralsField
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of DocumentCollateral))
            Me._collateralsField = value
        End Set
    End Property

    ''' <summary>
    ''' With no attribute, this serializes as a child element named after the property,
    ''' CustomFields, with its GroupName and TabName as attributes on that element.
    ''' </summary>
    Public Property CustomFields() As DocumentCustomFields
        Get
            Return Me._customFieldsField
        End Get
        Set(ByVal value As DocumentCustomFields)
            Me._customFieldsField = value
        End Set
    End Property

    <XmlElement("Class")>
    Public Property Classes() As System.Collections.Generic.List(Of DocumentClass)
        Get
            Return Me._classesField
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of DocumentClass))
            Me._classesField = value
        End Set
    End Property

    ''' <summary>
    ''' Like CustomFields, this becomes one child element named Fees. Its backing field is the only
    ''' list or object field here without the leading underscore.
    ''' </summary>
    Public Property Fees() As DocumentFees
        Get
            Return Me.feesField
        End Get
        Set(ByVal value As DocumentFees)
            Me.feesField = value
        End Set
    End Property

    <XmlElement("Image")>
    Public Property Images() As System.Collections.Generic.List(Of DocumentImage)
        Get
            Return Me._imagesField
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of DocumentImage))
            Me._imagesField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlAttribute with no name makes the attribute name equal the property name, so this reads
    ''' and writes Number="...".
    ''' </summary>
    <XmlAttribute()>
    Public Property Number() As String
        Get
            Return Me.numberField
        End Get
        Set(ByVal value As String)
            Me.numberField = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text, unlike the Nullable(Of DateTime) RecordDateTime on
    ''' iDocEportTemporaryDocumentResult, so an unparseable value still round-trips unchanged.
    ''' </summary>
    <XmlAttribute()>
    Public Property RecordDateTime() As String
        Get
            Return Me.recordDateTimeField
        End Get
        Set(ByVal value As String)
            Me.recordDateTimeField = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property Type() As String
        Get
            Return Me.typeField
        End Get
        Set(ByVal value As String)
            Me.typeField = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property Pages() As String
        Get
            Return Me.pagesField
        End Get
        Set(ByVal value As String)
            Me.pagesField = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property Department() As String
        Get
            Return Me.departmentField
        End Get
        Set(ByVal value As String)
            Me.departmentField = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property ReleasedBy() As String
        Get
            Return Me.releasedByField
        End Get
        Set(ByVal value As String)
            Me.releasedByField = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property BookType() As String
        Get
            Return Me.bookTypeField
        End Get
        Set(ByVal value As String)
            Me.bookTypeField = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property Book() As String
        Get
            Return Me.bookField
        End Get
        Set(ByVal value As String)
            Me.bookField = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property Page() As String
        Get
            Return Me.pageField
        End Get
        Set(ByVal value As String)
            Me.pageField = value
        End Set
    End Property

    ''' <summary>
    ''' Its backing field is declared last, but attribute order has no meaning in XML, so this
    ''' position changes nothing in the output.
    ''' </summary>
    <XmlAttribute()>
    Public Property VolCert() As String
        Get
            Return Me.volCertField
        End Get
        Set(ByVal value As String)
            Me.volCertField = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property DocumentDate() As String
        Get
            Return Me.documentDateField
        End Get
        Set(ByVal value As String)
            Me.documentDateField = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property ReturnTo() As String
        Get
            Return Me.returnToField
        End Get
        Set(ByVal value As String)
            Me.returnToField = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property ReturnAddress1() As String
        Get
            Return Me.returnAddress1Field
        End Get
        Set(ByVal value As String)
            Me.returnAddress1Field = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property ReturnAddress2() As String
        Get
            Return Me.returnAddress2Field
        End Get
        Set(ByVal value As String)
            Me.returnAddress2Field = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property ReturnCity() As String
        Get
            Return Me.returnCityField
        End Get
        Set(ByVal value As String)
            Me.returnCityField = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property ReturnState() As String
        Get
            Return Me.returnStateField
        End Get
        Set(ByVal value As String)
            Me.returnStateField = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property ReturnZip() As String
        Get
            Return Me.returnZipField
        End Get
        Set(ByVal value As String)
            Me.returnZipField = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property ReturnDate() As String
        Get
            Return Me.returnDateField
        End Get
        Set(ByVal value As String)
            Me.returnDateField = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property ValidatedDate() As String
        Get
            Return Me.validatedDateField
        End Get
        Set(ByVal value As String)
            Me.validatedDateField = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property Notes() As String
        Get
            Return Me.notesField
        End Get
        Set(ByVal value As String)
            Me.notesField = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property Consideration() As String
        Get
            Return Me.considerationField
        End Get
        Set(ByVal value As String)
            Me.considerationField = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set(ByVal value As String)
            Me.descriptionField = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property FileNumber() As String
        Get
            Return Me.fileNumberField
        End Get
        Set(ByVal value As String)
            Me.fileNumberField = value
        End Set
    End Property

    ''' <summary>
    ''' A text attribute, separate from the XmlIgnore Boolean IsInstrumentRestricted below. Neither
    ''' value is derived from the other anywhere in this class.
    ''' </summary>
    <XmlAttribute()>
    Public Property Restricted() As String
        Get
            Return Me.restrictedField
        End Get
        Set(ByVal value As String)
            Me.restrictedField = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as text, so "1,250.00" and "1250" are both kept verbatim. Any arithmetic needs a
    ''' conversion first.
    ''' </summary>
    <XmlAttribute()>
    Public Property MortgageAmount() As String
        Get
            Return Me.mortgageAmountField
        End Get
        Set(ByVal value As String)
            Me.mortgageAmountField = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property ExpirationDate() As String
        Get
            Return Me.expirationDateField
        End Get
        Set(ByVal value As String)
            Me.expirationDateField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore members are neither written nor read. After deserialization they hold their
    ''' defaults (0, Nothing, False) until code assigns them.
    ''' </summary>
    <XmlIgnore()>
    Public Property InstrumentId As Integer

    <XmlIgnore()>
    Public Property InstrumentName As String
    <XmlIgnore()>
    Public Property IsInstrumentRestricted As Boolean
    <XmlIgnore()>
    Public Property DocumentId As Integer
End Class
End Namespace
