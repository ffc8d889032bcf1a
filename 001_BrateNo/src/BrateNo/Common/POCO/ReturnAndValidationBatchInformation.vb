' Describes one return-and-validation batch: who ran it, when, for which department, the
' document-number, record-date, volume, book and page ranges it covered, and how many documents
' were returned and validated.
Imports System

Namespace BrateNo.Common.POCO
Public Class ReturnAndValidationBatchInformation

    Public Property BatchId As Integer
    ''' <summary>
    ''' Nullable, so a batch can leave either new date unset.
    ''' </summary>
    Public Property NewValidationDate As Date?
    Public Property NewReturnDate As Date?
    Public Property Username As String
    Public Property BeginDocumentNumber As String
    Public Property EndDocumentNumber As String
    Public Property BeginRecordDate As String
    Public Property EndRecordDate As String
    Public Property Department As String
    Public Property Timestamp As DateTime
    Public Property ReturnedDocumentCount As Integer
    Public Property ValidatedDocumentCount As Integer
    Public Property Volcert As String
    Public Property Book As String
    Public Property StartPage As String
    Public Property EndPage As String

End Class

End Namespace
