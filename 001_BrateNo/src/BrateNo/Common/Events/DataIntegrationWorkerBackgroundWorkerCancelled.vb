Namespace BrateNo.Common.Events
    ''' <summary>
    ''' Raised when the user cancels a data integration wizard run; the running worker stops at its next check.
    ''' </summary>
    Public Class DataIntegrationWorkerBackgroundWorkerCancelled
        Inherits Prism.Events.PubSubEvent(Of Boolean)
    End Class
End Namespace
