' Exposes data imports, receipt creation, image analysis, attachment and validation, and event
' logging by forwarding each call unchanged to one DataIntegrationProcessor. No constructor builds
' that processor. Each one stores a connection string, wizard data or both, then wraps creation in
' a Lazy. The first call to any public method builds the processor, and later calls reuse the same
' instance. Whether a non-blank connection string was stored decides which processor constructor
' is used.
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.Common.Enums
Imports System.Windows.Forms
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Processors

Public Class DataIntegrationService
    ''' <summary>
    ''' Not ReadOnly because it is assigned in _InitializeProcessors rather than in a constructor
    ''' body. It holds the single processor that every public method shares.
    ''' </summary>
    Private _dataIntegrationProcessor As Lazy(Of DataIntegrationProcessor)
    Private ReadOnly _wizardData As DataIntegrationWizardData
    ''' <summary>
    ''' Defaults to String.Empty, so the wizard-data-only constructor leaves it blank. A blank value
    ''' steers _LoadDataIntegrationProcessor to the processor constructor that takes only wizard
    ''' data.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty

    ''' <summary>
    ''' Leaves _wizardData as Nothing. That Nothing is still passed to the two-argument processor
    ''' constructor when the processor is first built.
    ''' </summary>
    Public Sub New(ByVal connectionString As String)
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TestInitializer)>
    Public Sub New(ByVal wizardData As DataIntegrationWizardData)
        _wizardData = wizardData
        _InitializeProcessors()
    End Sub

    ''' <summary>
    ''' Both fields are set before _InitializeProcessors runs. The Lazy factory reads them only when
    ''' its Value is first requested, so the processor sees the final field values.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TestInitializer)>
    Public Sub New(ByVal connectionString As String, ByVal wizardData As DataIntegrationWizardData)
        _connectionString = connectionString
        _wizardData = wizardData
        _InitializeProcessors()
    End Sub

    ''' <summary>
    ''' A Lazy built from only a factory uses the thread-safe ExecutionAndPublication mode. The
    ''' factory runs at most once, even if several first calls arrive together. If it throws, that
    ''' exception is cached and rethrown on every later Value access.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TestInitializer)>
    Private Sub _InitializeProcessors()
        _dataIntegrationProcessor = New Lazy(Of DataIntegrationProcessor)(Function() _LoadDataIntegrationProcessor())
    End Sub

    ''' <summary>
    ''' A connection string of "   " counts as blank, so the processor is built from _wizardData
    ''' alone. Any other non-whitespace text selects the constructor that takes both the connection
    ''' string and the wizard data.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TestInitializer)>
    Private Function _LoadDataIntegrationProcessor() As DataIntegrationProcessor
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New DataIntegrationProcessor(_wizardData)
        Else
            Return New DataIntegrationProcessor(_connectionString, _wizardData)
        End If
    End Function

#Region " Public Methods "

    ''' <summary>
    ''' Calling this or any other public method first triggers construction of the processor. Any
    ''' error from that construction surfaces at that call.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Sub ProcessData(args As DataIntegrationWizardDataArgs)
        _dataIntegrationProcessor.Value.ProcessData(args)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Sub ProcessCreateReceiptsFromDocuments(args As DataIntegrationWizardDataArgs)
        _dataIntegrationProcessor.Value.ProcessCreateReceiptsFromDocuments(args)
    End Sub

    ''' <summary>
    ''' Forwards to the processor's ProcessCustomerImport; the public name here adds a File suffix
    ''' that the processor method lacks. The instrument, TRS, city and subdivision wrappers below
    ''' follow the same naming pattern.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Sub ProcessCustomerImportFile(args As DataIntegrationWizardDataArgs)
        _dataIntegrationProcessor.Value.ProcessCustomerImport(args)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Sub ProcessInstrumentImportFile(args As DataIntegrationWizardDataArgs)
        _dataIntegrationProcessor.Value.ProcessInstrumentImport(args)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Sub ProcessTRSImportFile(args As DataIntegrationWizardDataArgs)
        _dataIntegrationProcessor.Value.ProcessTRSImport(args)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Sub ProcessCityImportFile(args As DataIntegrationWizardDataArgs)
        _dataIntegrationProcessor.Value.ProcessCityImport(args)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Sub ProcessSubdivisionImportFile(args As DataIntegrationWizardDataArgs)
        _dataIntegrationProcessor.Value.ProcessSubdivisionImport(args)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Sub ProcessDataAndImages(args As DataIntegrationWizardDataArgs)
        _dataIntegrationProcessor.Value.ProcessDataAndImages(args)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Sub AnalyzeImages(rootDirectory As String, args As DataIntegrationWizardDataArgs)
        _dataIntegrationProcessor.Value.AnalyzeImages(rootDirectory, args)
    End Sub

    ''' <summary>
    ''' Returns whatever MelriBexField the processor yields for the given enum value, without
    ''' changing it.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Function GetMelriBexField([field] As DataIntegrationWizardMelriBexFields) As Common.POCO.MelriBexField
        Return _dataIntegrationProcessor.Value.GetMelriBexField([field])
    End Function

    ''' <summary>
    ''' All four arguments, including isForTextOutput, pass straight through; the formatting they
    ''' control happens in the processor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Function GetFormattedReviewText(ByVal baseTitle As String,
                                           ByVal secondaryTitle As String,
                                           ByVal connectionText As String,
                                           ByVal isForTextOutput As Boolean) As String
        Return _dataIntegrationProcessor.Value.GetFormattedReviewText(baseTitle, secondaryTitle, connectionText, isForTextOutput)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Sub ProcessImagesOnlyAttachToExistingDocuments(args As DataIntegrationWizardDataArgs)
        _dataIntegrationProcessor.Value.ProcessImagesOnlyAttachToExistingDocuments(args)
    End Sub

    ''' <summary>
    ''' Unlike the attach-to-existing path, the create-new variants take the titles and connection
    ''' text directly instead of an args object.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Sub ProcessImagesOnlyCreateNew(baseTitle As String, secondaryTitle As String, connectionText As String)
        _dataIntegrationProcessor.Value.ProcessImagesOnlyCreateNew(baseTitle, secondaryTitle, connectionText)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Sub ValidateImagesOnlyAttachToExisting(args As DataIntegrationWizardDataArgs)
        _dataIntegrationProcessor.Value.ValidateImagesOnlyAttachToExisting(args)
    End Sub

    ''' <summary>
    ''' Mirrors ProcessImagesOnlyCreateNew's parameters, so the same three values can be validated
    ''' before that call is made.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Sub ValidateImagesOnlyCreateNew(baseTitle As String, secondaryTitle As String, connectionText As String)
        _dataIntegrationProcessor.Value.ValidateImagesOnlyCreateNew(baseTitle, secondaryTitle, connectionText)
    End Sub

    ''' <summary>
    ''' Logging also goes through the processor, so writing a log entry before any other call will
    ''' build the processor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Sub WriteEventLog(ByVal message As String, ByVal entryType As EventLogEntryType)
        _dataIntegrationProcessor.Value.WriteEventLog(message, entryType)
    End Sub

#End Region

End Class
