' Holds result data for image files: three integer counts and fifteen lists, which by name cover
' documents found or not found in MelriBex and in the data file, duplicate source files, bad file
' names and page problems. The class computes nothing; callers fill and read the public properties
' directly.
Imports AlbeTec.Enums
Imports AlbeTec.POCO.Lookups

Namespace AlbeTec.POCO.DataIntegrationWizard

    Public Class ImageResults

#Region "Class Variables"

#End Region

#Region "Constructor"
        ''' <summary>
        ''' Every list property starts as an empty list, so callers can Add without a null check;
        ''' the three Count properties are not set here and start at zero.
        ''' </summary>
        Public Sub New()
            Me.DocumentsFromImagesOLD = New List(Of String)
            Me.DocumentsFromImages = New List(Of DocumentWithPagesListing)
            Me.DocumentsNotFoundInMelriBex = New List(Of DocumentWithPagesListing)
            Me.DuplicateSourceFiles = New List(Of DuplicateFileListing)
            Me.DocumentsFoundInMelriBex = New List(Of DocumentWithPagesListing)
            Me.FileTypes = New List(Of StringIntegerContainer)
            Me.ImagesWithInvalidFileNameFormats = New List(Of String)
            Me.NonSequentialPages = New List(Of NonSequentialPagesListing)
            Me.NewDocumentsWithImages = New List(Of ImagesAddedToNewDocumentListing)
            Me.SourceFilesListing = New List(Of StringValueComboBoxItem)
            Me.DocumentsFoundInDataFile = New List(Of DocumentWithPagesListing)
            Me.DocumentsNotFoundInDataFile = New List(Of DocumentWithPagesListing)
            Me.ImagesWithNoMatchingDocumentNumber = New List(Of String)
            Me.ImagesWithDuplicatedPageNumbers = New List(Of StringIntegerContainer)
            Me.ImagesAddedToExistingDocuments = New List(Of DocumentWithPagesListing)
        End Sub
#End Region

#Region "Methods"

#End Region

#Region "Properties"

        ''' <summary>
        ''' Nothing in this class keeps these counts in step with each other or with the lists, so
        ''' the caller must set all three.
        ''' </summary>
        Public Property TifFilesOnDiskCount As Integer

        Public Property MultiPageTiffCount As Integer

        Public Property SinglePageTiffCount As Integer

        ''' <summary>
        ''' Holds plain strings, unlike DocumentsFromImages, which holds DocumentWithPagesListing
        ''' entries; the class does not link the two lists.
        ''' </summary>
        Public Property DocumentsFromImagesOLD As List(Of String)

        Public Property DocumentsFromImages As List(Of DocumentWithPagesListing)

        ''' <summary>
        ''' The class does not stop one document from appearing in both a found list and its
        ''' matching not-found list; the caller must keep them apart.
        ''' </summary>
        Public Property DocumentsNotFoundInMelriBex As List(Of DocumentWithPagesListing)

        Public Property DocumentsNotFoundInDataFile As List(Of DocumentWithPagesListing)

        Public Property DuplicateSourceFiles As List(Of DuplicateFileListing)

        Public Property DocumentsFoundInMelriBex As List(Of DocumentWithPagesListing)

        Public Property DocumentsFoundInDataFile As List(Of DocumentWithPagesListing)

        Public Property FileTypes As List(Of StringIntegerContainer)

        Public Property ImagesWithInvalidFileNameFormats As List(Of String)

        Public Property NonSequentialPages As List(Of NonSequentialPagesListing)

        Public Property NewDocumentsWithImages As List(Of ImagesAddedToNewDocumentListing)

        Public Property SourceFilesListing As List(Of StringValueComboBoxItem)

        Public Property ImagesWithNoMatchingDocumentNumber As List(Of String)

        Public Property ImagesWithDuplicatedPageNumbers As List(Of StringIntegerContainer)

        Public Property ImagesAddedToExistingDocuments As List(Of DocumentWithPagesListing)
#End Region

    End Class

End Namespace
