' Prism pub/sub event whose payload is a DatabaseConnectionInfo for subscribers to receive.
Namespace BrateNo.Common.Events

    Public Class DatabaseSelectionChanged
        Inherits Prism.Events.PubSubEvent(Of Core.DatabaseConnectionInfo)
    End Class

End Namespace
