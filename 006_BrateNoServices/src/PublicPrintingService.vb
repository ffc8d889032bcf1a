' Reads and writes three application options that configure public printing: a department id and
' two instrument ids, one of them for historical index. It reports whether those options are
' usable and passes an access check and a department list through to processors. Three lazily
' created processors share one optional connection string: utilities handles option reads and
' writes, department supplies selectable departments, and public printing answers the access
' check. Each processor is built only on first use, so a call that touches only options never
' creates the department processor. SavePublicPrintingOptions writes the same keys the readers
' check.
Imports BrateNo.Common
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core.Attributes

Public Class PublicPrintingService
	''' <summary>
	''' Each holder is built independently, so a failure creating one processor (cached and rethrown
	''' by its Lazy) leaves the other two usable.
	''' </summary>
	Private _departmentProcessor As Lazy(Of Processors.DepartmentProcessor)
	Private _utilitiesProcessor As Lazy(Of Processors.UtilitiesProcessor)
	Private _publicPrintingProcessor As Lazy(Of Processors.PublicPrintingProcessor)
	Private ReadOnly _connectionString As String = String.Empty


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
		' All three loaders apply the same rule: a null, empty or whitespace connection string
		' selects the processor's parameterless constructor.
		_departmentProcessor = New Lazy(Of Processors.DepartmentProcessor)(Function() _LoadDepartmentProcessor)
		_utilitiesProcessor = New Lazy(Of Processors.UtilitiesProcessor)(Function() _LoadUtilitiesProcessor)
		_publicPrintingProcessor = New Lazy(Of Processors.PublicPrintingProcessor)(Function() _LoadPublicPrintingProcessor)
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThirtPartyControlRequiringKeyValueFromProjectCalling)>
	Private Function _LoadDepartmentProcessor() As Processors.DepartmentProcessor
		If String.IsNullOrWhiteSpace(_connectionString) Then
			Return New Processors.DepartmentProcessor()
		Else
			Return New Processors.DepartmentProcessor(_connectionString)
		End If
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThirtPartyControlRequiringKeyValueFromProjectCalling)>
	Private Function _LoadPublicPrintingProcessor() As Processors.PublicPrintingProcessor
		If String.IsNullOrWhiteSpace(_connectionString) Then
			Return New Processors.PublicPrintingProcessor()
		Else
			Return New Processors.PublicPrintingProcessor(_connectionString)
		End If
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThirtPartyControlRequiringKeyValueFromProjectCalling)>
	Private Function _LoadUtilitiesProcessor() As Processors.UtilitiesProcessor
		If String.IsNullOrWhiteSpace(_connectionString) Then
			Return New Processors.UtilitiesProcessor()
		Else
			Return New Processors.UtilitiesProcessor(_connectionString)
		End If
	End Function

	Public Function ArePublicPrintingOptionsSet() As Boolean
		Dim departmentString As String = _utilitiesProcessor.Value.GetOption(New OptionCriteria With {.OptionKey = "public_printing_department"})
		Dim instrumentString As String = _utilitiesProcessor.Value.GetOption(New OptionCriteria With {.OptionKey = "public_printing_instrument"})
		' AndAlso short-circuits, so CDbl only runs on strings that IsNumeric accepted, and CDbl
		' tolerates values beyond Integer range. Department "4" with instrument "0" gives False
		' because 0 is not greater than 0. Department "4" with instrument "7" gives True. A
		' non-numeric value for either gives False.
		Return IsNumeric(instrumentString) AndAlso IsNumeric(departmentString) AndAlso CDbl(instrumentString) > 0 AndAlso CDbl(departmentString) > 0
	End Function

	Public Function ArePublicPrintingOptionsSetForHistoricalIndex() As Boolean
		Dim departmentString As String = _utilitiesProcessor.Value.GetOption(New OptionCriteria With {.OptionKey = "public_printing_department"})
		' Same test as the method above but against the historical index instrument key, so the
		' two checks disagree when only one instrument is configured.
		Dim instrumentString As String = _utilitiesProcessor.Value.GetOption(New OptionCriteria With {.OptionKey = "public_printing_hi_instrument"})
		Return IsNumeric(instrumentString) AndAlso IsNumeric(departmentString) AndAlso CDbl(instrumentString) > 0 AndAlso CDbl(departmentString) > 0
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Function DoesUserHaveAccessToPublicPrintingDepartment(userID As Long) As CanAccessPublicPrintingDepartmentResponse
		Return _publicPrintingProcessor.Value.DoesUserHaveAccessToPublicPrintingDepartment(userID)
	End Function

	Public Function GetPublicPrintingOptionsInitializationInfo(userId As Integer) As PublicPrintingOptionsInitializationInfo
		' This guard runs before any processor is touched.
		Argument.IsNumericAndGreaterThanZero(userId, "userID")
		Dim initializationInfo As New POCO.PublicPrintingOptionsInitializationInfo
		Dim departmentCriteria As New Criteria.DepartmentCriteria()
		departmentCriteria.UserId = userId
		departmentCriteria.IncludeAdditionalItemFirst = True
		' This is the only use of _departmentProcessor, so the department processor is created
		' here on the first call.
		initializationInfo.Departments = _departmentProcessor.Value.GetDepartmentsForSelection(departmentCriteria)

		Dim publicPrintingDepartment As String = _utilitiesProcessor.Value.GetOption(New OptionCriteria With {.OptionKey = "public_printing_department"})
		Dim publicPrintingInstrument As String = _utilitiesProcessor.Value.GetOption(New OptionCriteria With {.OptionKey = "public_printing_instrument"})
		Dim publicPrintingHistoricalIndexInstrument As String = _utilitiesProcessor.Value.GetOption(New OptionCriteria With {.OptionKey = "public_printing_hi_instrument"})
		' A non-numeric option leaves the matching property at the new POCO's default. Unlike the
		' CDbl checks above, CInt rounds fractions to the nearest even integer ("2.5" becomes 2)
		' and throws OverflowException for values outside Integer range.
		If IsNumeric(publicPrintingDepartment) Then
			initializationInfo.PublicPrintingDepartment = CInt(publicPrintingDepartment)
		End If
		If IsNumeric(publicPrintingInstrument) Then
			initializationInfo.PublicPrintingInstrument = CInt(publicPrintingInstrument)
		End If
		If IsNumeric(publicPrintingHistoricalIndexInstrument) Then
			initializationInfo.PublicPrintingHistoricalIndexInstrument = CInt(publicPrintingHistoricalIndexInstrument)
		End If

		Return initializationInfo
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodAddsOnToPreviouslyStubbedMethods)>
	Public Sub SavePublicPrintingOptions(departmentId As Integer, instrumentId As Integer, historicalIndexInstrumentId As Integer, auditUser As String)
		' These are three separate writes, and if a later one throws, the earlier options stay
		' written. No range check is made here, so saving 0 for any id makes the matching
		' availability check above return False.
		_utilitiesProcessor.Value.SetOption(New OptionCriteria With {.OptionKey = "public_printing_department", .OptionValue = departmentId}, auditUser)
		_utilitiesProcessor.Value.SetOption(New OptionCriteria With {.OptionKey = "public_printing_instrument", .OptionValue = instrumentId}, auditUser)
		_utilitiesProcessor.Value.SetOption(New OptionCriteria With {.OptionKey = "public_printing_hi_instrument", .OptionValue = historicalIndexInstrumentId}, auditUser)
	End Sub
End Class
