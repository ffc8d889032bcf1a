' Sync log windows run from Last24Hours at 0 up to All at 4.
Namespace AlbeTec.Enums
Public Enum iDocSyncLogTimeframes
	Last24Hours
	Last48Hours
	Last7Days
	Last4Weeks
	All
End Enum
End Namespace
