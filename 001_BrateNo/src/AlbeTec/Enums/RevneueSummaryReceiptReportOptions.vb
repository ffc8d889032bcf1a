' Receipt summary report groupings: by receipt 0, day 1, month 2.
Imports System.ComponentModel

Namespace AlbeTec.Enums
Public Enum RevneueSummaryReceiptReportOptions
	<Description("By Receipt")> ByReceipt
	<Description("By Day")> ByDay
	<Description("By Month")> ByMonth
End Enum
End Namespace
