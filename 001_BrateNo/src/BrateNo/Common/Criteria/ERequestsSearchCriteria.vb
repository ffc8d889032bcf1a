' Carries search inputs as properties with no logic; each date bound is nullable, so a bound that
' is not given stays Nothing rather than taking a default date.
Namespace BrateNo.Common.Criteria

	Public Class ERequestsSearchCriteria

		''' <summary>
		''' Not nullable, so it holds the enum's zero value when it is never assigned.
		''' </summary>
		Public Property Status As ERequestOrderStatuses
		Public Property DateProcessedFrom As Date?
		Public Property DateProcessedTo As Date?
		Public Property DateSubmittedFrom As Date?
		Public Property DateSubmittedTo As Date?
		Public Property ECertifyEnabled As Boolean
		Public Property VitalsRequestNumber As String
		''' <summary>
		''' Also not nullable, so it falls back to the enum's zero value.
		''' </summary>
		Public Property CustomerSearchType As Enums.SearchTypes
		Public Property CustomerName As String
		Public Property PaymentConfirmationNumber As String

	End Class

End Namespace
