' Exposes image operations as a thin facade over a single ImageProcessor. Every public method
' passes its arguments to that processor and returns its result, if any, unchanged. The processor
' sits behind a Lazy that both constructors set up through _InitializeProcessors, so it is built
' on the first .Value access and reused by every later call on the same instance. An optional
' connection string, fixed at construction, decides which ImageProcessor constructor the factory
' calls.
#Region " Imports "

Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Processors

#End Region

''' <summary>
''' Each instance builds its own ImageProcessor, so instances never share one.
''' </summary>
Public Class ImageService

#Region " Declarations "

    ' This variable is flagged as lazy, which means it doesn't get initialized until its 
    ' value property is used (e.g. imageProcessor.Value), which is very convenient when we need to 
    ' use the same processor from multiple methods below and the processor requires an expensive initialization.
    Private _imageProcessor As Lazy(Of ImageProcessor)

    ' This is optional; it allows a particular instance of the Service class to use a connection string
    ' other than the one defined by default
    Private ReadOnly _connectionString As String = String.Empty

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Without a connection string the field stays String.Empty, so the processor is built with its
    ''' parameterless constructor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New(connectionString As String)
        ' A Nothing or whitespace-only value also falls back to the parameterless processor
        ' constructor, because the loader tests it with String.IsNullOrWhiteSpace. The ReadOnly
        ' field can only be set in a constructor like this one.
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

#End Region

#Region " Defaults "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Sub _InitializeProcessors()
        ' In the default Lazy mode the factory runs at most once per instance, even under
        ' concurrent first access. An exception it throws is cached and rethrown on every later
        ' Value access.
        _imageProcessor = New Lazy(Of ImageProcessor)(Function() _LoadImageProcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Function _LoadImageProcessor() As ImageProcessor
        Return If(String.IsNullOrWhiteSpace(_connectionString), New ImageProcessor(), New ImageProcessor(_connectionString))
    End Function

#End Region
#Region " Image Processing "
    ''' <summary>
    ''' This class makes no argument checks, so nulls, unknown ids and failures are left to the
    ''' processor. The first method called on an instance triggers the processor's construction.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub AddImageEntity(imageEntityToAdd As Common.Entities.ImageEntity)
        _imageProcessor.Value.AddImageEntity(imageEntityToAdd)
    End Sub
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetImagesByDocumentId(documentId As Integer) As List(Of Common.POCO.ImageInfo)
        Return _imageProcessor.Value.GetImagesByDocumentId(documentId)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetImageEntitiesForDocument(documentId As Integer) As List(Of Common.Entities.ImageEntity)
        Return _imageProcessor.Value.GetImageEntitiesForDocument(documentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetImageEntity(imageId As Integer) As Common.Entities.ImageEntity
        Return _imageProcessor.Value.GetImageEntity(imageId)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetPrintImageInfosForDocument(documentId As Integer) As List(Of Common.POCO.PrintImageInfo)
        Return _imageProcessor.Value.GetPrintImageInfosForDocument(documentId)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub UpdateImage(currentImage As Common.Entities.ImageEntity)
        _imageProcessor.Value.UpdateImage(currentImage)
    End Sub
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub UpdateImageFileAndPath(imageId As Integer, relativePath As String, fileName As String)
        _imageProcessor.Value.UpdateImageFileAndPath(imageId, relativePath, fileName)
    End Sub
    ''' <summary>
    ''' Targets one page, found by document id and page number. The next method updates every image
    ''' of the document.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub UpdateLastModifiedDateToNow(documentId As Integer, pageNumber As Integer)
        _imageProcessor.Value.UpdateLastModifiedDateToNow(documentId, pageNumber)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub UpdateLastModifiedDateToNowOnAllImagesForDocument(documentId As Integer)
        _imageProcessor.Value.UpdateLastModifiedDateToNowOnAllImagesForDocument(documentId)
    End Sub
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetImagesByPath(path As String) As List(Of Common.POCO.PathCorrectionImage)
        Return _imageProcessor.Value.GetImagesByPath(path)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetImageTypeEntities() As List(Of Common.Entities.ImageTypeEntity)
        Return _imageProcessor.Value.GetImageTypeEntities()
    End Function


#End Region
End Class
