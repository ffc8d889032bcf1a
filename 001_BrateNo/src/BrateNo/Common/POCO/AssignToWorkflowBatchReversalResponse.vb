Namespace BrateNo.Common.POCO
''' <summary>
''' The outcome of reversing an assign-to-workflow batch: how many assignments were reversed and
''' whether the run was cancelled part way.
''' </summary>
Public Class AssignToWorkflowBatchReversalResponse
    Public Property AssignmentsReversed As Integer
    Public Property WasCancelled As Boolean
End Class
End Namespace
