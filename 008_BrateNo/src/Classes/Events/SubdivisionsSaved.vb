Namespace BrateNo.Common.Events
''' <summary>
''' Raised when the cities and subdivisions are saved; the payload is -1 (all of them).
''' </summary>
Public Class SubdivisionsSaved
    Inherits Prism.Events.PubSubEvent(Of Integer)
End Class
End Namespace
