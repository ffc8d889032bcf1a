Imports BrateNo.Common.iDocSync

Namespace BrateNo.Common.POCO
''' <summary>
''' One document as the single document export writes it: its index fields, filed under its
''' primary instrument, and the parts the export loads into it (parties, legals, related
''' documents, assessors, collateral, custom fields, classes, fees, images).
''' </summary>
Public Class ExportDocument
    Public Property DocumentId As Integer
    Public Property DocumentNumber As String
    Public Property DepartmentName As String
    Public Property RecordDateTime As Date?
    Public Property Instrument As String
    Public Property Restricted As Boolean
    Public Property BookType As String
    Public Property Book As String
    Public Property Page As String
    Public Property VolCert As String
    Public Property Pages As Integer?
    Public Property DocumentDate As Date?
    Public Property ReleasedBy As String
    Public Property ReturnTo As String
    Public Property ReturnAddress1 As String
    Public Property ReturnAddress2 As String
    Public Property ReturnCity As String
    Public Property ReturnState As String
    Public Property ReturnZip As String
    Public Property DateReturned As Date?
    Public Property ValidatedDate As Date?
    Public Property Notes As String
    Public Property InternalNotes As String
    Public Property Consideration As Decimal?
    Public Property UCCDescription As String
    Public Property FileNumber As String
    Public Property MortgageAmount As Decimal?
    Public Property ExpirationDate As Date?
    Public Property Parties As List(Of DocumentParty)
    Public Property Legals As List(Of DocumentLegal)
    Public Property RelatedToDocuments As List(Of RelatedToDocument)
    Public Property Assessors As List(Of DocumentAssessor)
    Public Property Collaterals As List(Of DocumentCollateral)
    Public Property CustomFields As DocumentCustomFields
    Public Property Classes As List(Of iDocSync.DocumentClass)
    Public Property Fees As List(Of DocumentFees)
    Public Property Images As List(Of POCO.DocumentImage)
End Class
End Namespace
