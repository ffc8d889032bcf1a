' Plain result-shape classes holding only auto-properties and no behaviour: one row of a workflow
' grid, the grouped lists behind a search-results subreport, and the outcome of an SVQ removal.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

Namespace BrateNo.Common.POCO.Results
	Public Class WorkflowGridResult
		Public Property eRecorded As Boolean
		Public Property Task As String
		Public Property WorkflowTaskId As Integer?
		Public Property DocID As Integer
		Public Property DepartmentId As Integer
		Public Property IndexedBy As String
		''' <summary>
		''' Due is a non-nullable Date, so an unset value reads as Date.MinValue, unlike the
		''' nullable dates below, where Nothing marks absence.
		''' </summary>
		Public Property Due As Date
		Public Property DocNumber As String
		Public Property Recorded As Date?
		Public Property RecordTime As Date?
		Public Property Pages As Integer
		Public Property Book As String
		Public Property Page As String
		Public Property VolCert As String
		Public Property Instrument As String
		Public Property Returned As Date?
		Public Property Validated As Date?
		Public Property Grantee As String
		Public Property Grantor As String
		Public Property Notes As String
		''' <summary>
		''' Nothing here, rather than zero, is how an absent id is represented.
		''' </summary>
		Public Property CheckoutUserID As Integer?
		Public Property CheckedOut As String
		Public Property Department As String
		Public Property CreatedBy As String
		Public Property TaskKey As Integer?
		Public Property TaskName As String
	End Class

	Public Class SearchResultsSubreportDataResults
		''' <summary>
		''' Each list starts empty on construction, so a new instance can be appended to without a
		''' null check, though the public setters can still replace it.
		''' </summary>
		Public Property Legals As New List(Of Legal)
		Public Property NonPrimaryGrantors As New List(Of Party)
		Public Property NonPrimaryGrantees As New List(Of Party)
		Public Property PrimaryGrantors As New List(Of Party)
		Public Property PrimaryGrantees As New List(Of Party)
		Public Property AssessorNumbers As New List(Of AssessorNumber)
		Public Property CustomFieldValues As New List(Of CustomFieldResult)
		Public Property RelatedToDocuments As New List(Of RelatedToDocument)
		Public Property RelatedFromDocuments As New List(Of RelatedFromDocument)
	End Class

	Public Class SVQRemovalResults
		Public Property ExcludedFromPurge As Boolean
		Public Property ExclusionReasons As String
		Public Property CreatedXmlDocument As String
	End Class

End Namespace
