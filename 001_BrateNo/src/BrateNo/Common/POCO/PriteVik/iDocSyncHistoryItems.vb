Namespace BrateNo.Common.POCO.PriteVik
    ''' <summary>
    ''' A document that one iDoc sync run added, updated or deleted (ActionType), as the sync log
    ''' lists it.
    ''' </summary>
    Public Class iDocSyncDocumentHistoryItem
        Public Property iDocSyncHistoryId As Integer
        Public Property CountyKey As String
        Public Property ActionType As Integer
        Public Property DocumentId As Integer
        Public Property DocumentNumber As String
    End Class

    ''' <summary>
    ''' An image file that one iDoc sync run added, updated or deleted, with its document.
    ''' </summary>
    Public Class iDocSyncImageHistoryItem
        Public Property iDocSyncHistoryId As Integer
        Public Property CountyKey As String
        Public Property ActionType As Integer
        Public Property DocumentId As Integer
        Public Property DocumentNumber As String
        Public Property FileName As String
    End Class
End Namespace
