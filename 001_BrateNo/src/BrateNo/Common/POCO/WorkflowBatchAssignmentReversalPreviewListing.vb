' Holds one row of a preview listing: a document's number, id, department and instrument, its
' current workflow task, and who the task was assigned from and to.
Namespace BrateNo.Common.POCO
Public Class WorkflowBatchAssignmentReversalPreviewListing

    Public Property DocNumber As String
    Public Property DocId As Integer
    Public Property Department As String
    Public Property CurrentWorkFlowTask As String
    Public Property WorkflowTaskAssignedFrom As String
    Public Property WorkflowTaskAssignedTo As String
    Public Property Instrument As String

End Class
End Namespace
