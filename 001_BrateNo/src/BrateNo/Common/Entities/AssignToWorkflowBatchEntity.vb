' Holds one workflow assignment batch together with its per-document rows, which sit in a child
' list.
Namespace BrateNo.Common.Entities
Public Class AssignToWorkflowBatchEntity

#Region "Properties"
    Public Property BatchId As Integer
    Public Property UserName As String
    Public Property Timestamp As DateTime
    ''' <summary>
    ''' First documents(batch documents) NAME 
    ''' </summary>
    Public Property FromDocument As String
    ''' <summary>
    ''' Last documents(batch documents) NAME 
    ''' </summary>
    Public Property ToDocument As String

    ''' <summary>
    ''' Nullable department key, kept beside its display name so the name needs no separate lookup.
    ''' </summary>
    Public Property Department As Integer?
    Public Property DepartmentName As String

    Public Property WorkflowTaskAssignedTo As Integer
    ''' <summary>
    ''' Not initialized here, so it stays Nothing until a caller assigns a list.
    ''' </summary>
    Public Property AssignToWorkflowBatchDocuments As List(Of AssignToWorkflowBatchDocumentEntity)
#End Region

End Class
End Namespace
