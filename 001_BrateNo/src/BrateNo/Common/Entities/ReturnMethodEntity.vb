' Names a return method and holds two flags for printing batch and receipt return labels.
Namespace BrateNo.Common.Entities
Public Class ReturnMethodEntity
    Public Property ReturnMethodID As Integer
    Public Property ReturnMethodName As String
    Public Property PrintBatchReturnLabel As Boolean
    Public Property PrintReceiptReturnLabel As Boolean
End Class
End Namespace
