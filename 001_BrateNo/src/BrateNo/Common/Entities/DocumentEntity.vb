' Holds the data of one recorded document as plain auto-implemented properties with no logic of
' their own. The data covers identifiers, dates, the return-mailing address, amounts, notes, audit
' stamps and child collections. The constructor writes the auto-property backing fields directly,
' so every String property except DocumentNumberPadded starts as an empty string rather than
' Nothing. Nullable values, the Integer IDs and all list properties keep their language defaults
' until a caller assigns them.
Namespace BrateNo.Common.Entities
    Public Class DocumentEntity

        ''' <summary>
        ''' Each _Name written here is the backing field the compiler generates for the
        ''' auto-property Name, so a new instance can have Length or Trim called on these strings
        ''' without a Nothing check.
        ''' </summary>
        Sub New()
            _DocumentNumber = String.Empty
            _ReceivedFrom = String.Empty
            _ReturnToSelectionName = String.Empty
            _ReturnTo = String.Empty
            _ReturnAddressLine1 = String.Empty
            _ReturnAddressLine2 = String.Empty
            _ReturnCity = String.Empty
            _ReturnState = String.Empty
            _ReturnZip = String.Empty
            _Notes = String.Empty
            _InternalNotes = String.Empty
            _UCCDescription = String.Empty
            _ReleasedBy = String.Empty
            _FileNumber = String.Empty
            _TitleNumber = String.Empty
            _Source = String.Empty
            _ReturnMethod = String.Empty
            ' Boolean already defaults to False, so this only makes the starting value explicit.
            _WasCreatedFromHelperImage = False
        End Sub

        ''' <summary>
        ''' None of the List properties are created by the constructor, so each is Nothing on a new
        ''' instance and must be assigned before Add or a For Each.
        ''' </summary>
        Public Property Collaterals As List(Of CollateralEntity)
        ''' <summary>
        ''' DocumentId and ReceiptId are plain Integer and read 0 when unset, while the nullable
        ''' members use Nothing to tell "not set" apart from 0, False or a real date.
        ''' </summary>
        Public Property DocumentId As Integer
        Public Property DocumentNumber As String
        Public Property DepartmentId As Integer?
        Public Property DocumentDate As Date?
        Public Property DateRecorded As Date?
        Public Property CustomerId As Integer?
        Public Property ReceiptId As Integer
        Public Property ReceivedFrom As String
        Public Property ReceivedDate As Date?
        Public Property ReturnToSelectionName As String
        Public Property ReturnTo As String
        Public Property ReturnAddressLine1 As String
        Public Property ReturnAddressLine2 As String
        Public Property ReturnCity As String
        Public Property ReturnState As String
        Public Property ReturnZip As String
        Public Property DateReturned As Date?
        Public Property Pages As Integer?
        Public Property PaidAmount As Decimal?
        Public Property Notes As String
        Public Property InternalNotes As String
        Public Property Consideration As Decimal?
        Public Property UCCDescription As String
        Public Property ReleasedBy As String
        Public Property FileNumber As String
        Public Property Exempt As Boolean?
        Public Property Charged As Boolean?
        Public Property TitleNumber As String
        Public Property CreateDateTime As Date?
        Public Property CreatorId As Integer?
        Public Property LastModifiedDateTime As Date?
        Public Property LastModificationId As Integer?
        Public Property ValidatedDate As Date?
        Public Property PrintReturnLabel As Boolean?
        Public Property IsERecorded As Boolean?
        Public Property EVendorId As Integer?
        ''' <summary>
        ''' The constructor leaves DocumentNumberPadded at Nothing, unlike the other String
        ''' properties.
        ''' </summary>
        Public Property DocumentNumberPadded As String
        Public Property ExpirationDate As Date?
        Public Property MortgageAmount As Decimal?
        Public Property DocumentInstruments As List(Of DocumentInstrumentEntity)
        Public Property AssessorNumbers As List(Of AssessorNumberEntity)
        Public Property DocumentClasses As List(Of DocumentClassEntity)
        Public Property Source As String
        Public Property ReturnMethod As String
        Public Property Legals As List(Of LegalEntity)
        Public Property Parties As List(Of PartyEntity)
        Public Property Images As List(Of ImageEntity)
        Public Property WasCreatedFromHelperImage As Boolean

    End Class
End Namespace
