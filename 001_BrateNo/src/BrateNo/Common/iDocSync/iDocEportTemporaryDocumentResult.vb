' Maps a temporary document result to XML. Repeated child elements hold parties, legals, related
' documents, assessors, collaterals, classes and images. Custom fields and fees are nested
' elements, and scalar document data is stored as attributes. Properties marked XmlIgnore are
' skipped by XmlSerializer, so those values never travel through XML.
Imports BrateNo.Common.iDocSync
Imports System.Xml.Serialization
Namespace BrateNo.Common.iDocSync
Public Class iDocEportTemporaryDocumentResult
    <XmlElement(ElementName:="Party")> Public Property Parties As IEnumerable(Of DocumentParty)
    <XmlElement(ElementName:="Legal")> Public Property Legals As IEnumerable(Of DocumentLegal)
    <XmlElement(ElementName:="RelatedDocument")> Public Property RelatedDocuments As IEnumerable(Of DocumentRelatedDocument)
    <XmlElement(ElementName:="Assessor")> Public Property Assessors As IEnumerable(Of DocumentAssessor)
    <XmlElement(ElementName:="Collateral")> Public Property Collaterals As IEnumerable(Of DocumentCollateral)
    ''' <summary>
    ''' CustomFields and Fees have no XmlElement attribute, so each maps to a child element named
    ''' after its property.
    ''' </summary>
    Public Property CustomFields As DocumentCustomFields
    <XmlElement(ElementName:="Class")> Public Property Classes As IEnumerable(Of DocumentClass)
    Public Property Fees As DocumentFees
    <XmlElement(ElementName:="Image")> Public Property Images As IEnumerable(Of DocumentImage)
    ''' <summary>
    ''' An XmlAttribute with no name takes the property name, so this property is written as
    ''' Number="...".
    ''' </summary>
    <XmlAttribute> Public Property Number As String
    <XmlAttribute> Public Property RecordDateTime As Date?
    <XmlAttribute> Public Property Type As String
    ''' <summary>
    ''' Pages, Book, Page, Consideration and MortgageAmount are strings, so their values are kept as
    ''' written and never parsed as numbers.
    ''' </summary>
    <XmlAttribute> Public Property Pages As String
    <XmlAttribute> Public Property Department As String
    <XmlAttribute> Public Property ReleasedBy As String
    <XmlAttribute> Public Property BookType As String
    <XmlAttribute> Public Property Book As String
    <XmlAttribute> Public Property Page As String
    <XmlAttribute> Public Property VolCert As String
    <XmlAttribute> Public Property DocumentDate As Date?
    <XmlAttribute> Public Property ReturnTo As String
    <XmlAttribute> Public Property ReturnAddress1 As String
    <XmlAttribute> Public Property ReturnAddress2 As String
    <XmlAttribute> Public Property ReturnCity As String
    <XmlAttribute> Public Property ReturnState As String
    <XmlAttribute> Public Property ReturnZip As String
    <XmlAttribute> Public Property ReturnDate As Date?
    <XmlAttribute> Public Property ValidatedDate As Date?
    <XmlAttribute> Public Property Notes As String
    <XmlAttribute> Public Property Consideration As String

    <XmlAttribute> Public Property Description As String
    <XmlAttribute> Public Property FileNumber As String
    ''' <summary>
    ''' Restricted is a non-nullable Boolean, so it is always written as "true" or "false". It reads
    ''' as False when the attribute is absent.
    ''' </summary>
    <XmlAttribute> Public Property Restricted As Boolean
    <XmlAttribute> Public Property MortgageAmount As String
    <XmlAttribute> Public Property ExpirationDate As Date?
    ''' <summary>
    ''' These values stay at their defaults (0, Nothing or False) after deserialization unless they
    ''' are set in code.
    ''' </summary>
    <XmlIgnore> Public Property InstrumentId As Integer
    <XmlIgnore> Public Property InstrumentName As String
    <XmlIgnore> Public Property IsInstrumentRestricted As Boolean
    <XmlIgnore> Public Property DocumentId As Integer
    <XmlIgnore> Public Property FieldGroupID As Integer
    <XmlIgnore> Public Property FieldGroupName As String
    <XmlIgnore> Public Property TabName As String
End Class
End Namespace
