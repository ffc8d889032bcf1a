Imports System.ComponentModel
Imports System.Data.Entity.Core.Objects
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Transactions
Imports Atalasoft.Imaging
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.DataAccess
Imports BrateNo.DataAccess.EF
Imports BrateNo.Processors.Tools
Imports BrateNoSecUtil
Imports ExpEval
Imports ExpEval.Core
Imports MoreLinq

Partial Public Class DataIntegrationProcessor

#Region "Write Detail Text Files"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DoesNotReturnAValue)>
    Private Sub _WriteImagesOnlyAttachToExistingDocumentsImagesAddedDetailFile(ByVal validationOnly As Boolean, ByVal baseTitle As String, ByVal secondaryTitle As String, ByVal connectionText As String)

        ' With no results or no wizard data, no file is written at all, not even an empty one.
        If _imagesOnlyAttachToExistingResults Is Nothing OrElse _wizardData Is Nothing Then
            Exit Sub
        End If

        ' With the remove-from-source choice and validationOnly set, the name reads
        ' "images_remove_and_attach_validate_images_added_" followed by the StartTime stamp
        ' and ".txt". The other two reports build their names the same way, so files from one
        ' run share a prefix and a stamp.
        Dim imagesAddedTxtFileName As String = $"images_{(If(_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImagesOnlyAttachToExistingDocumentsRemoveFromSourceDirectory, "remove_and_attach_", "attach_"))}{(If(validationOnly, "validate_", String.Empty))}images_added_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        Dim imagesAddedTxtFilePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, imagesAddedTxtFileName)

        Dim _sb As New StringBuilder

        ' The lazy pattern strips each tag on its own, so "<b>Title</b>" becomes "Title" and
        ' the text between tags is kept.
        Dim reviewText = Regex.Replace(GetFormattedReviewText(baseTitle, secondaryTitle, connectionText, True), "<.*?>", String.Empty)
        _sb.AppendLine(reviewText)

        ' Only documents with at least one page flagged AddToMelriBex count. For example, a
        ' document with 3 pages, 2 of them flagged, adds 1 to the document count and 2 to the
        ' image count.
        Dim documentsWithImagesAdded = _imagesOnlyAttachToExistingResults.DocumentsFromImages.Where(Function(item) item.Pages.Any(Function(image) image.AddToMelriBex)).ToList()

        ' This query is not materialized, so the Sum and the loop each enumerate it. The page
        ' filter reruns each time, but over the same list.
        Dim byDocumentNumberPagesAdded = From doc In documentsWithImagesAdded
                                         Select DocumentNumber = doc.DocumentNumber, PagesAdded = doc.Pages.Where(Function(page) page.AddToMelriBex).ToList()

        ' N0 adds group separators from the current culture, so 1234 prints as "1,234" under
        ' en-US.
        _sb.AppendLine($"Number of documents found that images {If(validationOnly, "will be added to", "were added to")}: {documentsWithImagesAdded.Count.ToString("N0")}")
        _sb.AppendLine($"Number of images {If(validationOnly, "that would be added", "added")}: {byDocumentNumberPagesAdded.Sum(Function(item) item.PagesAdded.Count).ToString("N0")}")
        _sb.AppendLine()

        For Each doc In byDocumentNumberPagesAdded

            ' Documents keep the order of DocumentsFromImages, and only the pages within each
            ' document are sorted.
            For Each page In doc.PagesAdded.OrderBy(Function(item) item.PageNumber).ToList()
                _sb.AppendLine($"{doc.DocumentNumber} - Page {page.PageNumber}")
            Next

        Next

        _WriteAllTextToFile(_sb.ToString(), imagesAddedTxtFilePath)

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DoesNotReturnAValue)>
    Private Sub _WriteImagesOnlyAttachToExistingDocumentsImageFilesNotDeletedDetailFile(ByVal validationOnly As Boolean, ByVal baseTitle As String, ByVal secondaryTitle As String, ByVal connectionText As String)

        If _imagesOnlyAttachToExistingResults Is Nothing OrElse _wizardData Is Nothing Then
            Exit Sub
        End If

        Dim imagesNotDeletedDiskTxtFileName As String = $"images_{(If(_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImagesOnlyAttachToExistingDocumentsRemoveFromSourceDirectory, "remove_and_attach_", "attach_"))}{(If(validationOnly, "validate_", String.Empty))}images_not_removed_from_disk_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        Dim imagesNotDeletedDiskTxtFilePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, imagesNotDeletedDiskTxtFileName)

        Dim _sb As New StringBuilder

        Dim reviewText = Regex.Replace(GetFormattedReviewText(baseTitle, secondaryTitle, connectionText, True), "<.*?>", String.Empty)
        _sb.AppendLine(reviewText)

        ' These two lists are built independently. A page that is both not found on disk and
        ' flagged ErrorRemoving is listed in both sections.
        Dim iamgesWithDiskFileNotFound = _imagesOnlyAttachToExistingResults.DocumentsFromImages.SelectMany(Function(doc) doc.ExistingPages.Where(Function(page) Not page.FoundOnDisk)).ToList()

        Dim iamagesWhereDiskFileNotDeleted = _imagesOnlyAttachToExistingResults.DocumentsFromImages.SelectMany(Function(doc) doc.ExistingPages.Where(Function(page) page.ErrorRemoving)).ToList()

        _sb.AppendLine($"Number of images that have a database entry but the file does not exist on disk: {iamgesWithDiskFileNotFound.Count.ToString("N0")}")
        _sb.AppendLine()
        For Each page In iamgesWithDiskFileNotFound
            _sb.AppendLine(page.FileName)
        Next

        _sb.AppendLine()
        _sb.AppendLine($"Number of images that have a database entry but the system was not able to remove the file from the disk: {iamagesWhereDiskFileNotDeleted.Count.ToString("N0")}")
        _sb.AppendLine()
        For Each page In iamagesWhereDiskFileNotDeleted
            _sb.AppendLine(page.FileName)
        Next

        _WriteAllTextToFile(_sb.ToString(), imagesNotDeletedDiskTxtFilePath)

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DoesNotReturnAValue)>
    Private Sub _WriteImagesOnlyAttachToExistingDocumentsImagesDeletedDetailFile(ByVal validationOnly As Boolean, ByVal baseTitle As String, ByVal secondaryTitle As String, ByVal connectionText As String)

        If _imagesOnlyAttachToExistingResults Is Nothing OrElse _wizardData Is Nothing Then
            Exit Sub
        End If

        Dim imagesDeletedTxtFileName As String = $"images_{(If(_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImagesOnlyAttachToExistingDocumentsRemoveFromSourceDirectory, "remove_and_attach_", "attach_"))}{(If(validationOnly, "validate_", String.Empty))}images_removed_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        Dim imagesDeletedTxtFilePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, imagesDeletedTxtFileName)

        Dim _sb As New StringBuilder

        Dim reviewText = Regex.Replace(GetFormattedReviewText(baseTitle, secondaryTitle, connectionText, True), "<.*?>", String.Empty)
        _sb.AppendLine(reviewText)

        ' Every existing page of a document counts as removed, with no per-page filter. Pages
        ' missing on disk or failing removal are also counted here.
        Dim documentsWithImages = _imagesOnlyAttachToExistingResults.DocumentsFromImages.Where(Function(item) item.ExistingPages.Any()).ToList()

        Dim byDocumentNumberPagesRemoved = From doc In documentsWithImages
                                           Select DocumentNumber = doc.DocumentNumber, PagesRemoved = doc.ExistingPages

        ' This is materialized once, so the total and the listing below come from the same
        ' snapshot.
        Dim byDocumentNumberPagesRemovedList = byDocumentNumberPagesRemoved.ToList()

        _sb.AppendLine($"Number of documents found that images {If(validationOnly, "will be removed from", "were removed from")}: {documentsWithImages.Count.ToString("N0")}")
        _sb.AppendLine($"Number of images {If(validationOnly, "that would be removed", "removed")}: {byDocumentNumberPagesRemovedList.Sum(Function(item) item.PagesRemoved.Count).ToString("N0")}")
        _sb.AppendLine()

        For Each doc In byDocumentNumberPagesRemovedList

            For Each page In doc.PagesRemoved.OrderBy(Function(item) item.PageNumber).ToList()
                _sb.AppendLine($"{doc.DocumentNumber} - Page {page.PageNumber}")
            Next

        Next

        _WriteAllTextToFile(_sb.ToString(), imagesDeletedTxtFilePath)

    End Sub

#End Region

End Class
