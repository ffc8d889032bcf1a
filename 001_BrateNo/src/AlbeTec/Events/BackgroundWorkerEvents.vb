' Declares Prism event types carrying background work progress as an integer and cancellation as a
' boolean.
Imports Microsoft.Practices.Prism.Events

Namespace BrateNo.Common.Events
Public Class BackgroundWorkerReportedProgress
    Inherits CompositePresentationEvent(Of Integer)
End Class
Public Class BackgroundWorkerCancelled
    Inherits CompositePresentationEvent(Of Boolean)
End Class
End Namespace
