' Prism pub/sub event with a String payload, obtained through an aggregator's GetEvent.
Namespace BrateNo.Common.Events

    Public Class PayOrderInstrumentChanged
        Inherits Prism.Events.PubSubEvent(Of String)
    End Class

End Namespace
