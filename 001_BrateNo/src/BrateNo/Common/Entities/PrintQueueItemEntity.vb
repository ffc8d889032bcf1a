' Plain record of one queued print item, tied to its queue by PrintQueueID and to its item type by
' ItemTypeId and ItemType.
Namespace BrateNo.Common.Entities
Public Class PrintQueueItemEntity
    Public Property Printed As Boolean
    Public Property PrintQueueItemID As Long
    Public Property PrintQueueID As Long
    Public Property ItemID As Integer
    Public Property Pages As String
    ''' <summary>
    ''' Page count, date stamp and amount are nullable, so each may be absent.
    ''' </summary>
    Public Property NumberOfPages As Nullable(Of Integer)
    Public Property DateStamp As Nullable(Of Date)
    Public Property RequiresCertification As Boolean
    Public Property Description As String
    Public Property Amount As Nullable(Of Decimal)
    Public Property ItemTypeId As Integer
    Public Property ItemType As PublicPrintingItemTypeEntity

End Class
End Namespace
