Namespace BrateNo.Common.Events
    ''' <summary>
    ''' Class used for requesting an export
    ''' of a document.
    ''' </summary>
    ''' <remarks>Uses the composite presentation event
    ''' defined by Prism, but uses an integer for the type,
    ''' this integer is the document id of the document
    ''' that is to be exported.</remarks>
    Public Class DADSExportRequest
        Inherits Microsoft.Practices.Prism.Events.CompositePresentationEvent(Of Integer)

    End Class
End Namespace
