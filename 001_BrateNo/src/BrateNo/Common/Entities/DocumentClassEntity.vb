Namespace BrateNo.Common.Entities
Public Class DocumentClassEntity
    ''' <summary>
    ''' Class id.
    ''' </summary>
    Public Property ClassId As Integer?

    ''' <summary>
    ''' Plain auto-property with no tie to ClassId, so setting either one leaves the other
    ''' unchanged.
    ''' </summary>
    Public Property RelatedClassEntity As ClassEntity

    ''' <summary>
    ''' Document class Id.
    ''' </summary>
    Public Property DocumentClassId As Integer

    ''' <summary>
    ''' Document Id.
    ''' </summary>
    Public Property DocumentId As Integer?

End Class
End Namespace
