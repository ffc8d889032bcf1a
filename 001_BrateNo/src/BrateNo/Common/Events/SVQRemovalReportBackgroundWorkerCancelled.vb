Namespace BrateNo.Common.Events
    ''' <summary>
    ''' Raised when the user cancels the SVQ removal report while its related documents are being read.
    ''' </summary>
    Public Class SVQRemovalReportBackgroundWorkerCancelled
        Inherits Prism.Events.PubSubEvent(Of Boolean)
    End Class
End Namespace
