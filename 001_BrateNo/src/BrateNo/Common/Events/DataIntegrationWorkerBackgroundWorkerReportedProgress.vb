Namespace BrateNo.Common.Events
    ''' <summary>
    ''' Raised as a data integration wizard run (or an image conversion) moves on, with the progress reached.
    ''' </summary>
    Public Class DataIntegrationWorkerBackgroundWorkerReportedProgress
        Inherits Prism.Events.PubSubEvent(Of Integer)
    End Class
End Namespace
