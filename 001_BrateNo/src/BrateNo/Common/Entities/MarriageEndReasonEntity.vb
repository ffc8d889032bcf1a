' Plain data holder for a marriage end reason, where Active and ExportValue may be Nothing.
Namespace BrateNo.Common.Entities
Public Class MarriageEndReasonEntity
    Public Property ReasonID As Integer
    Public Property Reason As String
    Public Property Active As Boolean?
    Public Property ExportValue As Integer?
End Class
End Namespace
