' Collects the results of scanning image files. It holds counts of TIFF files and lists that sort
' documents and image file names into found, not found, invalid, duplicated, non-sequential and
' added groups. Every list property starts as an empty list, so callers can add to it or enumerate
' it without null checks.
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class ImageResults

    ''' <summary>
    ''' These three counts are set independently; nothing here keeps MultiPageTiffCount plus
    ''' SinglePageTiffCount equal to TifFilesOnDiskCount.
    ''' </summary>
    Public Property TifFilesOnDiskCount As Integer
    Public Property MultiPageTiffCount As Integer
    Public Property SinglePageTiffCount As Integer
    Public Property DocumentsFromImagesOLD As New List(Of String)
    Public Property DocumentsFromImages As New List(Of DocumentWithPagesListing)
    Public Property DocumentsNotFoundInMelriBex As New List(Of DocumentWithPagesListing)
    Public Property DocumentsNotFoundInDataFile As New List(Of DocumentWithPagesListing)
    Public Property DuplicateSourceFiles As New List(Of DuplicateFileListing)
    Public Property DocumentsFoundInMelriBex As New List(Of DocumentWithPagesListing)
    Public Property DocumentsFoundInDataFile As New List(Of DocumentWithPagesListing)
    Public Property FileTypes As New List(Of StringIntegerContainer)
    Public Property ImagesWithInvalidFileNameFormats As New List(Of String)
    Public Property InvalidTIFImages As New List(Of String)
    Public Property NonSequentialPages As New List(Of NonSequentialPagesListing)
    Public Property NewDocumentsWithImages As New List(Of ImagesAddedToNewDocumentListing)
    Public Property SourceFilesListing As New List(Of POCO.Lookups.StringValueComboBoxItem)
    Public Property ImagesWithNoMatchingDocumentNumber As New List(Of String)
    Public Property ImagesWithDuplicatedPageNumbers As New List(Of StringIntegerContainer)
    Public Property ImagesAddedToExistingDocuments As New List(Of DocumentWithPagesListing)
    Public Property MultiPageTiffFiles As New List(Of String)

End Class

End Namespace
