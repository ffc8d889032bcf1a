' Data-only record of one image page, linked by ID to a historical index listing.
Namespace BrateNo.Common.Entities
Public Class HistoricalIndexImageEntity
    Public Property HistoricalIndexImageId As Integer
	Public Property HistoricalIndexListingId As Integer
	Public Property RelativePath As String
	Public Property FileName As String
	Public Property PageNumber As Integer
	Public Property LastModifiedDateTime As Date?

End Class
End Namespace
