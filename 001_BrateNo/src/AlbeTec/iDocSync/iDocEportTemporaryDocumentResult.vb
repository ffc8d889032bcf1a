' Mirrors Document's element and attribute names but uses typed members: dates are Nullable(Of
' DateTime), Restricted is Boolean, and collections are exposed as IEnumerable. Its ignored
' members add field-group and tab data alongside the instrument and document keys. The same XML
' names mean a given element or attribute lines up with its Document counterpart, while values
' here are typed instead of raw text.
Imports System.Xml.Serialization

Namespace AlbeTec.iDocSync
Public Class iDocEportTemporaryDocumentResult

    ''' <summary>
    ''' Declared as IEnumerable rather than List, so consumers can enumerate these sequences but
    ''' cannot add to them through this type.
    ''' </summary>
    <XmlElement("Party")>
    Public Property Parties As System.Collections.Generic.IEnumerable(Of DocumentParty)

    <XmlElement("Legal")>
    Public Property Legals As System.Collections.Generic.IEnumerable(Of DocumentLegal)

    <XmlElement("RelatedDocument")>
    Public Property RelatedDocuments As System.Collections.Generic.IEnumerable(Of DocumentRelatedDocument)

    <XmlElement("Assessor")>
    Public Property Assessors As System.Collections.Generic.IEnumerable(Of DocumentAssessor)

    <XmlElement("Collateral")>
    Public Property Collaterals As System.Collections.Generic.IEnumerable(Of DocumentCollateral)

    Public Property CustomFields As DocumentCustomFields

    <XmlElement("Class")>
    Public Property Classes As System.Collections.Generic.IEnumerable(Of DocumentClass)

    Public Property Fees As DocumentFees

    <XmlElement("Image")>
    Public Property Images As System.Collections.Generic.IEnumerable(Of DocumentImage)

    <XmlAttribute()>
    Public Property Number As String

    ''' <summary>
    ''' Nullable, so an absent date is Nothing, not a default DateTime, unlike Document where it is
    ''' simply a missing string.
    ''' </summary>
    <XmlAttribute()>
    Public Property RecordDateTime As Nullable(Of DateTime)

    <XmlAttribute()>
    Public Property Type As String

    <XmlAttribute()>
    Public Property Pages As String

    <XmlAttribute()>
    Public Property Department As String

    <XmlAttribute()>
    Public Property ReleasedBy As String

    <XmlAttribute()>
    Public Property BookType As String

    <XmlAttribute()>
    Public Property Book As String

    <XmlAttribute()>
    Public Property Page As String

    <XmlAttribute()>
    Public Property VolCert As String

    <XmlAttribute()>
    Public Property DocumentDate As Nullable(Of DateTime)

    <XmlAttribute()>
    Public Property ReturnTo As String

    <XmlAttribute()>
    Public Property ReturnAddress1 As String

    <XmlAttribute()>
    Public Property ReturnAddress2 As String

    <XmlAttribute()>
    Public Property ReturnCity As String

    <XmlAttribute()>
    Public Property ReturnState As String

    <XmlAttribute()>
    Public Property ReturnZip As String

    <XmlAttribute()>
    Public Property ReturnDate As Nullable(Of DateTime)

    <XmlAttribute()>
    Public Property ValidatedDate As Nullable(Of DateTime)

    <XmlAttribute()>
    Public Property Notes As String
    <XmlAttribute()>
    Public Property Consideration As String

    <XmlAttribute()>
    Public Property Description As String
    <XmlAttribute()>
    Public Property FileNumber As String
    ''' <summary>
    ''' A plain Boolean, where Document keeps Restricted as text. Moving between the two needs an
    ''' explicit conversion.
    ''' </summary>
    <XmlAttribute()>
    Public Property Restricted As Boolean
    <XmlAttribute()>
    Public Property MortgageAmount As String
    <XmlAttribute()>
    Public Property ExpirationDate As Nullable(Of DateTime)

    <XmlIgnore()>
    Public Property InstrumentId As Integer

    <XmlIgnore()>
    Public Property InstrumentName As String
    <XmlIgnore()>
    Public Property IsInstrumentRestricted As Boolean

    <XmlIgnore()>
    Public Property DocumentId As Integer

    ''' <summary>
    ''' These three ignored members never reach the XML. TabName here is separate from the TabName
    ''' attribute that CustomFields writes.
    ''' </summary>
    <XmlIgnore()>
    Public Property FieldGroupID As Integer

    <XmlIgnore()>
    Public Property FieldGroupName As String

    <XmlIgnore()>
    Public Property TabName As String

End Class
End Namespace
