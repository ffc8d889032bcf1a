' Optional document ID and release-state filters for title liens.
Namespace BrateNo.Common.Criteria
Public Class TitleLienCriteria
    Public Property DocumentId As Integer?
    Public Property Released As Boolean?
End Class
End Namespace
