#Region " Imports "

Imports BrateNo.Common.POCO
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Processors

#End Region

''' <summary>
''' Forwards document export and logging calls to one iDocExportProcessor per service instance,
''' created on first use.
''' </summary>
Public Class MelriBexExportService

#Region " Declarations "

    ' This variable is flagged as lazy, which means it doesn't get initialized until its 
    ' value property is used (e.g. iDocExportProcessor.Value), which is very convenient when we need to 
    ' use the same processor from multiple methods below and the processor requires an expensive initialization.
    Private _iDocExportProcessor As Lazy(Of iDocExportProcessor)

    ' This is optional; it allows a particular instance of the Service class to use a connection string
    ' other than the one defined by default
    Private ReadOnly _connectionString As String = String.Empty

#End Region

#Region " Constructors "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

#End Region

#Region " Defaults "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Sub _InitializeProcessors()
        ' Created lazily. If constructing the processor fails, Lazy caches the exception and
        ' rethrows it on every later call, including the logging methods.
        _iDocExportProcessor = New Lazy(Of iDocExportProcessor)(Function() _LoadiDocSyncProcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Function _LoadiDocSyncProcessor() As iDocExportProcessor
        ' A connection string that is Nothing, empty or whitespace-only falls back to the
        ' parameterless constructor.
        Return If(String.IsNullOrWhiteSpace(_connectionString), New iDocExportProcessor(), New iDocExportProcessor(_connectionString))
    End Function

#End Region

#Region " iDocSyncExport Processing "
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function DoExport(criteria As Common.Criteria.iDocExportCriteria) As Common.iDocSync.iDocExportResults
        ' criteria is dereferenced here, so passing Nothing fails before the export starts.
        ' This first read of .Value also creates the processor, so the entry log and the
        ' export always share one instance. criteria.EnableLogging is passed along as the
        ' logging switch.
        _iDocExportProcessor.Value.WriteEventLog("Entering Service DoExport Function", Diagnostics.EventLogEntryType.Information, criteria.EnableLogging)

        Return _iDocExportProcessor.Value.DoExport(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub PerformInitialExportLogging()
        _iDocExportProcessor.Value.PerformInitialExportLogging()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function PerformInitialExportValidation(filter As String, filePath As String) As Common.iDocSync.iDocExportResults
        Return _iDocExportProcessor.Value.PerformInitialExportValidation(filter, filePath)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub WriteToDebugLog(message As String, debugMode As Boolean)
        _iDocExportProcessor.Value.WriteToDebugLog(message, debugMode)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub WriteEventLog(message As String, entryType As System.Diagnostics.EventLogEntryType, isLoggingEnabled As Boolean)
        _iDocExportProcessor.Value.WriteEventLog(message, entryType, isLoggingEnabled)
    End Sub

#End Region

End Class
