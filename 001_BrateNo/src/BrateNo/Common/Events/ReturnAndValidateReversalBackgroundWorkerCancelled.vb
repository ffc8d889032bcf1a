' Prism pub/sub event with a Boolean payload, obtained through an aggregator's GetEvent.
Namespace BrateNo.Common.Events
    Public Class ReturnAndValidateReversalBackgroundWorkerCancelled
        Inherits Prism.Events.PubSubEvent(Of Boolean)
    End Class
End Namespace
