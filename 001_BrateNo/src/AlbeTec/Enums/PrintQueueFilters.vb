Namespace AlbeTec.Enums
''' <summary>
''' Filters used for print queue.
''' </summary>
''' <remarks></remarks>
Public Enum PrintQueueFilters
	''' <summary>
	''' There are no explicit values, so Open is 0 and is the default filter. CompletedLastMonth is
	''' 6.
	''' </summary>
	Open

	''' <summary>
	''' This is the last viewable status because printing must be done prior to cleared status.
	''' </summary>
	''' <remarks></remarks>
	CompletedToday
	CompletedYesterday
	CompletedThisWeek
	CompletedLastWeek
	CompletedThisMonth
	CompletedLastMonth
End Enum
End Namespace
