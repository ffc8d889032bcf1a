' Reports an export run's outcome. The constructor starts Errors as an empty list, so callers can
' add messages directly.
Namespace BrateNo.Common.iDocSync
<Serializable()>
Public Class iDocSyncExportResults

    Public Sub New()
        Errors = New List(Of String)
    End Sub

    Public Property Errors As List(Of String)

    Public Property ExportedDocumentCount As Integer

    Public Property LastSyncTime As String

End Class
End Namespace
