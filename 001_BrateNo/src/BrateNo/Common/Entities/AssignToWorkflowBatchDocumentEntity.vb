' Holds one document row within a workflow assignment batch as plain properties.
Namespace BrateNo.Common.Entities
Public Class AssignToWorkflowBatchDocumentEntity

#Region "Properties"
    Public Property BatchDocumentId As Integer
    Public Property BatchId As Integer
    Public Property DocumentId As Integer
    ''' <summary>
    ''' Only this field may be Nothing; the other keys default to 0.
    ''' </summary>
    Public Property WorkflowTaskAssignedFrom As Integer?
    Public Property LastEventLogId As Integer

#End Region

End Class
End Namespace
