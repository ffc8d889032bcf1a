' Prism pub/sub event with an Integer payload, obtained through an aggregator's GetEvent.
Namespace BrateNo.Common.Events

    Public Class ERecordingDocumentChanged
        Inherits Prism.Events.PubSubEvent(Of Integer)
    End Class

End Namespace
