' Ties a document to a batch, keeping its type and optional original validation and return dates.
Namespace BrateNo.Common.Entities
Public Class ReturnValidationBatchDocumentEntity
    Public Property BatchId As Integer
    Public Property DocumentId As Integer
    Public Property Type As String
    Public Property OriginalValidationDate As Date?
    Public Property OriginalReturnDate As Date?
End Class
End Namespace
