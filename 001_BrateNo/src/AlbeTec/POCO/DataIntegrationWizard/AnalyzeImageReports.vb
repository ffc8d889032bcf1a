' Data containers for the results of two image runs: a general analysis of image files, and
' attaching images to existing documents. They hold counts of TIFF files on disk and lists of
' documents, duplicates, invalid file names and non-sequential pages. Neither class contains any
' logic.
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class AnalyzeImageResults
    Public Sub New()

    End Sub

    Public Property TifFilesOnDiskCount As Integer
    Public Property MultiPageTiffCount As Integer
    Public Property SinglePageTiffCount As Integer
    ''' <summary>
    ''' Each list property is created empty along with the object, so callers can Add to it straight
    ''' away; the public setters still allow replacing it.
    ''' </summary>
    Public Property DocumentsFromImages As New List(Of String)
    Public Property DocumentsNotFound As New List(Of DocumentWithPagesListing)
    Public Property DuplicateSourceFiles As New List(Of DuplicateFileListing)
    Public Property ExistingDocuments As New List(Of DocumentWithPagesListing)
    Public Property FileTypes As New List(Of StringIntegerContainer)
    Public Property ImagesWithInvalidFileNameFormats As New List(Of String)
    Public Property NonSequentialPages As New List(Of NonSequentialPagesListing)
    Public Property NewDocumentsWithImages As New List(Of ImagesAddedToNewDocumentListing)
    Public Property SourceFilesListing As New List(Of Lookups.StringValueComboBoxItem)
End Class
Public Class ImagesOnlyAttachToExistingResults
    Public Sub New()

    End Sub
    Public Property ImagesWithInvalidFileNameFormats As New List(Of String)
    Public Property ImagesWithNoMatchingDocumentNumber As New List(Of String)
    ''' <summary>
    ''' Each entry pairs a string with an integer, using the same container type as FileTypes.
    ''' </summary>
    Public Property ImagesWithDuplicatedPageNumbers As New List(Of StringIntegerContainer)
    Public Property ImagesAddedToExistingDocuments As New List(Of DocumentWithPagesListing)
    Public Property NonSequentialPages As New List(Of NonSequentialPagesListing)
End Class
End Namespace
