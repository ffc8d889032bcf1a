' Exposes workflow operations such as schema deletion, task lookups, queue selection, task options
' and auto-index data as a thin facade over one WorkflowProcessor. The constructors only record an
' optional connection string and register a lazy factory, so no processor exists until a public
' method first reads _workflowProcessor.Value. That first read builds the processor and every
' later call reuses it. Apart from GetDocumentCurrentState, which checks its argument first, each
' public member passes its arguments through unchanged and returns the processor's result as-is.
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Core
Imports BrateNo.Processors

Public Class WorkflowService

#Region "Properties"

	''' <summary>
	''' Not ReadOnly because _InitializeProcessors assigns it after construction begins; every
	''' public method depends on it having been set by one of the constructors.
	''' </summary>
	Private _workflowProcessor As Lazy(Of WorkflowProcessor)
	''' <summary>
	''' Stays empty for the parameterless constructor; because it is ReadOnly, only the second
	''' constructor can change it.
	''' </summary>
	Private ReadOnly _connectionString As String = String.Empty

#End Region

#Region "Constructor"

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.Constructor)>
	Public Sub New()

		_InitializeProcessors()

	End Sub

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.Constructor)>
	Public Sub New(connectionString As String)
		' Stored before the factory is registered, although the factory only reads this field when
		' .Value is first accessed, which is after the constructor has finished.
		_connectionString = connectionString
		_InitializeProcessors()
	End Sub

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.Constructor)>
	Private Sub _InitializeProcessors()

		' The default Lazy mode is thread-safe, so concurrent first calls from several threads
		' still produce a single shared WorkflowProcessor.
		_workflowProcessor = New Lazy(Of WorkflowProcessor)(Function() _LoadWorkflowProcessor())

	End Sub

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.Constructor)>
	Private Function _LoadWorkflowProcessor() As WorkflowProcessor

		' Null, empty and whitespace-only values all choose the parameterless processor, so New("
		' ") ends up behaving the same as New().
		If String.IsNullOrWhiteSpace(_connectionString) Then

			Return New WorkflowProcessor()

		Else

			Return New WorkflowProcessor(_connectionString)

		End If

	End Function

#End Region

#Region "Public Methods"

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Sub RemoveFromWorkFlow(documentId As Integer)

		' Whichever public method runs first pays the cost of building the processor here; any
		' exception from building it or from the call reaches the caller unhandled.
		_workflowProcessor.Value.RemoveFromWorkFlow(documentId)

	End Sub

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Function DeleteSchema(schemaId As Integer) As Boolean

		Return _workflowProcessor.Value.DeleteSchema(schemaId)

	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Function HasExistingInstruments(schemaId As Integer) As Boolean

		Return _workflowProcessor.Value.HasExistingInstruments(schemaId)

	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Function GetAutoIndexObjects(documentId As Integer) As List(Of Common.POCO.AutoIndexObject)

		Return _workflowProcessor.Value.GetAutoIndexObjects(documentId)

	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Function GetAutoIndexConfidences() As List(Of Common.Reports.POCO.AutoIndexConfidence)

		' Called without parentheses, which Visual Basic accepts for a method with no arguments;
		' the returned list is passed back directly.
		Return _workflowProcessor.Value.GetAutoIndexConfidences

	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Function GetDocumentCurrentState(documentId As Integer) As Common.POCO.DocumentWorkflowState
		' The id is turned into text and checked before .Value is read, so a rejected id such as 0
		' or -5 is caught ahead of any processor creation; this is the only argument check in the
		' class.
		Argument.IsNumericStringNotNullAndGreaterThanZero(CStr(documentId), NameOf(documentId))
		Return _workflowProcessor.Value.GetDocumentCurrentState(documentId)

	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Function DocumentHasSchema(documentId As Integer) As Boolean
		Return _workflowProcessor.Value.DocumentHasSchema(documentId)
	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Function GetERecordingWorkflowSchemaEntityByInstrument(instrumentID As Integer) As Common.Entities.WorkflowSchemaEntity
		' The public name carries an ERecording prefix but forwards to the processor's general
		' GetWorkflowSchemaEntityByInstrument, with no extra filtering applied here.
		Return _workflowProcessor.Value.GetWorkflowSchemaEntityByInstrument(instrumentID)
	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Function GetFirstAvailableDocumentIdForQueue(taskCriteria As Common.Criteria.PendingWorkflowTasksCriteria, checkoutCriteria As Common.Criteria.DocumentCheckoutCriteria) As Integer
		' Both criteria objects go through unchanged, so the processor alone decides which
		' document is first available and what the returned integer means when none is.
		Return _workflowProcessor.Value.GetFirstAvailableDocumentIdForQueue(taskCriteria, checkoutCriteria)
	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Function GetPendingTaskCount(criteria As Common.Criteria.PendingWorkflowTasksCriteria) As Integer
		Return _workflowProcessor.Value.GetPendingTaskCount(criteria)
	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Function GetSchemasForDropDown(criteria As Common.Criteria.WorkflowSchemaCriteria) As List(Of Common.POCO.Lookups.StandardComboBoxItem)
		Return _workflowProcessor.Value.GetSchemasForDropDown(criteria)
	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Function GetTaskOptionValue(optionKey As String, taskId As Integer) As String
		Return _workflowProcessor.Value.GetTaskOptionValue(optionKey, taskId)
	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Function GetWorkFlowRemovalValidationItems(documentIds As Tuple(Of Integer, String)) As List(Of ValidationItem)

		' Despite its plural name, the parameter is a single Tuple(Of Integer, String) that is
		' forwarded as-is.
		Return _workflowProcessor.Value.GetWorkFlowRemovalValidationItems(documentIds)

	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Function GetWorflowGridResults(workflowCriteria As Common.Criteria.WorkflowCriteria) As List(Of Common.POCO.Results.WorkflowGridResult)
		Return _workflowProcessor.Value.GetWorflowGridResults(workflowCriteria)
	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Function GetWorkflowTasks(criteria As Common.Criteria.WorkflowTaskCriteria) As List(Of Common.POCO.WorkflowTask)
		Return _workflowProcessor.Value.GetWorkflowTasks(criteria)
	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Function GetWorkflowTaskTypes(isCustom As Boolean) As List(Of Common.POCO.Lookups.StandardComboBoxItem)
		Return _workflowProcessor.Value.GetWorkflowTaskTypes(isCustom)
	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Function GetWorkflowTaskIdFromKey(taskKey As Common.Enums.WorkflowTaskKeys) As Integer
		' This method and GetWorkflowTaskKeyFromTaskId are inverse lookups between the enum key
		' and the numeric task id; both are resolved entirely by the processor.
		Return _workflowProcessor.Value.GetWorkflowTaskIdFromKey(taskKey)
	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Function GetWorkflowTaskKeyFromTaskId(taskId As Integer) As Common.Enums.WorkflowTaskKeys
		Return _workflowProcessor.Value.GetWorkflowTaskKeyFromTaskId(taskId)
	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Sub SaveTaskOption(taskID As Integer, optionKey As String, optionValue As String)
		' Returns nothing, so a caller learns of a failed save only through an exception raised by
		' the processor.
		_workflowProcessor.Value.SaveTaskOption(taskID, optionKey, optionValue)
	End Sub

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Function UserHasAccess(taskId As Integer, userId As Integer) As Boolean
		Return _workflowProcessor.Value.UserHasAccess(taskId, userId)
	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Function GetLowestERecordingWorkflowQueuePriority() As Integer
		' Takes no arguments and returns whatever integer the processor computes, with no caching
		' in this class.
		Return _workflowProcessor.Value.GetLowestERecordingWorkflowQueuePriority()
	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ComplexTestLimit)>
	Public Function GetWorkflowFieldsForInstrument(instrumentId As Integer) As List(Of Common.Entities.WorkflowFieldEntity)
		' The entity list comes straight from the processor; an empty or missing result is passed
		' on without a check.
		Return _workflowProcessor.Value.GetWorkflowFieldsForInstrument(instrumentId)
	End Function

#End Region

End Class
