' Holds data without logic in two classes. One is a flat row of fields describing a recorded
' document; the members that carry Implements clauses satisfy IDocumentSearchResult, so code
' written against that interface sees only that part of the row. The other carries the outcome of
' validating an email of images as two option flags and lists of messages.
Imports BrateNo.Common.Interfaces

Namespace BrateNo.Common.POCO
''' <summary>
''' The properties without Implements clauses are reachable only through this concrete type, not
''' through IDocumentSearchResult.
''' </summary>
Public Class DocumentsGridDocumentQueryableItem
    Implements IDocumentSearchResult

    Public Property AbstractNumber As Integer
    Public Property Block As String
    Public Property CityName As String
    Public Property Consideration As Decimal
    ''' <summary>
    ''' The nullable dates in this class (DateReturned, DocumentDate, ExpirationDate, RecordedDate,
    ''' ValidationDate) hold Nothing when no date is set, so read them with HasValue or
    ''' GetValueOrDefault.
    ''' </summary>
    Public Property DateReturned As Date?
    Public Property DepartmentName As String
    Public Property DocumentDate As Date?
    Public Property DocumentNotes As String
    Public Property EVendorName As String
    Public Property ExpirationDate As Date?
    Public Property Grantee As String
    Public Property Grantor As String
    Public Property InstrumentName As String
    Public Property InternalNotes As String
    Public Property IsERecorded As Boolean
    Public Property Legal As String
    Public Property LegalNotes As String
    Public Property LegalCustom1 As String
    Public Property LegalCustom2 As String
    Public Property LegalCustom3 As String
    Public Property Lot As String
    Public Property MortgageAmount As Decimal
    Public Property NumberOfPages As Integer
    Public Property Range As String
    ''' <summary>
    ''' This is a String, separate from the nullable RecordedDate, so no date parsing happens here.
    ''' </summary>
    Public Property RecordTime As String
    Public Property ReleasedBy As String
    Public Property Section As String
    Public Property SubdivisionName As String
    Public Property SurveyName As String
    Public Property SubmittedBy As String
    Public Property Township As String
    Public Property UCCDescription As String
    Public Property Viewed As Boolean
    Public Property InactiveLotBlock As Boolean

    Public Property CreatorId As Integer Implements IDocumentSearchResult.CreatorId
    Public Property DepartmentId As Integer Implements IDocumentSearchResult.DepartmentId
    Public Property DocumentId As Integer Implements IDocumentSearchResult.DocumentId
    Public Property DocumentNumber As String Implements IDocumentSearchResult.DocumentNumber
    Public Property FileNumber As String Implements IDocumentSearchResult.FileNumber
    Public Property InstrumentCode As String Implements IDocumentSearchResult.InstrumentCode
    ''' <summary>
    ''' This auto-property starts as Nothing until a caller assigns a list, so adding to it directly
    ''' throws.
    ''' </summary>
    Public Property InstrumentGroupIds As List(Of Integer) Implements IDocumentSearchResult.InstrumentGroupIds
    Public Property RecordedDate As Date? Implements IDocumentSearchResult.RecordedDate
    Public Property RestrictedInstrument As Boolean Implements IDocumentSearchResult.RestrictedInstrument
    Public Property ValidationDate As Date? Implements IDocumentSearchResult.ValidationDate
    Public Property DocumentNumberPadded As String Implements IDocumentSearchResult.DocumentNumberPadded
    ''' <summary>
    ''' The interface also uses the spelling AssesorNumbers, so renaming it here breaks the
    ''' Implements clause. Like InstrumentGroupIds, it starts as Nothing.
    ''' </summary>
    Public Property AssesorNumbers As List(Of String) Implements IDocumentSearchResult.AssesorNumbers
    Public Property ReturnMethod As String
    Public Property Source As String
    Public Property ReceiptNumber As String
    Public Property ReceiptId As Integer
    Public Property Book As String Implements IDocumentSearchResult.Book
    Public Property VolCert As String Implements IDocumentSearchResult.VolCert
    Public Property Page As String Implements IDocumentSearchResult.Page

End Class


''' <summary>
''' Neither flag is set by this class, so both default to False.
''' </summary>
Public Class EmailImagesValidationResult

    Public Property AllowAllDocumentsOption As Boolean
    Public Property AllowSelectedDocumentsOption As Boolean

    ''' <summary>
    ''' Errors and Warnings both start as Nothing, so check them before enumerating or adding.
    ''' </summary>
    Public Property Errors As List(Of String)
    Public Property Warnings As List(Of String)

End Class


End Namespace
