' Provides workflow operations over lazily created data access objects, with most public methods
' passing calls straight through to the workflow DAL. Each DAL is built on first use, from the
' connection string given to the constructor or through its own parameterless constructor when
' none was given. A few methods combine the workflow and document DALs, checking whether a
' document is checked out before removing it from workflow, picking a queue document or building
' validation messages. The task-type list comes from the WorkflowTaskKeys enum, not from the
' database.
Imports System.Collections.Generic
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Reports.POCO
Imports System.Transactions
Imports BrateNo.Common.POCO.Lookups

Imports BrateNo.Common.POCO.Results

Imports BrateNo.Common.Interfaces

Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.DAL
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Core

Public Class WorkflowProcessor
	''' <summary>
	''' Held as Lazy so that no DAL is constructed until a method first reads its Value.
	''' </summary>
	Private _workflowDal As Lazy(Of WorkflowDal)
	Private _documentDal As Lazy(Of DocumentDal)
    Private _utilitiesDal As Lazy(Of UtilitiesDal)
    ''' <summary>
    ''' Stays Nothing when the parameterless constructor is used, which makes every loader fall back
    ''' to the DAL's own default constructor.
    ''' </summary>
    Private ReadOnly _connectionString As String
    'Must always add a parameterless constructor.
    <Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.EntryPoint)> Public Sub New()
		' No connection string is set here, so each DAL later uses its parameterless constructor.
		_InitializeDals()
    End Sub
	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.EntryPoint)> Public Sub New(connectionString As String)
		' Assigned before _InitializeDals, so the loader closures see this value when they run on
		' first access.
		_connectionString = connectionString
		_InitializeDals()
	End Sub

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.EntryPoint)>
	Private Sub _InitializeDals()
		' The lambdas only capture Me; the loaders run on the first Value read. The default Lazy
		' mode builds each DAL once, even if several threads read it first at the same time.
		_workflowDal = New Lazy(Of WorkflowDal)(Function() _LoadWorkflowDal())
		_documentDal = New Lazy(Of DocumentDal)(Function() _LoadDocumentDal())
        _utilitiesDal = New Lazy(Of UtilitiesDal)(Function() _LoadUtilitiesDal())

    End Sub

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.EntryPoint)>
	Private Function _LoadDocumentDal() As DocumentDal
		' An empty or whitespace-only connection string counts as missing, just like Nothing.
		If String.IsNullOrWhiteSpace(_connectionString) Then
			Return New DocumentDal()
		End If

		Return New DocumentDal(_connectionString)
	End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.EntryPoint)>
    Private Function _LoadUtilitiesDal() As UtilitiesDal
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New UtilitiesDal()
        End If

        Return New UtilitiesDal(_connectionString)
    End Function
    <Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.EntryPoint)>
	Private Function _LoadWorkflowDal() As WorkflowDal
		If String.IsNullOrWhiteSpace(_connectionString) Then
			Return New WorkflowDal()
		End If

		Return New WorkflowDal(_connectionString)
	End Function
	''' <summary>
	''' A checked-out document is left in workflow without any error.
	''' GetWorkFlowRemovalValidationItems reports the same condition, so a caller can warn before
	''' calling this.
	''' </summary>
	Public Sub RemoveFromWorkFlow(documentId As Integer)
		Dim isCheckedOut As Boolean = _documentDal.Value.IsDocumentCheckedOut(New DocumentCheckoutCriteria() With {
				.DocumentId = documentId
																				   }).IsCheckedOut
		If isCheckedOut = False Then
			_workflowDal.Value.DeletePendingEventLogs(documentId)
		End If
	End Sub
	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Forwarder)>
	Public Function DeleteSchema(schemaId As Integer) As Boolean
		Return _workflowDal.Value.DeleteSchema(schemaId)
	End Function
	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Forwarder)>
	Public Function HasExistingInstruments(schemaId As Integer) As Boolean
		Return _workflowDal.Value.HasExistingInstruments(schemaId)
	End Function
	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Forwarder)>
	Public Function GetAutoIndexObjects(documentId As Integer) As List(Of AutoIndexObject)
		Return _workflowDal.Value.GetAutoIndexObjects(documentId)
	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Forwarder)>
	Public Function GetDocumentCurrentState(documentId As Integer) As DocumentWorkflowState
		Return _workflowDal.Value.GetDocumentCurrentState(documentId)
	End Function
	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Forwarder)>
	Public Function DocumentHasSchema(documentId As Integer) As Boolean
		Return _workflowDal.Value.DocumentHasSchema(documentId)
	End Function
	''' <summary>
	''' Returns the first document ID, in the order the DAL gives them, that the document DAL does
	''' not report as checked out. It returns 0 when the list is empty or every document is checked
	''' out. Example: IDs {12, 15, 20} with only 12 checked out gives 15.
	''' </summary>
	Public Function GetFirstAvailableDocumentIdForQueue(workflowTasksCriteria As PendingWorkflowTasksCriteria, checkoutCriteria As DocumentCheckoutCriteria) As Integer
		Dim docIds = _workflowDal.Value.GetAvailableDocumentIdsForQueue(workflowTasksCriteria)
		For Each docId In docIds
			' The caller's criteria object is changed in place, so afterwards its DocumentId holds
			' the last ID tested.
			checkoutCriteria.DocumentId = docId
			Dim checkedOutByOtherUser = _documentDal.Value.IsDocumentCheckedOut(checkoutCriteria).IsCheckedOut
			If checkedOutByOtherUser = False Then
				Return docId
			End If
		Next
		Return 0
	End Function
	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Forwarder)>
	Public Function GetPendingTaskCount(criteria As PendingWorkflowTasksCriteria) As Integer
		Return _workflowDal.Value.GetPendingTaskCount(criteria)
	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Forwarder)>
	Public Function GetSchemasForDropDown(criteria As WorkflowSchemaCriteria) As List(Of StandardComboBoxItem)
		' With AddBlankItem the list starts with an empty-text item of value 0, ahead of the
		' schemas from the DAL.
		Dim items As New List(Of StandardComboBoxItem)()
		If criteria.AddBlankItem Then
			items.Add(New StandardComboBoxItem() With {
				.DisplayText = "",
				.Value = 0
		})
		End If
		items.AddRange(_workflowDal.Value.GetSchemasForDropDown(criteria))
		Return items
	End Function
	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Forwarder)>
	Public Function GetTaskOptionValue(optionKey As String, taskId As Integer) As String
		Return _workflowDal.Value.GetTaskOptionValue(optionKey, taskId)
	End Function
	''' <summary>
	''' Item1 is the document ID that is checked, and Item2 is the text placed in the message. The
	''' list is empty when the document is not checked out.
	''' </summary>
	Public Function GetWorkFlowRemovalValidationItems(document As Tuple(Of Integer, String)) As List(Of ValidationItem)
		Dim validationItems As New List(Of ValidationItem)
		Dim isCheckedOut As Boolean = _documentDal.Value.IsDocumentCheckedOut(New DocumentCheckoutCriteria() With {
				.DocumentId = document.Item1
				}).IsCheckedOut
		If isCheckedOut = True Then
			' Added with Standard severity and 0 as the third argument, and only for the
			' checked-out case.
			validationItems.Add(New ValidationItem(String.Format("Document {0} is checked out and will not be removed from workflow, Check in the document if you would like remove it.", document.Item2), ErrorSeverity.Standard, 0))
		End If
		Return validationItems
	End Function
	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Forwarder)>
	Public Function GetWorkflowSchemaEntityByInstrument(instrumentID As Integer) As WorkflowSchemaEntity
		' Forwards to the DAL's e-recording schema lookup for the instrument.
		Return _workflowDal.Value.GetERecordingWorkflowSchemaEntityByInstrument(instrumentID)
	End Function
	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Forwarder)>
	Public Function GetWorflowGridResults(workflowCriteria As WorkflowCriteria) As List(Of WorkflowGridResult)
		Return _workflowDal.Value.GetWorflowGridResults(workflowCriteria)
	End Function
	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Forwarder)>
	Public Function GetWorkflowTasks(criteria As WorkflowTaskCriteria) As List(Of WorkflowTask)
		Return _workflowDal.Value.GetWorkflowTasks(criteria)
	End Function
	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Forwarder)>
	Public Function GetWorkflowTaskTypes(isCustom As Boolean) As List(Of StandardComboBoxItem)
		Dim items As New List(Of StandardComboBoxItem)()
		' Enum.GetValues yields the values sorted by their numeric value, so the list follows that
		' order. Display text comes from each value's description.
		For Each val As WorkflowTaskKeys In [Enum].GetValues(GetType(WorkflowTaskKeys))
			Select Case val
				' These three keys are always offered. Example: with isCustom True the list holds
				' only AutoIndex, RerunAutoIndex and UnlockWorkflow, and with False it holds every
				' enum value.
				Case WorkflowTaskKeys.AutoIndex, WorkflowTaskKeys.RerunAutoIndex, WorkflowTaskKeys.UnlockWorkflow
					items.Add(New StandardComboBoxItem(CInt(val), EnumHelpers.GetEnumDescription(val)))
				Case Else
					If Not isCustom Then
						items.Add(New StandardComboBoxItem(CInt(val), EnumHelpers.GetEnumDescription(val)))
					End If
			End Select
		Next
		Return items
	End Function
	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Forwarder)>
	Public Function GetAutoIndexConfidences() As List(Of AutoIndexConfidence)
		Return _workflowDal.Value.GetAutoIndexConfidences()
	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Forwarder)>
	Public Sub SaveTaskOption(taskID As Integer, optionKey As String, optionValue As String)
		_workflowDal.Value.SaveTaskOption(taskID, optionKey, optionValue)
	End Sub

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Forwarder)>
	Public Function UserHasAccess(taskId As Integer, userId As Integer) As Boolean
		Return _workflowDal.Value.UserHasAccess(taskId, userId)
	End Function
    <Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Forwarder)>
    Public Function GetLowestERecordingWorkflowQueuePriority() As Integer
        ' The DAL's integer is returned without change.
        Return _workflowDal.Value.GetLowestERecordingWorkflowQueuePriority()
    End Function

End Class
