' Provides print-queue operations by forwarding each call to a single PrintQueueProcessor: fee
' calculation, queue totals, queue and item lookups, saves, updates and deletes. Both constructors
' only record an optional connection string and wrap processor creation in a Lazy. No processor
' exists until a public method first reads _printQueueProcessor.Value, and every later call on the
' instance shares that one processor. All queue logic and persistence live in the processor.
Imports BrateNo.Common
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core.Attributes

Public Class PrintQueueService
	''' <summary>
	''' Holds the factory, not the processor. With Lazy's default thread-safety mode, the factory
	''' runs at most once even when first calls arrive concurrently. If the factory throws, Lazy
	''' caches that exception and rethrows it on every later Value access for this instance.
	''' </summary>
	Private _printQueueProcessor As Lazy(Of Processors.PrintQueueProcessor)
	''' <summary>
	''' Stays empty under the parameterless constructor, which makes the loader pick the processor's
	''' parameterless constructor.
	''' </summary>
	Private ReadOnly _connectionString As String = String.Empty

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThirtPartyControlRequiringKeyValueFromProjectCalling)>
	Public Sub New()
		_InitializeProcessors()
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThirtPartyControlRequiringKeyValueFromProjectCalling)>
	Public Sub New(connectionString As String)
		' The field is ReadOnly, so this value cannot change after construction, and the processor
		' built later always sees it.
		_connectionString = connectionString
		_InitializeProcessors()
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThirtPartyControlRequiringKeyValueFromProjectCalling)>
	Private Sub _InitializeProcessors()
		' The lambda captures this instance, so _connectionString is read when Value is first
		' requested, not when the Lazy is created here.
		_printQueueProcessor = New Lazy(Of Processors.PrintQueueProcessor)(Function() _LoadPrintQueueProcessor)
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThirtPartyControlRequiringKeyValueFromProjectCalling)>
	Private Function _LoadPrintQueueProcessor() As Processors.PrintQueueProcessor
		' A null, empty or whitespace-only string such as "  " falls back to the parameterless
		' processor constructor; any other value is passed through unchanged.
		If String.IsNullOrWhiteSpace(_connectionString) Then
			Return New Processors.PrintQueueProcessor()
		Else
			Return New Processors.PrintQueueProcessor(_connectionString)
		End If
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Function CalculatePublicPrintingFeesForPrintJob(args As CalculatePublicPrintingFeeArgs) As Decimal
		' The first member called on an instance triggers processor creation; every member below
		' goes through the same Value and so shares that processor.
		Return _printQueueProcessor.Value.CalculatePublicPrintingFeesForPrintJob(args)
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Function GetPrintQueueTotal(printQueueId As Long) As Decimal
		Return _printQueueProcessor.Value.GetPrintQueueTotal(printQueueId)
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Function GetOpenPrintQueueEntity(userId As Integer, workstation As String) As Entities.PrintQueueEntity
		Return _printQueueProcessor.Value.GetOpenPrintQueueEntity(userId, workstation)
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Function GetPrintQueues(criteria As Criteria.PrintQueueCriteria) As List(Of POCO.PrintQueue)
		Return _printQueueProcessor.Value.GetPrintQueues(criteria)
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Function GetPrintQueueItemsRelatedToDocument(documentId As Integer) As List(Of Entities.PrintQueueItemEntity)
		Return _printQueueProcessor.Value.GetPrintQueueItemsRelatedToDocument(documentId)
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Sub SavePrintQueueEntity(printQueueEntity As Entities.PrintQueueEntity)
		_printQueueProcessor.Value.SavePrintQueueEntity(printQueueEntity)
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Function GetPrintQueueItems(printQueueId As Long) As List(Of PrintQueueItemEntity)
		Return _printQueueProcessor.Value.GetPrintQueueItems(printQueueId)
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Sub DeletePrintQueueItem(printQueueItem As Entities.PrintQueueItemEntity)
		_printQueueProcessor.Value.DeletePrintQueueItem(printQueueItem)
	End Sub

	''' <summary>
	''' Item ids are Integer while queue ids (DeletePrintQueue, GetPrintQueue) are Long, so the two
	''' kinds of id are not interchangeable at this surface.
	''' </summary>
	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Sub DeletePrintQueueItemById(printQueueItemId As Integer)
		_printQueueProcessor.Value.DeletePrintQueueItemById(printQueueItemId)
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Sub DeletePrintQueue(printQueueId As Long)
		_printQueueProcessor.Value.DeletePrintQueue(printQueueId)
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Sub UpdatePrintQueue(printItem As POCO.PrintQueue)
		_printQueueProcessor.Value.UpdatePrintQueue(printItem)
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Sub UpdatePrintQueueEntity(printItem As Entities.PrintQueueEntity)
		_printQueueProcessor.Value.UpdatePrintQueueEntity(printItem)
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Sub UpdatePrintQueueItemEntity(printQueueItemEntity As PrintQueueItemEntity)
		_printQueueProcessor.Value.UpdatePrintQueueItemEntity(printQueueItemEntity)
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Sub UpdatePrintQueueItem(printQueueItem As POCO.PrintQueueItem)
		_printQueueProcessor.Value.UpdatePrintQueueItem(printQueueItem)
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Function GetPrintQueue(printQueueId As Long) As Entities.PrintQueueEntity
		Return _printQueueProcessor.Value.GetPrintQueue(printQueueId)
	End Function
End Class
