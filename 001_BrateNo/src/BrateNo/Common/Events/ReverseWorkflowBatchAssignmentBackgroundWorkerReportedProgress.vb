Namespace BrateNo.Common.Events
    ''' <summary>
    ''' Raised as the reversal of a workflow batch assignment moves from document to document.
    ''' </summary>
    Public Class ReverseWorkflowBatchAssignmentBackgroundWorkerReportedProgress
        Inherits Prism.Events.PubSubEvent(Of Integer)
    End Class
End Namespace
