' Serializable data objects describing a recorded document and its per-document detail rows, with
' no behavior of their own. DocumentEntity carries the header fields plus child lists, and each
' child class points back to its document through a nullable DocumentId.
Namespace BrateNo.Common.Entities.iDocCounty


    <Serializable()> _
    Public Class DocumentEntity
        ''' <summary>
        ''' The list properties are not initialized, so each is Nothing until a caller assigns it;
        ''' check before iterating or adding.
        ''' </summary>
        Public Property AssessorNumbers As List(Of AssessorNumberEntity)
        Public Property Collaterals As List(Of CollateralEntity)
        Public Property CustomFields As List(Of CustomFieldEntity)
        Public Property DocumentClasses As List(Of DocumentClassEntity)
        Public Property RelatedDocuments As List(Of RelatedDocumentEntity)
        Public Property Legals As List(Of LegalEntity)
        Public Property Parties As List(Of PartyEntity)
        Public Property DocumentId As Integer
        Public Property MelriBexDocumentId As Integer?
        Public Property DocumentNumber As String
        Public Property RecordDateTime As DateTime?
        Public Property DocumentDate As DateTime?
        Public Property Instrument As String
        Public Property Book As String
        Public Property Page As String
        ''' <summary>
        ''' Pages is a non-nullable Integer, so an unset value reads as 0 rather than Nothing.
        ''' </summary>
        Public Property Pages As Integer
        Public Property BookType As String
        Public Property Notes As String
        Public Property ReturnName As String
        Public Property ReturnAddressLine1 As String
        Public Property ReturnAddressLine2 As String
        Public Property ReturnCity As String
        Public Property ReturnState As String
        Public Property ReturnZip As String
        Public Property ReturnDate As DateTime?
        Public Property ValidatedDate As DateTime?
        Public Property Department As String
        Public Property FileNumber As String
        ''' <summary>
        ''' Money fields are Decimal?, so an absent amount stays Nothing, distinct from a recorded
        ''' zero.
        ''' </summary>
        Public Property Consideration As Decimal?
        Public Property Description As String
        Public Property TotalFees As Decimal?
        Public Property ReleasedBy As String
        Public Property MortgageAmount As Decimal?
        Public Property ExpirationDate As DateTime?
        Public Property VolCert As String
        Public Property LastModifiedDate As DateTime?
        Public Property IsProtectedDocument As Boolean
    End Class
    <Serializable()> _
    Public Class DocumentClassEntity
        Public Property DocClassId As Integer
        ''' <summary>
        ''' Nullable, so a class row can exist before its document has an id.
        ''' </summary>
        Public Property DocumentId As Integer?
        Public Property ClassName As String
    End Class
    <Serializable()> _
    Public Class CustomFieldEntity
        Public Property CustomFieldId As Integer
        Public Property DocumentId As Integer?
        Public Property FieldName As String
        Public Property FieldValue As String
    End Class
    ''' <summary>
    ''' Same shape as the CollateralEntity in BrateNo.Common.Entities but with Vin cased
    ''' differently; files importing both namespaces must qualify the name.
    ''' </summary>
    <Serializable()> _
    Public Class CollateralEntity
        Public Property CollateralId As Integer
        Public Property DocumentId As Integer?
        Public Property Year As String
        Public Property Make As String
        Public Property Vin As String
        Public Property Notes As String
    End Class

End Namespace
