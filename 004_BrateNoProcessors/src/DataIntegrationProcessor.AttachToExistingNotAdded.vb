Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports BrateNo.Common.Classes
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.Interfaces
Imports BrateNo.Common.Models
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.DataAccess
Imports BrateNoSecUtil
Imports Ionic.Zip
Imports MoreLinq
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.Codec
Imports Atalasoft.Imaging.ImageProcessing
Imports PdfSaveOptions = Atalasoft.Imaging.Codec.Pdf.PdfSaveOptions

Partial Public Class DataIntegrationProcessor
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FileSystemOutput)>
    Private Sub _WriteImagesOnlyAttachToExistingDocumentsImagesNotAddedDetailFile(validationOnly As Boolean, baseTitle As String, secondaryTitle As String, connectionText As String)

        ' Nothing is written when no results or wizard data exist.
        If _imagesOnlyAttachToExistingResults Is Nothing OrElse _wizardData Is Nothing Then
            Exit Sub
        End If

        ' The prefix depends on the step 2 choice, and "validate_" is added only for a
        ' validation run. For example, a validation run of a plain attach gives
        ' "images_attach_validate_images_not_added_" followed by the start-time stamp and
        ' ".txt".
        Dim infoFile As String = $"images_{If(_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AttachOrReplaceExistingImagesOnly, "remove_and_attach_", "attach_")}{If(validationOnly, "validate_", String.Empty)}images_not_added_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        Dim infoFilePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, infoFile)
        Dim sb As New StringBuilder
        ' The non-greedy pattern removes each tag on its own, so "<b>x</b>" becomes "x" and
        ' the text between tags is kept.
        Dim cleanText As String = Regex.Replace(GetFormattedReviewText(baseTitle, secondaryTitle, connectionText, True), "<.*?>", String.Empty)
        sb.AppendLine(cleanText)


        ' Only documents with at least one page not added are kept. All the counts and lists
        ' below come from these, except the no-match-in-MelriBex section.
        Dim documentsWithMissingFiles = _imagesOnlyAttachToExistingResults.DocumentsFromImages.Where(Function(item) item.Pages.Any(Function(image) image.AddToMelriBex = False)).ToList
        Dim numberOfImagesNotAdded = documentsWithMissingFiles.SelectMany(Function(doc) doc.Pages.Where(Function(item) item.AddToMelriBex = False)).Count
        ' Pages duplicated in the source are left out of this count and its list, so they
        ' appear only under the duplicates section.
        Dim numberOfImagesFoundInMelriBex = documentsWithMissingFiles.SelectMany(Function(doc) doc.Pages.Where(Function(item) item.FoundInMelriBex = True AndAlso item.IsDuplicatedInSource = False)).Count
        Dim numberOfImagesNotTiff = documentsWithMissingFiles.SelectMany(Function(doc) doc.Pages.Where(Function(item) item.ValidFileFormat = False)).Count
        ' Invalid-format pages are excluded here so they are listed only under invalid file
        ' formats.
        Dim numberOfHangingImagesInSource = documentsWithMissingFiles.SelectMany(Function(doc) doc.Pages.Where(Function(item) item.DocumentFoundInDataFile = False AndAlso item.ValidFileFormat = True)).Count

        ' Unlike the other counts, this one counts across every imported document rather than
        ' only those with pages not added. It counts every page of a document that has no
        ' match in MelriBex.
        Dim numberHangingImagesInMelriBex = _imagesOnlyAttachToExistingResults.DocumentsFromImages.Where(Function(item) item.FoundInMelriBex = False).Sum(Function(item) item.Pages.Count)
        Dim numberOfImagesNonSequential = documentsWithMissingFiles.SelectMany(Function(doc) doc.Pages.Where(Function(item) item.IsNonSequential)).Count
        Dim numberOfImagesDuplicatedInSource = documentsWithMissingFiles.SelectMany(Function(doc) doc.Pages.Where(Function(item) item.IsDuplicatedInSource)).Count
        Dim numberOfSkippedExistingDocuments = documentsWithMissingFiles.SelectMany(Function(doc) doc.Pages.Where(Function(item) item.DocumentHasImagesAndSkipOptionSet)).Count

        ' Each category tests its own page flag, so one page can be counted in several
        ' sections. The section counts can therefore add up to more than this total.
        sb.AppendLine($"Total Number of images {If(validationOnly = True, "that would not be added", "not added")}: {numberOfImagesNotAdded} (files may appear in multiple categories)")
        sb.AppendLine()
        If _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.AttachOrReplaceExistingImagesOnly Then
            sb.AppendLine($"Number of images that already exist in MelriBex: {numberOfImagesFoundInMelriBex.ToString("N0")}")
            sb.AppendLine()
            For Each image In documentsWithMissingFiles.SelectMany(Function(doc) doc.Pages.Where(Function(item) item.FoundInMelriBex AndAlso item.IsDuplicatedInSource = False))
                sb.AppendLine($"  File: {image.FullFileName}")
            Next
        End If
        sb.AppendLine()

        sb.AppendLine($"Number of images duplicated in source: {numberOfImagesDuplicatedInSource.ToString("N0")}")
        sb.AppendLine()
        For Each image In documentsWithMissingFiles.SelectMany(Function(doc) doc.Pages.Where(Function(item) item.IsDuplicatedInSource = True))
            sb.AppendLine($"    File: {image.FullFileName}")
        Next
        sb.AppendLine()
        sb.AppendLine($"Number of images skipped because option is set to skip documents with existing images: {numberOfSkippedExistingDocuments.ToString("N0")}")
        sb.AppendLine()
        For Each image In documentsWithMissingFiles.SelectMany(Function(doc) doc.Pages.Where(Function(item) item.DocumentHasImagesAndSkipOptionSet))
            sb.AppendLine($"    File: {image.FullFileName}")
        Next
        sb.AppendLine()
        sb.AppendLine($"Number of .tif files with invalid file formats: {numberOfImagesNotTiff.ToString("N0")}")
        sb.AppendLine()
        For Each image In documentsWithMissingFiles.SelectMany(Function(doc) doc.Pages.Where(Function(item) item.ValidFileFormat = False))
            sb.AppendLine($"  {image.FullFileName}")
        Next

        If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.SeparateImportFolder Then
            sb.AppendLine()
            sb.AppendLine($"Number of images with no matching document in source file: {numberOfHangingImagesInSource.ToString("N0")}")
            sb.AppendLine()
            For Each image In documentsWithMissingFiles.SelectMany(Function(doc) doc.Pages.Where(Function(item) item.DocumentFoundInDataFile = False AndAlso item.ValidFileFormat = True))
                sb.AppendLine($"  {image.FullFileName}")
            Next
        End If
        ' This section is left out only for a validation run against a separate import folder.
        ' Choosing AttachOrReplaceExistingImagesOnlyAndIncludeType2 overrides that and always
        ' shows it.
        If (_wizardData.Step1Choice <> DataIntegrationWizardStep1Choice.SeparateImportFolder OrElse validationOnly = False) OrElse _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AttachOrReplaceExistingImagesOnlyAndIncludeType2 Then
            sb.AppendLine()
            sb.AppendLine($"Number of images with no matching document in MelriBex: {numberHangingImagesInMelriBex.ToString("N0")}")
            sb.AppendLine()
            For Each image In _imagesOnlyAttachToExistingResults.DocumentsFromImages.Where(Function(item) item.FoundInMelriBex = False).SelectMany(Function(item) item.Pages)
                sb.AppendLine($"  {image.FullFileName}")
            Next
        End If
        sb.AppendLine()
        sb.AppendLine($"Number of images classified as non-sequential (missing at least one previous page): {numberOfImagesNonSequential.ToString("N0")}")
        sb.AppendLine()

        ' Non-sequential pages are grouped by document number, so each document is printed
        ' once with its pages indented below it.
        Dim documentNumbers = documentsWithMissingFiles.Where(Function(doc) doc.Pages.Any(Function(item) item.IsNonSequential)).Select(Function(doc) New With {doc.DocumentNumber, .PagesNotAdded = doc.Pages.Where(Function(item) item.IsNonSequential).ToList})

        For Each docNum In documentNumbers
            sb.AppendLine($"  {docNum.DocumentNumber}")
            For Each page In docNum.PagesNotAdded
                sb.AppendLine($"    Page {page.PageNumber}")
            Next
        Next

        sb.AppendLine()

        ' The report is built fully in memory and written in one call at the end.
        _WriteAllTextToFile(sb.ToString(), infoFilePath)

    End Sub


End Class
