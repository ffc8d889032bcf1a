' Holds the per-document results gathered by the data integration wizard: identity fields, mapped
' values, yes/no outcome flags, counts, and lists of problems found in images, input lines and
' legal descriptions. The constructor gives every list property an empty list, so code filling in
' results can call Add straight away. Scalar properties without a constructor default stay at
' their type defaults until set by other code. A second class records a document number that
' appears more than once, with how many times it was seen.
Namespace BrateNo.Common.POCO.DataIntegrationWizard
    Public Class DataIntegrationWizardDocument

        ''' <summary>
        ''' Only the list properties, MappedImagePath and HasValidInstrument are initialised here.
        ''' Book, Page, FinalInstrument, MappedInstrument, MappedCity and MappedSubdivision stay
        ''' Nothing, every other Boolean starts False, and the integer counts start at zero.
        ''' </summary>
        Sub New(ByVal docNumber As String, docId As Long?, foundInMelriBex As Boolean)
            Me.DocumentNumber = docNumber
            ' The foundInMelriBex argument is stored as WasFoundInSystemOrSource and is not
            ' otherwise used.
            Me.WasFoundInSystemOrSource = foundInMelriBex
            Me.Images = New List(Of Integer)
            Me.ImagesDeletedFromDisk = New List(Of String)
            Me.ImagesErrorWhileDeleting = New List(Of String)
            Me.ImagesNotFoundOnDisk = New List(Of String)
            Me.ImagesFoundOnDisk = New List(Of String)
            Me.ImagesDeletedFromDatabase = New List(Of String)
            ' HasValidInstrument is the only flag that starts True, so a document counts as having
            ' a valid instrument until other code sets it False.
            Me.HasValidInstrument = True
            Me.LinesWithMissingFields = New List(Of String)
            Me.LinesWithExtraFields = New List(Of String)
            Me.MissingRelatedDocNumbers = New List(Of String)
            ' MappedImagePath starts as an empty string rather than Nothing, unlike the other
            ' string properties.
            Me.MappedImagePath = String.Empty
            Me.ImageFilesListing = New List(Of String)
            Me.DuplicateImageFiles = New List(Of DuplicateFileListing)
            Me.FileTypes = New List(Of StringIntegerContainer)
            Me.ImagesWithInvalidFileNameFormats = New List(Of String)
            Me.NonSequentialPages = New List(Of NonSequentialPagesListing)
            Me.MultiPageTiffFiles = New List(Of String)
            Me.InvalidTIFImages = New List(Of String)
            Me.MappedImagesFilesThatDontExist = New List(Of String)
            Me.ImageDirectoriesNotFoundOnDisk = New List(Of String)
            Me.ImagesThatWillBeAdded = New List(Of StringIntegerContainer)
            Me.MissingPageNumbers = New List(Of Integer)
            Me.LegalsWithInvalidCities = New List(Of String)
            Me.LegalsWithInvalidCitySubdivisionCombinations = New List(Of InvalidCitySubdivisionCombination)
            Me.LegalsWithInvalidSubdivisions = New List(Of String)
            ' When docId is Nothing, DocumentId keeps the Long default of 0. For example,
            ' New("A1", Nothing, False) yields DocumentId = 0, which cannot be told apart from an
            ' id that really is 0.
            If docId.HasValue Then
                Me.DocumentId = docId.Value
            End If
        End Sub

        Public Property LegalsWithInvalidCities As List(Of String)
        Public Property DocumentId As Long
        Public Property DocumentNumber As String
        Public Property MappedImagePath As String
        Public Property Book As String
        Public Property Page As String
        Public Property FinalInstrument As String
        Public Property MappedInstrument As String
        Public Property MappedCity As String
        Public Property MappedSubdivision As String
        Public Property WasFoundInSystemOrSource As Boolean
        Public Property Images As List(Of Integer)
        Public Property WasOrWillBeAdded As Boolean
        Public Property HasMappedImages As Boolean
        Public Property WasOrWillBeDeleted As Boolean
        Public Property IsAssociatedWithPrintQueue As Boolean
        Public Property IsAssociatedWithReceipt As Boolean
        Public Property ImagesDeletedFromDisk As List(Of String)
        Public Property ImagesErrorWhileDeleting As List(Of String)
        Public Property ImagesNotFoundOnDisk As List(Of String)
        Public Property ImagesFoundOnDisk As List(Of String)
        Public Property ImagesDeletedFromDatabase As List(Of String)
        Public Property ImageFileWasDeleted As Boolean
        Public Property DataTypeValidationError As Boolean
        Public Property WasOrWillBeUpdated As Boolean
        Public Property UsedMappedInstrument As Boolean
        Public Property UseDefaultInstrument As Boolean
        Public Property HasValidInstrument As Boolean
        Public Property LinesWithExtraFields As List(Of String)
        Public Property LinesWithMissingFields As List(Of String)
        Public Property MissingRelatedDocNumbers As List(Of String)
        Public Property ImageFilesListing As List(Of String)
        Public Property DuplicateImageFiles As List(Of DuplicateFileListing)
        Public Property FileTypes As List(Of StringIntegerContainer)
        Public Property ImagesWithInvalidFileNameFormats As List(Of String)
        Public Property NonSequentialPages As List(Of NonSequentialPagesListing)
        ''' <summary>
        ''' The integer counts are independent of the lists. Nothing here keeps MultiPageTiffCount
        ''' equal to MultiPageTiffFiles.Count, so whoever fills them in must keep them consistent.
        ''' </summary>
        Public Property MultiPageTiffCount As Integer
        Public Property MultiPageTiffFiles As List(Of String)
        Public Property SinglePageTiffCount As Integer
        Public Property TifFilesOnDiskCount As Integer
        Public Property InvalidTIFImages As List(Of String)
        Public Property MappedImagesFilesThatDontExist As List(Of String)
        Public Property ImageDirectoriesNotFoundOnDisk As List(Of String)
        Public Property ImagesThatWillBeAdded As List(Of StringIntegerContainer)
        Public Property MissingPageNumbers As List(Of Integer)
        ''' <summary>
        ''' These two are plain counts, while the invalid-city and invalid-subdivision results are
        ''' lists of individual entries.
        ''' </summary>
        Public Property LegalsWithMissingCities As Integer
        Public Property LegalsWithMissingSubdivisions As Integer
        Public Property LegalsWithInvalidSubdivisions As List(Of String)
        Public Property LegalsWithInvalidCitySubdivisionCombinations As List(Of InvalidCitySubdivisionCombination)
        Public Property ErrorSaving As Boolean

    End Class

    ''' <summary>
    ''' Has no constructor, so DocumentNumber starts as Nothing and DocumentID and Instances start
    ''' at zero until they are assigned.
    ''' </summary>
    Public Class DataIntegrationWizardDuplicatedDocument
        Public Property DocumentID As Integer
        Public Property DocumentNumber As String
        Public Property Instances As Integer

    End Class

End Namespace
