' Holds one return method's ID and name, flags for printing batch or receipt return labels, and
' flags for source association and newness.
Namespace BrateNo.Common.POCO
    Public Class DocumentReturnMethod
        Public Property ReturnMethodID As Integer

        Public Property ReturnMethodName As String

        Public Property PrintBatchReturnLabel As Boolean

        Public Property PrintReceiptReturnLabel As Boolean

        Public Property IsAssociatedWithSelectedSource As Boolean

        Public Property IsNew As Boolean
    End Class
End Namespace
