' Holds one batch as plain data: its id, optional new validation and return dates, the user name,
' selection criteria kept as strings, a timestamp and the list of documents in the batch.
Namespace BrateNo.Common.Entities
Public Class ReturnValidationBatchEntity
    Public Property BatchId As Integer
    Public Property NewValidationDate As Nullable(Of DateTime)
    Public Property NewReturnDate As Nullable(Of DateTime)
    Public Property Username As String
    Public Property CriteriaBeginDocumentNumber As String
    Public Property CriteriaEndDocumentNumber As String
    Public Property CriteriaBeginRecordDateTime As String
    Public Property CriteriaEndRecordDateTime As String
    Public Property CriteriaDepartment As String
    Public Property CriteriaBook As String
    Public Property CriteriaStartPage As String
    Public Property CriteriaEndPage As String
    Public Property Timestamp As DateTime
    ''' <summary>
    ''' Not initialised, so it is Nothing until assigned; create the list before adding documents to
    ''' it.
    ''' </summary>
    Public Property BatchDocuments As List(Of ReturnValidationBatchDocumentEntity)
    Public Property CriteriaVolCert As String
End Class
End Namespace
