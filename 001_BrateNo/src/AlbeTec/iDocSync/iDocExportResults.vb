Namespace AlbeTec.iDocSync
''' <remarks>To avoid conflict with objects loaded from the server, these objects are ONLY to be used when building an export file of documents to be sent to the server</remarks>
<Serializable()>
Public Class iDocExportResults

    ''' <summary>
    ''' Errors starts as an empty list, so callers can Add without a null check.
    ''' </summary>
    Public Sub New()
        Errors = New List(Of String)
    End Sub

    Public Property Errors As List(Of String)

    Public Property ExportedDocumentCount As Integer

    ''' <summary>
    ''' LastSyncTime is kept as text, so no date format is applied here.
    ''' </summary>
    Public Property LastSyncTime As String

End Class
End Namespace
