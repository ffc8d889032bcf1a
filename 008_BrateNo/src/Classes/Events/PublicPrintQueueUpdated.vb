Namespace BrateNo.Common.Events
''' <summary>
''' Raised when a workstation's public print queue changes (items added or removed, the queue
''' cleared or submitted); the payload is the print queue's id.
''' </summary>
Public Class PublicPrintQueueUpdated
    Inherits Prism.Events.PubSubEvent(Of Integer)
End Class
End Namespace
