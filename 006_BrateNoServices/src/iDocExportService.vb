' Forwards iDoc export operations to a single iDocExportProcessor that is created lazily on first
' use: sync-history checks, export runs, initial validation and logging. The parameterless
' constructor leaves the connection string blank, so the processor's default constructor is used.
' Otherwise the supplied string is passed through, and every public method shares the same
' processor instance.
Imports BrateNo.Common.Arguments
Imports System.Windows.Forms
Imports BrateNo.Common.iDocSync
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Processors

Public Class iDocExportService
    Private _iDocExportProcessor As Lazy(Of iDocExportProcessor)
    Private ReadOnly _connectionString As String = String.Empty

    ''' <summary>
    ''' Leaves _connectionString as String.Empty, so the processor is later built with its
    ''' parameterless constructor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TestInitializer)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TestInitializer)>
    Public Sub New(ByVal connectionString As String)
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

    ''' <summary>
    ''' The factory runs once, on the first Value access. The resulting processor, or an exception
    ''' thrown while building it, is reused for all later calls.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TestInitializer)>
    Private Sub _InitializeProcessors()
        _iDocExportProcessor = New Lazy(Of iDocExportProcessor)(Function() _LoadiDocSyncProcessor())
    End Sub

    ''' <summary>
    ''' Whitespace-only strings count as blank here, just like an empty string.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TestInitializer)>
    Private Function _LoadiDocSyncProcessor() As iDocExportProcessor
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New iDocExportProcessor
        Else
            Return New iDocExportProcessor(_connectionString)
        End If
    End Function

#Region " Public Methods "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Function DoesCustomerHaveiDocSyncHistory(customerId As Integer) As Boolean
        Return _iDocExportProcessor.Value.DoesCustomerHaveiDocSyncHistory(customerId)
    End Function

    ''' <summary>
    ''' criteria is dereferenced for EnableLogging before the export starts, so a Nothing criteria
    ''' fails here before DoExport is reached. Whether the entry is actually written is left to the
    ''' processor through that flag.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Function DoExport(criteria As iDocExportCriteria) As iDocExportResults
        _iDocExportProcessor.Value.WriteEventLog("Entering Service DoExport Function", EventLogEntryType.Information, criteria.EnableLogging)
        Return _iDocExportProcessor.Value.DoExport(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Sub PerformInitialExportLogging()
        _iDocExportProcessor.Value.PerformInitialExportLogging()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Function PerformInitialExportValidation(filter As String, filePath As String) As iDocExportResults
        Return _iDocExportProcessor.Value.PerformInitialExportValidation(filter, filePath)
    End Function

    ''' <summary>
    ''' debugMode passes through unchanged; the processor decides whether the message is written.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Sub WriteToDebugLog(ByVal message As String, ByVal debugMode As Boolean)
        _iDocExportProcessor.Value.WriteToDebugLog(message, debugMode)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WrapperMethod)>
    Public Sub WriteEventLog(ByVal message As String, ByVal entryType As EventLogEntryType, ByVal isLoggingEnabled As Boolean)
        _iDocExportProcessor.Value.WriteEventLog(message, entryType, isLoggingEnabled)
    End Sub

#End Region

End Class
