Namespace BrateNo.Common.Events
    ''' <summary>
    ''' Raised with the id of a vehicle body type that was added or renamed, so open title forms reload their body types.
    ''' </summary>
    Public Class TitlesBodyTypeChanged
        Inherits Prism.Events.PubSubEvent(Of Integer)
    End Class
End Namespace
