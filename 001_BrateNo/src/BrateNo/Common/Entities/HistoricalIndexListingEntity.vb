' Data-only historical index listing, optionally linked to a parent listing by ParentId.
Namespace BrateNo.Common.Entities
Public Class HistoricalIndexListingEntity
    Public Property HistoricalIndexListingId As Integer
    Public Property Name As String
	Public Property ParentId As Integer?
	Public Property Restricted As Boolean?
	''' <summary>
	''' Not nullable like Restricted, so it defaults to False.
	''' </summary>
	Public Property Removed As Boolean
	Public Property LastModifiedDateTime As Date?
End Class
End Namespace
