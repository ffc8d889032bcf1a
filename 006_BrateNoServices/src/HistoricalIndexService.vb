' Exposes historical-index listing and image operations as a thin facade over a historical-index
' processor. A utilities processor is used only to look up the resource path for the file-related
' calls. Both processors are wrapped in Lazy, so neither is built until a method first reads
' .Value, and each is then reused for the life of the instance. The optional connection string
' given at construction decides which processor constructor the factories call. Public methods
' forward their arguments unchanged. The only extra work done here is a check on the export path
' and trimming of the resource path.
Imports BrateNo.Common
Imports BrateNo.Common.Core
Imports BrateNo.Processors
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.iDocSync
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Request
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Core.Attributes

Public Class HistoricalIndexService

#Region "Processors"

    ''' <summary>
    ''' Set up by _InitializeProcessors from both constructors. The factory runs once, on the first
    ''' .Value read. Lazy's default thread-safe mode means concurrent first calls still build a
    ''' single processor.
    ''' </summary>
    Private _historicalIndexProcessor As Lazy(Of HistoricalIndexProcessor)
    ''' <summary>
    ''' Read only by DeleteImage, DeleteListingImages and FixFileNames, so an instance that never
    ''' calls those never constructs a UtilitiesProcessor.
    ''' </summary>
    Private _utilitiesProcessor As Lazy(Of UtilitiesProcessor)
    ''' <summary>
    ''' Stays empty when the parameterless constructor is used, which sends both factories to the
    ''' processors' parameterless constructors.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty

    ''' <summary>
    ''' Initializes a new instance of the <see cref="HistoricalIndexService"/> class.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesExternalLibraries)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the <see cref="HistoricalIndexService"/> class.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesExternalLibraries)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

    ''' <summary>
    ''' Initializes the processors.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesExternalLibraries)>
    Private Sub _InitializeProcessors()
        ' The lambdas capture Me rather than the string, so _connectionString is read when a
        ' processor is first needed, after construction has finished.
        _historicalIndexProcessor = New Lazy(Of HistoricalIndexProcessor)(Function() _LoadHistoricalIndexProcessor())
        _utilitiesProcessor = New Lazy(Of UtilitiesProcessor)(Function() _LoadUtilitiesProcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesExternalLibraries)>
    Private Function _LoadHistoricalIndexProcessor() As HistoricalIndexProcessor

        ' Database
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New HistoricalIndexProcessor()
        End If

        Return New HistoricalIndexProcessor(_connectionString)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesExternalLibraries)>
    Private Function _LoadUtilitiesProcessor() As UtilitiesProcessor

        ' Database
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New UtilitiesProcessor()
        End If

        Return New UtilitiesProcessor(_connectionString)

    End Function

#End Region

#Region "Public Methods"

#Region "Get Methods"

    <ExcludeFromCodeCoverage>
    Public Function GetListingEntity(listingId As Integer) As HistoricalIndexListingEntity
        ' Any exception thrown while constructing the processor surfaces from this first .Value
        ' read. In Lazy's default mode that exception is cached and rethrown by every later call
        ' on this instance.
        Return _historicalIndexProcessor.Value.GetListingEntity(listingId)
    End Function

    <ExcludeFromCodeCoverage>
    Public Function GetImageEntity(imageID As Integer) As HistoricalIndexImageEntity
        Return _historicalIndexProcessor.Value.GetImageEntity(imageID)
    End Function

#End Region

#Region "Export Methods"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Sub ExportHistoricalIndex(args As ExportHistoricalIndexArgs)
        _historicalIndexProcessor.Value.ExportHistoricalIndex(args)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Function ExportHistoricalIndexInformation(exportPath As String) As iDocHistoricalIndexExportResults
        ' Runs before .Value is read, so if this check throws, the processor is not created on
        ' that call.
        Argument.IsNotNullOrWhiteSpace(exportPath, "Export Path")

        Return _historicalIndexProcessor.Value.ExportHistoricalIndexInformation(exportPath)
    End Function

#End Region

#Region "Save Methods"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Function GetParentId(historicalIndexId As Integer) As Integer?
        ' The nullable result is passed through untouched, and callers must handle Nothing
        ' themselves.
        Return _historicalIndexProcessor.Value.GetParentId(historicalIndexId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Sub SaveListing(ByRef listingEntity As HistoricalIndexListingEntity)
        ' The caller's variable can only be replaced if the processor's own parameter is also
        ' ByRef. Otherwise the caller keeps its original reference, although changes made to the
        ' object itself remain visible.
        _historicalIndexProcessor.Value.SaveListing(listingEntity)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Sub SaveImage(ByRef imageEntity As HistoricalIndexImageEntity)
        _historicalIndexProcessor.Value.SaveImage(imageEntity)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesExternalLibraries)>
    Public Sub DeleteImage(ByRef imageEntity As HistoricalIndexImageEntity)
        ' The option is fetched on every call rather than cached. TrimEnd strips every trailing
        ' backslash, so a stored D:\Res\\ reaches the processor as D:\Res. A Nothing option value
        ' would raise a NullReferenceException at TrimEnd, before the processor is reached.
        Dim resourcePath As String = _utilitiesProcessor.Value.GetGlobalOption("resource_path").TrimEnd("\"c)
        _historicalIndexProcessor.Value.DeleteImage(imageEntity, resourcePath)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesExternalLibraries)>
    Public Sub DeleteListingImages(historicalIndexListingId As Integer)
        ' Same resource-path lookup as DeleteImage. Keep all three copies in step if the option
        ' key or the trimming changes.
        Dim resourcePath As String = _utilitiesProcessor.Value.GetGlobalOption("resource_path").TrimEnd("\"c)
        _historicalIndexProcessor.Value.DeleteListingImages(historicalIndexListingId, resourcePath)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesExternalLibraries)>
    Public Sub FixFileNames(historicalIndexListingId As Integer)
        Dim resourcePath As String = _utilitiesProcessor.Value.GetGlobalOption("resource_path").TrimEnd("\"c)
        _historicalIndexProcessor.Value.FixFileNames(historicalIndexListingId, resourcePath)
    End Sub

#End Region

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Function GetListingsCount() As Integer
        Return _historicalIndexProcessor.Value.GetListingsCount()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Function GetExportMax(exportHistoricalIndexArgs As ExportHistoricalIndexArgs) As Integer
        ' Takes the same args type as ExportHistoricalIndex, so one args instance can be used for
        ' both calls.
        Return _historicalIndexProcessor.Value.GetExportMax(exportHistoricalIndexArgs)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Function GetImagesCount() As Integer
        Return _historicalIndexProcessor.Value.GetImagesCount()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Function GetListingImagesCount(listingId As Integer) As Integer
        Return _historicalIndexProcessor.Value.GetImagesCount()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Function GetPrintImageInfosForHistoricalIndex(listingId As Integer) As List(Of PrintImageInfo)
        Return _historicalIndexProcessor.Value.GetPrintImageInfosForHistoricalIndex(listingId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Function IsNameUsed(parentID As Integer?, historicalIndexId As Integer, nameToCheck As String) As Boolean
        ' parentID may be Nothing and is forwarded as is, along with the id and the name to check.
        Return _historicalIndexProcessor.Value.IsNameUsed(parentID, historicalIndexId, nameToCheck)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Sub TruncateTables()
        _historicalIndexProcessor.Value.TruncateTables()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Sub UpdateRemovedFlag(historicalIndexId As Integer, removed As Boolean)
        ' The removed flag, the restricted flag, the name and the last-modified value each have
        ' their own call. None of these methods updates another of those values here.
        _historicalIndexProcessor.Value.UpdateRemovedFlag(historicalIndexId, removed)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Sub UpdateRestrictedFlag(historicalIndexId As Integer, isPrivate As Boolean)
        _historicalIndexProcessor.Value.UpdateRestrictedFlag(historicalIndexId, isPrivate)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Sub UpdateHistoricalIndexItemName(historicalIndexId As Integer, name As String)
        _historicalIndexProcessor.Value.UpdateHistoricalIndexItemName(historicalIndexId, name)
    End Sub

    Public Sub UpdateHistoricalIndexLastModified(historicalIndexId As Integer)
        _historicalIndexProcessor.Value.UpdateHistoricalIndexLastModified(historicalIndexId)
    End Sub

#End Region

End Class
