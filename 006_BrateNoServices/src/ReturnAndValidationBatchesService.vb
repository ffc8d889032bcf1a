Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Processors

''' <summary>
''' Facade over ReturnAndValidationBatchesProcessor. The processor is created once, on first use.
''' </summary>
Public Class ReturnAndValidationBatchesService
    ''' <summary>
    ''' Not ReadOnly, because it is assigned inside _InitializeProcessors rather than in a
    ''' constructor body; both constructors call that method, so the field is set before any public
    ''' member can run.
    ''' </summary>
    Private _returnAndValidationBatchesProcessor As Lazy(Of ReturnAndValidationBatchesProcessor)
    ''' <summary>
    ''' Unlike the other services, this field starts as String.Empty rather than Nothing.
    ''' String.IsNullOrWhiteSpace treats both the same, so the parameterless constructor still
    ''' selects the default processor.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleCodeLosesNothing)>
    Public Sub New()
        ' No connection string is set here, so the field keeps String.Empty and the factory later
        ' chooses the parameterless processor constructor.
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleCodeLosesNothing)>
    Public Sub New(ByVal connectionString As String)
        ' Assigned before _InitializeProcessors, and read only when the lazy factory first runs.
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleCodeLosesNothing)>
    Private Sub _InitializeProcessors()
        ' A Lazy built from a factory alone uses the thread-safe execution-and-publication mode,
        ' so an exception thrown by the factory is cached and rethrown on every later Value access
        ' of this service instance.
        _returnAndValidationBatchesProcessor = New Lazy(Of ReturnAndValidationBatchesProcessor)(Function()
                                                                                                    ' The lambda captures Me, so _connectionString is
                                                                                                    ' read at first Value access, not now.
                                                                                                    Return _LoadReturnAndValidationBatchesProcessor()
                                                                                                End Function)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleCodeLosesNothing)>
    Private Function _LoadReturnAndValidationBatchesProcessor() As ReturnAndValidationBatchesProcessor
        ' A whitespace-only connection string is treated the same as none.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New ReturnAndValidationBatchesProcessor
        Else
            ' Any string with at least one non-whitespace character is passed on unchanged and
            ' untrimmed.
            Return New ReturnAndValidationBatchesProcessor(_connectionString)
        End If
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleCodeLosesNothing)>
    Public Function GetBatchForPreview(args As ReturnValidateBatchReversalPreviewArgs) As List(Of ReturnAndValidatePreviewListingEntity)
        ' Whichever public member runs first triggers creation of the processor; all members then
        ' share that one instance and return its results unchanged.
        Return _returnAndValidationBatchesProcessor.Value.GetBatchForPreview(args)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleCodeLosesNothing)>
    Public Function GetBatchInformation(batchId As Integer) As ReturnAndValidationBatchInformation
        Return _returnAndValidationBatchesProcessor.Value.GetBatchInformation(batchId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Function GetBatchListing(criteria As ReturnAndValidationBatchCriteria) As List(Of StandardComboBoxItem)
        Return _returnAndValidationBatchesProcessor.Value.GetBatchListing(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Function ReverseBatch(ByVal args As ReverseBatchArgs) As ReturnAndValidateReversalResponse
        ' The reversal response object comes straight from the processor; this layer neither
        ' checks nor alters it.
        Return _returnAndValidationBatchesProcessor.Value.ReverseBatch(args)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Sub SaveBatchEntity(ByVal batchEntity As ReturnValidationBatchEntity)
        ' This method reports no outcome itself; any failure reaches the caller as whatever
        ' exception the processor throws.
        _returnAndValidationBatchesProcessor.Value.SaveBatchEntity(batchEntity)
    End Sub
End Class
