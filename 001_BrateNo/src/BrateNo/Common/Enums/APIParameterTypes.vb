' Enumerates record-add kinds, image sources and image statuses; [New] escapes the reserved
' keyword.
Namespace BrateNo.Common.Enums
	Public Enum BVAndAddHistoricalIndexItemTypes
		AddRecord
		AddChildRecord
	End Enum

	Public Enum AdditionalImageTypes
		HistoricalIndex = 1
		BookVault = 2
	End Enum

	Public Enum BVAndHIImageStatuses
		Original
		Deleted
		Changed
		Added
		Replaced
		[New]
	End Enum
End Namespace
