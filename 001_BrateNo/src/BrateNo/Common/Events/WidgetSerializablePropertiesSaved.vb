Namespace BrateNo.Common.Events
    ''' <summary>
    ''' Raised when a dashboard widget's saved settings changed, so the dashboard showing it keeps them.
    ''' </summary>
    Public Class WidgetSerializablePropertiesSaved
        Inherits Prism.Events.PubSubEvent(Of Integer)
    End Class
End Namespace
