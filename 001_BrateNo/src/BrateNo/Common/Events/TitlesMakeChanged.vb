Namespace BrateNo.Common.Events
    ''' <summary>
    ''' Raised with the id of a vehicle make that was added or renamed, so open title forms reload their makes.
    ''' </summary>
    Public Class TitlesMakeChanged
        Inherits Prism.Events.PubSubEvent(Of Integer)
    End Class
End Namespace
