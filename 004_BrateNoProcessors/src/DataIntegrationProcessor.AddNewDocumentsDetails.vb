' Writes plain-text report files into the output folder from the first shared settings page after
' a data integration run. Each writer checks its inputs and builds a file name from the mode and
' StartTime. It removes tags from the GetFormattedReviewText header, adds totals and then sorted
' listings, and passes the text to _WriteAllTextToFile. The duplicate-image writer reads a results
' object passed to it. The two images-only writers read the shared _imagesOnlyCreateNewResults
' field, so that field must be filled before they run. All names use StartTime to the second, so
' the reports from one run share the same fourteen-digit stamp.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports Microsoft.VisualBasic.FileIO

Partial Public Class DataIntegrationProcessor

#Region "PROCESSOR VARIABLES"
#End Region

#Region "WRITE DATA INTEGRATION RESULTS FILES"
    ''' <summary>
    ''' Reports the image files mapped to more than one location, grouped by document, for the
    ''' analyze, validate or run pass of a create or update.
    ''' </summary>
    <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.GuiOutput)>
    Private Sub _WriteDataWithMappedImagesSourceDuplicateResults(ByVal args As DataIntegrationWizardDataArgs, ByVal results As DataIntegrationWorkerReadFileResults)
        ' Without wizard data there is no output folder or mode to pick a name from, so the method
        ' returns without writing anything.
        If _wizardData Is Nothing OrElse results Is Nothing Then
            Return
        End If

        ' A file is written only when at least one document has a duplicate image, so a clean run
        ' leaves no empty report.
        If results.Documents.Any(Function(doc)
                                     Return doc.DuplicateImageFiles.Any
                                 End Function) Then
            Dim outputFileName As String
            ' Images-only create mode always gets the analyze name, whether or not it is
            ' validating. For the other modes, the validate flag and create-versus-update pick one
            ' of four names. Any Step2Choice other than IMAGES_AND_DATA_CREATE_NEW takes the
            ' update name.
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.IMAGES_ONLY_CREATE_NEW Then
                outputFileName = $"data_analyze_duplicate_image_files_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            ElseIf args.IsValidating Then
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.IMAGES_AND_DATA_CREATE_NEW Then
                    outputFileName = $"data_create_validate_duplicate_image_files_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                Else
                    outputFileName = $"data_update_validate_duplicate_image_files_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                End If
            Else
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.IMAGES_AND_DATA_CREATE_NEW Then
                    outputFileName = $"data_create_duplicate_image_files_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                Else
                    outputFileName = $"data_update_duplicate_image_files_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                End If
            End If
            Dim filePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)

            Dim txt As New StringBuilder
            ' The lazy pattern removes each tag on its own. A greedy one would remove everything
            ' from the first "<" to the last ">" on a line, including the text between the tags.
            Dim formattedReviewText As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
            txt.AppendLine(formattedReviewText)
            txt.AppendLine($"Total # of documents with duplicate images mapped: {results.Documents.Where(Function(doc) doc.DuplicateImageFiles.Any).Count.ToString("N0")}")
            ' This sums the duplicate listings and not their locations. For example, one document
            ' with two duplicated file names, each found three times, adds 2 here, while the
            ' per-file lines below show 3 instances each.
            txt.AppendLine($"Total # of duplicate images mapped: {results.Documents.Sum(Function(doc) doc.DuplicateImageFiles.Count).ToString("N0")}")
            txt.AppendLine()

            'create a listing of the duplicate files
            For Each item As DataIntegrationWizardDocument In results.Documents.Where(Function(doc) doc.DuplicateImageFiles.Any).OrderBy(Function(doc) doc.DocumentNumber).ToList
                txt.AppendLine($"Document Number:{item.DocumentNumber}")
                For Each duplicate As DuplicateFileListing In item.DuplicateImageFiles.OrderBy(Function(i) i.FileName).ToList
                    txt.AppendLine($"  {duplicate.FileName}: {duplicate.LocationsFound.Count.ToString("N0")} instances")
                    For Each location As String In duplicate.LocationsFound.OrderBy(Function(cl) cl).ToList
                        ' Location lines are indented by four spaces plus a tab, below the
                        ' two-space file name lines.
                        txt.AppendLine($"    {vbTab}{location}")
                    Next
                Next
                txt.AppendLine()
            Next

            _WriteAllTextToFile(txt.ToString, filePath)
        End If
    End Sub

    ''' <summary>
    ''' Reports the images-only create documents whose pages were not sequential. A document that
    ''' had page 1 is listed among those created, and one without page 1 among those not added.
    ''' </summary>
    <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.GuiOutput)>
    Private Sub _WriteImagesOnlyAddNewDocumentsNonSequentialPagesFile(ByVal validationOnly As Boolean,
                                                                      ByVal baseTitle As String,
                                                                      ByVal secondaryTitle As String,
                                                                      ByVal connectionText As String)
        ' The data comes from the shared field and not from a parameter, so calling this before
        ' the field is filled writes nothing.
        If _imagesOnlyCreateNewResults Is Nothing OrElse _wizardData Is Nothing Then
            Return
        End If

        ' validationOnly adds "validate_" after "images_create_" so that a dry run does not take
        ' the real run's file name.
        Dim outputFileName As String = $"images_create_{If(validationOnly, "validate_", String.Empty)}non_sequential_pages_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        Dim filePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)

        Dim txt As New StringBuilder
        Dim formattedReviewText As String = Regex.Replace(GetFormattedReviewText(baseTitle,
                                                                                 secondaryTitle,
                                                                                 connectionText, True),
                                                          "<.*?>",
                                                          String.Empty)
        txt.AppendLine(formattedReviewText)
        txt.AppendLine($"Total # of documents that have non-sequential pages: {_imagesOnlyCreateNewResults.NonSequentialPages.Count.ToString("N0")}")
        ' Counts pages across all listings. For example, two documents with 2 and 3 non-sequential
        ' pages give 5.
        txt.AppendLine($"Total # of images {If(validationOnly, "that would not be added", "not added")}: {_imagesOnlyCreateNewResults.NonSequentialPages.Sum(Function(item) item.NonSequentialPages.Count).ToString("N0")}")
        txt.AppendLine()

        ' Each section heading is written only when that group has entries, so a report with no
        ' created documents goes straight to the not-added section.
        If _imagesOnlyCreateNewResults.NonSequentialPages.Where(Function(item) item.DocumentCreated).OrderBy(Function(item) item.DocumentNumber).Any Then
            txt.AppendLine($"Documents with non-sequential pages that were created (had at least page 1)")
            txt.AppendLine()
            For Each listing As NonSequentialPagesListing In _imagesOnlyCreateNewResults.NonSequentialPages.Where(Function(item) item.DocumentCreated).OrderBy(Function(item) item.DocumentNumber).ToList
                txt.AppendLine($"  {listing.DocumentNumber}")
                For Each page As Integer In listing.NonSequentialPages.OrderBy(Function(item) item).ToList
                    txt.AppendLine($"    Page {page}")
                Next
                txt.AppendLine()
            Next
        End If

        If _imagesOnlyCreateNewResults.NonSequentialPages.Where(Function(item) Not item.DocumentCreated).OrderBy(Function(item) item.DocumentNumber).Any Then
            ' The extra blank line separates this section from any listing written above it.
            txt.AppendLine()
            txt.AppendLine($"Documents with non-sequential pages that were not added (missing page 1)")
            txt.AppendLine()
            For Each listing As NonSequentialPagesListing In _imagesOnlyCreateNewResults.NonSequentialPages.Where(Function(item) Not item.DocumentCreated).OrderBy(Function(item) item.DocumentNumber).ToList
                txt.AppendLine($"  {listing.DocumentNumber}")
                For Each page As Integer In listing.NonSequentialPages.OrderBy(Function(item) item).ToList
                    txt.AppendLine($"    Page {page}")
                Next
                txt.AppendLine()
            Next
        End If

        _WriteAllTextToFile(txt.ToString, filePath)
    End Sub

    ''' <summary>
    ''' Lists each document the images-only create pass created, or would create when validating,
    ''' with its image count.
    ''' </summary>
    <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.GuiOutput)>
    Private Sub _WriteImagesOnlyAddNewDocumentsDocsAddedDetailFile(ByVal validationOnly As Boolean,
                                                                   ByVal baseTitle As String,
                                                                   ByVal secondaryTitle As String,
                                                                   ByVal connectionText As String)
        If _imagesOnlyCreateNewResults Is Nothing OrElse _wizardData Is Nothing Then
            Return
        End If

        ' Follows the same naming rule as the non-sequential report, so both files from one run
        ' differ only in their middle part.
        Dim outputFileName As String = $"images_create_{If(validationOnly, "validate_", String.Empty)}docs_added_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        Dim filePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)

        Dim txt As New StringBuilder
        Dim formattedReviewText As String = Regex.Replace(GetFormattedReviewText(baseTitle,
                                                                                 secondaryTitle,
                                                                                 connectionText, True),
                                                          "<.*?>",
                                                          String.Empty)
        txt.AppendLine(formattedReviewText)
        txt.AppendLine($"Number of documents {If(validationOnly, "that would be created", "created")}: {_imagesOnlyCreateNewResults.DocumentsCreated.Count.ToString("N0")}")
        txt.AppendLine()
        For Each listing As AddedDocumentListing In _imagesOnlyCreateNewResults.DocumentsCreated.OrderBy(Function(item) item.DocumentNumber).ToList
            ' Only counts above 1 use the plural, so a document with 1 page prints "1 image" and
            ' one with 0 pages prints "0 image".
            txt.AppendLine($"{listing.DocumentNumber}: {listing.Pages.Count} {If(listing.Pages.Count > 1, "images", "image")}")
        Next

        _WriteAllTextToFile(txt.ToString, filePath)
    End Sub
#End Region

End Class
