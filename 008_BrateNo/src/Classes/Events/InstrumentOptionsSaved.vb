' Prism pub-sub event published with an Integer payload.
Namespace BrateNo.Common.Events
Public Class InstrumentOptionsSaved
    Inherits Prism.Events.PubSubEvent(Of Integer)

    ''' <summary>
    ''' Separate from the published payload; publishing never assigns it.
    ''' </summary>
    Public Property InstrumentTypeId As Integer

End Class
End Namespace
