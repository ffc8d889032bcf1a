' Export outcome, marked serializable; Errors starts as an empty list when an instance is
' constructed.
Namespace BrateNo.Common.iDocSync
<Serializable>
Public Class iDocExportResults
    Property Errors As New List(Of String)
    Property ExportedDocumentCount As Integer
    Property LastSyncTime As String
End Class
End Namespace
