Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.POCO
Imports BrateNo.Processors

''' <summary>
''' Wraps ExportProcessor for grantor and grantee CSV data. Each processor is created only on its
''' first use.
''' </summary>
Public Class ExportService

    Private _exportProcessor As Lazy(Of ExportProcessor)
    Private _melriBexcessor As Lazy(Of MelriBexcessor)
    Private ReadOnly _connectionString As String = String.Empty

    ''' <summary>
    ''' Creates a new ExportService. Outside of automated testing, all processors should be created via this constructor using Unity.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    ''' <summary>
    ''' Creates a new ExportService. Outside of automated testing, all processors should be created via this constructor using Unity.
    ''' </summary>
    ''' <param name="connectionString">The connection string to the databased used for the service.</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Sub _InitializeProcessors()
        _exportProcessor = New Lazy(Of ExportProcessor)(Function() _LoadExportProcessor())
        _melriBexcessor = New Lazy(Of MelriBexcessor)(Function() _LoadMelriBexcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Function _LoadExportProcessor() As ExportProcessor
        ' Nothing, empty and whitespace-only strings select the parameterless ExportProcessor.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New ExportProcessor()
        End If

        Return New ExportProcessor(_connectionString)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Function _LoadMelriBexcessor() As MelriBexcessor
        ' Unlike the other loaders, this has no whitespace check. MelriBexcessor always
        ' receives _connectionString, which is empty when the parameterless constructor was used.
        Return New MelriBexcessor(_connectionString)
    End Function

#Region " Grantor Grantee "

    ''' <summary>
    ''' Get grantor and grantee data for the given list of documentIds for export to CSV file
    ''' </summary>
    ''' <param name="documentIds">Containing Document Ids for selected documents</param>
    ''' <returns>List(GrantorGranteeExport)</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Function GetDataForGrantorGranteeCSVExport(documentIds As List(Of Integer)) As List(Of GrantorGranteeExport)
        Return _exportProcessor.Value.GetDataForGrantorGranteeCSVExport(documentIds)
    End Function

#End Region

End Class
