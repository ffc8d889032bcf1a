' Forwards create, read, update and delete calls for receipt-item return records to one
' ReceiptItemReturnToProcessor. The processor is built on the first call and reused afterward, and
' the constructors only record an optional connection string.
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums

Public Class ReceiptItemReturnToService
	Private _receiptItemReturnToProcessor As Lazy(Of Processors.ReceiptItemReturnToProcessor)
	''' <summary>
	''' Has no initializer, so it is Nothing under the parameterless constructor;
	''' String.IsNullOrWhiteSpace in the loader treats Nothing the same as an empty string.
	''' </summary>
	Private ReadOnly _connectionString As String

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThirtPartyControlRequiringKeyValueFromProjectCalling)>
	Public Sub New()
		_InitializeProcessors()
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThirtPartyControlRequiringKeyValueFromProjectCalling)>
	Public Sub New(connectionString As String)
		_connectionString = connectionString
		_InitializeProcessors()
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThirtPartyControlRequiringKeyValueFromProjectCalling)>
	Private Sub _InitializeProcessors()
		' The processor is not created here; the factory runs on the first Value access, and Lazy
		' caches either the processor or the exception it throws.
		_receiptItemReturnToProcessor = New Lazy(Of Processors.ReceiptItemReturnToProcessor) _
			(Function() _LoadReceiptItemReturnToProcessor)
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThirtPartyControlRequiringKeyValueFromProjectCalling)>
	Private Function _LoadReceiptItemReturnToProcessor() As Processors.ReceiptItemReturnToProcessor
		' A blank or missing connection string uses the processor's parameterless constructor; any
		' other value is handed over unchanged.
		If String.IsNullOrWhiteSpace(_connectionString) Then
			Return New Processors.ReceiptItemReturnToProcessor
		Else
			Return New Processors.ReceiptItemReturnToProcessor(_connectionString)
		End If
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Function AddReceiptItemReturnTo(returnEntity As ReceiptItemReturnToEntity) As Integer
		' Returns whatever Integer the processor produces for the added record.
		Return _receiptItemReturnToProcessor.Value.AddReceiptItemReturnTo(returnEntity)
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Function GetByReceiptItemId(receiptItemId As Integer) As ReceiptItemReturnToEntity
		Return _receiptItemReturnToProcessor.Value.GetByReceiptItemId(receiptItemId)
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Sub UpdateReceiptItemReturnTo(returnEntity As ReceiptItemReturnToEntity)
		_receiptItemReturnToProcessor.Value.UpdateReceiptItemReturnTo(returnEntity)
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Sub DeleteReceiptItemReturnTo(receiptItemId As Integer)
		' Deletion is keyed by receipt item id, the same key GetByReceiptItemId looks up.
		_receiptItemReturnToProcessor.Value.DeleteReceiptItemReturnTo(receiptItemId)
	End Sub
End Class
