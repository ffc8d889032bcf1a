' Exposes department operations by forwarding each call to a department processor; building the
' edit-department data also calls an instrument processor. Both processors are wrapped in Lazy so
' that building the service creates neither one, and each is created on the first call that reads
' its Value. The connection string fixed at construction is shared by both factory functions. When
' it is blank, the processors use their parameterless constructors; otherwise they receive the
' string. Two methods check the id before delegating, and the rest pass their arguments through
' unchanged.
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Processors
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Core
Imports BrateNo.Common.POCO.InitializationInfo
Imports BrateNo.Common.Core.Attributes

Public Class DepartmentService

  ''' <summary>
  ''' These are assigned only in _InitializeProcessors, so every constructor must call it before any
  ''' public method reads Value, or that read throws a NullReferenceException. Lazy with a factory
  ''' defaults to thread-safe creation, so concurrent first calls still build one processor.
  ''' </summary>
  Private _departmentProcessor As Lazy(Of DepartmentProcessor)
  Private _instrumentProcessor As Lazy(Of InstrumentProcessor)
  ''' <summary>
  ''' Starts empty, so the parameterless constructor leaves it blank, which both loaders treat as a
  ''' request for the processors' parameterless constructors.
  ''' </summary>
  Private ReadOnly _connectionString As String = String.Empty

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConfiguredInOtherAssembly)>
  Public Sub New()
    _InitializeProcessors()
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConfiguredInOtherAssembly)>
  Public Sub New(connectionString As String)
    ' ReadOnly allows assignment only in a constructor. The factories read this field later, at
    ' first use, rather than at this point.
    _connectionString = connectionString
    _InitializeProcessors()
  End Sub


  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConfiguredInOtherAssembly)>
  Private Sub _InitializeProcessors()
    ' The lambdas capture the instance and run only when Value is first read, so no processor
    ' exists until a method needs one.
    _departmentProcessor = New Lazy(Of DepartmentProcessor)(Function() _LoadDepartmentProcessor())
    _instrumentProcessor = New Lazy(Of InstrumentProcessor)(Function() _LoadInstrumentProcessor())
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConfiguredInOtherAssembly)>
  Private Function _LoadDepartmentProcessor() As DepartmentProcessor
    ' IsNullOrWhiteSpace treats Nothing, "" and "   " alike, so New DepartmentService("   ")
    ' builds the same processor as New DepartmentService().
    If String.IsNullOrWhiteSpace(_connectionString) Then
      Return New DepartmentProcessor()
    End If

    Return New DepartmentProcessor(_connectionString)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConfiguredInOtherAssembly)>
  Private Function _LoadInstrumentProcessor() As InstrumentProcessor
    ' Applies the same blank-string rule as the department loader, so both processors are built
    ' against the same source.
    If String.IsNullOrWhiteSpace(_connectionString) Then
      Return New InstrumentProcessor()
    End If

    Return New InstrumentProcessor(_connectionString)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExecutesSQLCommands)>
  Public Function DeleteDepartmentAlongWithOptions(departmentId As Integer) As List(Of ValidationItem)
    ' The id gets no check here, so zero or negative values reach the processor unchanged.
    Return _departmentProcessor.Value.DeleteDepartmentAlongWithOptions(departmentId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExecutesSQLCommands)>
  Public Function DoesDepartmentUseAutoNumberForDirectIndexing(targetDepartmentID As Integer) As Boolean
    ' The guard runs before Value is read, so a rejected id on a first call never causes the
    ' processor to be created.
    Argument.IsNumericAndGreaterThanZero(targetDepartmentID, NameOf(targetDepartmentID))

    Return _departmentProcessor.Value.DoesDepartmentUseAutoNumberForDirectIndexing(targetDepartmentID)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConfiguredInOtherAssembly)>
  Public Function GetEditDepartmentInitializationInfo(departmentId As Integer) As EditDepartmentInitializationInfo
    ' This is the one method that reads both processors, so a first call here creates both.
    Dim initializationInfo As New EditDepartmentInitializationInfo

    initializationInfo.Department = _departmentProcessor.Value.GetDepartment(departmentId)

    ' A new InstrumentCriteria is built with its default values, so the instrument list doesn't
    ' depend on departmentId.
    initializationInfo.Instruments = _instrumentProcessor.Value.GetInstrumentsForSelection(New InstrumentCriteria)

    Return initializationInfo
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExecutesSQLCommands)>
  Public Function GetDepartmentsList() As List(Of DepartmentListItem)
    Return _departmentProcessor.Value.GetDepartmentsList()
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExecutesSQLCommands)>
  Public Function GetDepartmentName(departmentId As Integer) As String
    ' The id is validated here, but GetDepartment below forwards its id without this check.
    Argument.IsNumericAndGreaterThanZero(departmentId, NameOf(departmentId))

    Return _departmentProcessor.Value.GetDepartmentName(departmentId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExecutesSQLCommands)>
  Public Function GetDepartmentNameByDocumentId(documentId As Integer) As String
    Return _departmentProcessor.Value.GetDepartmentNameByDocumentId(documentId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExecutesSQLCommands)>
  Public Function GetDepartmentIdByDocumentId(documentId As Integer) As Integer
    Return _departmentProcessor.Value.GetDepartmentIdByDocumentId(documentId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExecutesSQLCommands)>
  Public Function GetDepartmentsThatResetIncrementalAnnually() As List(Of String)
    Return _departmentProcessor.Value.GetDepartmentsThatResetIncrementalAnnually()
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExecutesSQLCommands)>
  Public Function GetFeeStructureForDepartmentAndInstrument(departmentId As Integer, instrumentId As Integer) As FeeStructure
    Return _departmentProcessor.Value.GetFeeStructureForDepartmentAndInstrument(departmentId, instrumentId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExecutesSQLCommands)>
  Public Function GetNextDocumentNumber(args As GetNextDocNumberArgs, ByRef autoBook As AutoBookInfo) As String
    Return _departmentProcessor.Value.GetNextDocumentNumber(args, autoBook)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExecutesSQLCommands)>
   Public Sub ResetNextAvailableDocumentNumberForApplicableDepartments()
      _departmentProcessor.Value.ResetNextAvailableDocumentNumberForApplicableDepartments()
   End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExecutesSQLCommands)>
   Public Function GetAutoBook(args As AutoBookArgs) As AutoBookInfo
      Return _departmentProcessor.Value.GetAutoBook(args)
   End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExecutesSQLCommands)>
  Public Function GetDepartmentsForEditInstrumentFormGrid(instrumentID As Integer)
    Return _departmentProcessor.Value.GetDepartmentsForEditInstrumentFormGrid(instrumentID)
  End Function


  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExecutesSQLCommands)>
  Public Function GetDepartmentsForSelection(criteria As DepartmentCriteria) As List(Of StandardComboBoxItem)
    Return _departmentProcessor.Value.GetDepartmentsForSelection(criteria)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExecutesSQLCommands)>
  Public Function GetBookTypesForDepartments(departmentFilters As List(Of Integer), includeAdditionalItemFirst As Boolean, additionalFirstItemText As String) As List(Of StandardComboBoxItem)
    ' The filter list, the flag and the text for the extra first item are forwarded as given, so
    ' the processor decides how they shape the combo items.
    Return _departmentProcessor.Value.GetBookTypesForDepartments(departmentFilters, includeAdditionalItemFirst, additionalFirstItemText)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExecutesSQLCommands)>
  Public Function GetDepartment(departmentId As Integer) As Department
    Return _departmentProcessor.Value.GetDepartment(departmentId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExecutesSQLCommands)>
  Public Function SaveDepartment(department As Department, doValidation As Boolean) As List(Of ValidationItem)
    ' When doValidation is False, any checks are left to the processor, and the returned list is
    ' whatever it produces.
    Return _departmentProcessor.Value.SaveDepartment(department, doValidation)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExecutesSQLCommands)>
  Public Sub IncrementDepartmentNextAvailableDocumentNumber(departmentId As Integer)
    ' The id is forwarded with no range check.
    _departmentProcessor.Value.IncrementDepartmentNextAvailableDocumentNumber(departmentId)
  End Sub


  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExecutesSQLCommands)>
  <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
  Public Function IsNextAvailableDocNumberUsed(departmentId As Integer, charges As DataTable, inputs As List(Of ReceiptFeeInput), updateNextAvailable As Boolean) As Boolean
    ' The DataTable, the input list and the updateNextAvailable flag go to the processor
    ' unchanged. Whether the next number is also advanced depends only on that flag.
    Return _departmentProcessor.Value.IsNextAvailableDocNumberUsed(departmentId, charges, inputs, updateNextAvailable)
  End Function

End Class
