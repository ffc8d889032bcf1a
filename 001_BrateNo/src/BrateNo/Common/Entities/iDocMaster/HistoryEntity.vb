' Plain data class for one history record; every property except Id is nullable and may be
' Nothing.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class HistoryEntity
    Public Property Id As Integer
    Public Property UserId As Integer?
    Public Property DateTime As Date?
    Public Property Type As Integer?
    Public Property ItemId As Integer?
    Public Property CountyId As Integer?
End Class
End Namespace
