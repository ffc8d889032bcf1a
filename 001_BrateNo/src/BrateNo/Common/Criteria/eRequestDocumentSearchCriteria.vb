' Carries document search inputs with no logic; the dates and InstrumentId are nullable, so values
' that are not set stay Nothing.
Namespace BrateNo.Common.Criteria

	Public Class eRequestDocumentSearchCriteria

		Public Property RecordingDateFrom As Date?
		Public Property RecordingDateTo As Date?
		Public Property DocumentDateFrom As Date?
		Public Property DocumentDateTo As Date?
		''' <summary>
		''' A stored flag, not computed from the other properties, so it stays False unless a caller
		''' sets it.
		''' </summary>
		Public Property HasCriteria As Boolean
		Public Property Grantor As String
		Public Property GrantorSearchType As Enums.SearchTypes
		Public Property Grantee As String
		Public Property GranteeSearchType As Enums.SearchTypes
		Public Property InstrumentId As Integer?

	End Class

End Namespace
