Namespace BrateNo.Common.Events

    ''' <summary>
    ''' Raised with the number of a page taken out of an eRecorded document, so the image editors
    ''' showing it take the page out of their images.
    ''' </summary>
    Public Class ERecordingPageRemoved
        Inherits Prism.Events.PubSubEvent(Of Integer)
    End Class

End Namespace
