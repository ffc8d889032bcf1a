' Plain record of a print queue, with status, submitter, workstation, an optional receipt and its
' collection of queued items.
Namespace BrateNo.Common.Entities
Public Class PrintQueueEntity
    Public Property PrintQueueID As Long
    Public Property PrintQueueStatusID As Long
    Public Property UserID As Integer
    Public Overloads Property Workstation As String
    Public Property ConfirmationName As String
    Public Property Notes As String
    Public Property SubmittedDate As Nullable(Of DateTime)
    Public Property SubmittedByID As Nullable(Of Integer)
    Public Property ReceiptID As Nullable(Of Integer)
    Public Property PrintQueueItems As ICollection(Of PrintQueueItemEntity)
    Public Property SelfCheckout As Boolean
    ''' <summary>
    ''' The constructor sets PrintQueueItems to an empty List, so a new queue can take items without
    ''' a null check.
    ''' </summary>
    Public Sub New()
        PrintQueueItems = New List(Of PrintQueueItemEntity)
    End Sub

End Class
End Namespace
