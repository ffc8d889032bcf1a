' Writes plain-text report files for an images-only run that creates new documents, or for a
' validation-only pass of that run. _WriteImagesOnlyAddNewDocumentsResults is the entry point. It
' calls the summary writer first and then calls each detail writer only when the matching result
' collections have entries. Last, it opens the output folder. Every writer reads the shared fields
' _imagesOnlyCreateNewResults and _wizardData and builds its text in a StringBuilder, starting
' with the review text stripped of tags. Each writer stamps its file name with StartTime, so all
' files from one run share the same timestamp suffix. The validationOnly flag adds a "validate_"
' prefix to file names and switches the wording between "would be" and past tense.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports MoreLinq
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Events.Processor.EventArguments
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.Containers.Models
Imports Ionic.Zip

Partial Public Class DataIntegrationProcessor

#Region " -- Writing functions when validation succeeds -- "

    ''' <summary>
    ''' Builds the detail report of images that produced no document and were not added to one. It
    ''' writes a grand total, then sections for existing documents, non-sequential pages whose
    ''' document was created, non-sequential pages whose document was not created, and images with
    ''' invalid file names. Each section gives a count followed by a sorted list.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Reporting)>
    Private Sub _WriteImagesOnlyAddNewDocumentsDocsNotAddedDetailFile(validationOnly As Boolean,
                                                                      baseTitle As String,
                                                                      secondaryTitle As String,
                                                                      connectionText As String)

        ' Nothing is written unless both the results and the wizard data exist, because the file
        ' path and every count depend on them.
        If _imagesOnlyCreateNewResults IsNot Nothing AndAlso _wizardData IsNot Nothing Then

            ' StartTime formatted as "yyyyMMddHHmmss" gives a sortable 14-digit suffix. A
            ' validation run therefore produces a name like
            ' "images_create_validate_docs_not_added_<timestamp>.txt".
            Dim fileName = String.Format("images_create_{0}docs_not_added_{1}.txt",
                                         If(validationOnly, "validate_", String.Empty),
                                         StartTime.ToString("yyyyMMddHHmmss"))

            Dim outputFile = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)

            Dim contentsSB = New StringBuilder()

            ' The lazy pattern "<.*?>" removes each tag on its own rather than everything between
            ' the first "<" and the last ">". For example, "<b>Title</b> text" becomes "Title
            ' text".
            Dim txt = Regex.Replace(GetFormattedReviewText(baseTitle, secondaryTitle, connectionText, True),
                                    "<.*?>", String.Empty)

            contentsSB.AppendLine(txt)

            ' The total adds three per-source counts: distinct existing documents, non-sequential
            ' entries counted once per DocumentNumber, and distinct invalid file names. For
            ' example, 2 existing documents, non-sequential entries for documents 5, 5 and 7, and
            ' 1 invalid name give 2 + 2 + 1 = 5.
            contentsSB.AppendLine(
                          String.Format(
                                   "Total Number of images {0}: {1}",
                                   If(validationOnly, "that would not create a document or be added to a document", "that did not create a document or get added to a document"),
                                   _imagesOnlyCreateNewResults.ExistingDocuments.Distinct.Count() +
                                   _imagesOnlyCreateNewResults.NonSequentialPages.DistinctBy(Function(item) item.DocumentNumber).Count +
                                   _imagesOnlyCreateNewResults.ImagesWithInvalidFileNameFormats.Distinct.Count
                                   )
                               )

            contentsSB.AppendLine()

            contentsSB.AppendLine(
                          String.Format(
                                   "  Number of documents that already exist: {0}",
                                   _imagesOnlyCreateNewResults.ExistingDocuments.Distinct.Count.ToString("N0")
                                   )
                               )

            ' Sorting with OrderBy(Function(x) x) puts the entries in string order.
            For Each item In _imagesOnlyCreateNewResults.ExistingDocuments.OrderBy(Function(x) x).ToList()
                contentsSB.AppendLine(
                              String.Format(
                                       "     {0}",
                                       item
                                       )
                                   )
            Next

            contentsSB.AppendLine()

            ' This Distinct compares whole NonSequentialPages items, not their DocumentNumber, so
            ' it may count differently from the DistinctBy used in the total above.
            contentsSB.AppendLine(
                          String.Format(
                                   "  Number of documents added where pages {0} due to missing previous pages: {1}",
                                   If(validationOnly, "would be skipped", "that were skipped"),
                                   _imagesOnlyCreateNewResults.NonSequentialPages.Where(
                                                                                        Function(item) item.DocumentCreated
                                                                                       ).Distinct.Count.ToString("N0")
                                   )
                               )

            ' Lists the document numbers of non-sequential entries whose document was still
            ' created, sorted by DocumentNumber. These are the documents whose later pages were
            ' dropped.
            For Each item In _imagesOnlyCreateNewResults.NonSequentialPages.
                                                         Where(Function(x) x.DocumentCreated).
                                                         OrderBy(Function(x) x.DocumentNumber).
                                                         ToList()
                contentsSB.AppendLine(
                              String.Format(
                                       "     {0}",
                                       item.DocumentNumber
                                       )
                                   )
            Next

            contentsSB.AppendLine()

            ' Entries with DocumentCreated False are documents that were never created because
            ' page 1 was missing.
            contentsSB.AppendLine(
                          String.Format(
                                   "  Number documents {0} due to missing page 1: {1}",
                                   If(validationOnly, "that would not be created", "that were not created"),
                                   _imagesOnlyCreateNewResults.NonSequentialPages.Where(
                                                                                        Function(item) Not item.DocumentCreated
                                                                                       ).Distinct.Count.ToString("N0")
                                   )
                               )

            ' Uses the same ordering as the previous list, but keeps only the entries whose
            ' document was not created.
            For Each item In _imagesOnlyCreateNewResults.NonSequentialPages.
                                                            Where(Function(x) Not x.DocumentCreated) _
                                                        .OrderBy(Function(x) x.DocumentNumber) _
                                                        .ToList()
                contentsSB.AppendLine(
                              String.Format(
                                       "     {0}",
                                       item.DocumentNumber
                                       )
                                   )
            Next

            contentsSB.AppendLine()

            ' This section holds the invalid .tif file names, which did not fit the expected
            ' naming format.
            contentsSB.AppendLine(
                          String.Format(
                                   "  Number of .tif files with invalid file formats: {0}",
                                   _imagesOnlyCreateNewResults.ImagesWithInvalidFileNameFormats.Distinct.Count.ToString("N0")
                                   )
                               )

            For Each item In _imagesOnlyCreateNewResults.ImagesWithInvalidFileNameFormats.
                                                            OrderBy(Function(x) x) _
                                                        .ToList()
                contentsSB.AppendLine(
                              String.Format(
                                       "    {0}",
                                       item
                                       )
                                   )
            Next

            ' All sections are gathered in memory first, and the report is written to disk in one
            ' call at the end.
            _WriteAllTextToFile(contentsSB.ToString(), outputFile)

        End If

    End Sub

    ''' <summary>
    ''' Entry point for reporting. It always calls the summary writer, then picks which detail files
    ''' to write based on the result collections, and finally opens the output folder in Explorer.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Reporting)>
    Private Sub _WriteImagesOnlyAddNewDocumentsResults(validationOnly As Boolean,
                                                       baseTitle As String,
                                                       secondaryTitle As String,
                                                       connectionText As String)

        _WriteImagesOnlyAddNewDocumentsSummaryFile(validationOnly, baseTitle, secondaryTitle, connectionText)

        ' The documents-added detail file is written only when at least one document was created.
        If _imagesOnlyCreateNewResults.DocumentsCreated.Any Then _
            _WriteImagesOnlyAddNewDocumentsDocsAddedDetailFile(validationOnly,
                                                               baseTitle,
                                                               secondaryTitle,
                                                               connectionText)

        ' The not-added file is triggered by existing documents, invalid file names, or
        ' non-sequential entries whose document was not created. Non-sequential entries whose
        ' document was created do not trigger it by themselves, even though that file has a
        ' section for them.
        If _imagesOnlyCreateNewResults.ExistingDocuments.Any OrElse
           _imagesOnlyCreateNewResults.ImagesWithInvalidFileNameFormats.Any OrElse
           _imagesOnlyCreateNewResults.NonSequentialPages.Any(Function(item) Not item.DocumentCreated) Then _
            _WriteImagesOnlyAddNewDocumentsDocsNotAddedDetailFile(validationOnly,
                                                                  baseTitle,
                                                                  secondaryTitle,
                                                                  connectionText)

        ' The non-sequential pages file is written when there is any non-sequential entry, whether
        ' or not its document was created.
        If _imagesOnlyCreateNewResults.NonSequentialPages.Any Then _
            _WriteImagesOnlyAddNewDocumentsNonSequentialPagesFile(validationOnly,
                                                                  baseTitle,
                                                                  secondaryTitle,
                                                                  connectionText)

        ' Opens Windows Explorer on the output folder so the user can see the reports. This runs
        ' whenever this method reaches its end.
        Process.Start("explorer.exe", _wizardData.SharedSettingsPage1.OutputFileFolder)

    End Sub

    ''' <summary>
    ''' Builds the summary report. It writes source counts, the number of documents created, one
    ''' combined count of images that produced nothing, and a breakdown of that count by cause.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Reporting)>
    Private Sub _WriteImagesOnlyAddNewDocumentsSummaryFile(validationOnly As Boolean,
                                                           baseTitle As String,
                                                           secondaryTitle As String,
                                                           connectionText As String)

        ' Uses the same guard as the detail writer: both the results and the wizard data must
        ' exist before the summary is written.
        If _imagesOnlyCreateNewResults IsNot Nothing AndAlso _wizardData IsNot Nothing Then

            Dim fileName = String.Format("images_create_{0}summary_{1}.txt",
                                         If(validationOnly, "validate_", String.Empty),
                                         StartTime.ToString("yyyyMMddHHmmss"))

            Dim outputFile = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)

            Dim contentsSB = New StringBuilder()

            Dim txt = Regex.Replace(GetFormattedReviewText(baseTitle, secondaryTitle, connectionText, True),
                                    "<.*?>", String.Empty)

            ' Merges the three "not created" sources into one list so that the Distinct count
            ' below removes overlaps across sources as well. For example, existing {"10","11"},
            ' non-sequential documents 11, 12, 12 and invalid {"x.tif"} give the list 10, 11, 11,
            ' 12, x.tif, which counts as 4. The detail file's total for the same data is 2 + 2 + 1
            ' = 5.
            Dim nonCreatedDocuments = New List(Of String)()
            nonCreatedDocuments.AddRange(_imagesOnlyCreateNewResults.ExistingDocuments)
            ' Non-sequential entries are reduced to one per DocumentNumber before merging, so a
            ' document with several skipped pages adds only one string.
            nonCreatedDocuments.AddRange(_imagesOnlyCreateNewResults.NonSequentialPages _
                                                                    .DistinctBy(Function(item) item.DocumentNumber) _
                                                                    .Select(Function(item) item.DocumentNumber) _
                                                                    .ToList())
            nonCreatedDocuments.AddRange(_imagesOnlyCreateNewResults.ImagesWithInvalidFileNameFormats)

            contentsSB.AppendLine(txt)

            ' TifFilesOnDiskCount is a stored count of .tif files in the source directory, not a
            ' count of any list built here.
            contentsSB.AppendLine(
                          String.Format(
                                   "Number of .tif files found in source directory: {0}",
                                   _imagesOnlyCreateNewResults.TifFilesOnDiskCount.ToString("N0")
                                   )
                               )

            ' DocumentsInSource is the set of documents read from the source files, and this line
            ' reports its size.
            contentsSB.AppendLine(
                          String.Format(
                                   "Number of documents found in source files: {0}",
                                   _imagesOnlyCreateNewResults.DocumentsInSource.Count.ToString("N0")
                                   )
                               )

            contentsSB.AppendLine(
                          String.Format(
                                  "Number of documents {0}: {1}",
                                  If(validationOnly, "that would be created", "created"),
                                  _imagesOnlyCreateNewResults.DocumentsCreated.Count.ToString("N0")
                                  )
                               )

            contentsSB.AppendLine(
                          String.Format(
                                   "Number of images {0}: {1}",
                                   If(validationOnly, "that would not generate documents (or be added to documents)", "that did not generate documents and were not added to documents"),
                                   nonCreatedDocuments.Distinct.Count.ToString("N0")
                                   )
                               )

            contentsSB.AppendLine(
                          String.Format(
                                   "  Number of documents that already exist: {0}",
                                   _imagesOnlyCreateNewResults.ExistingDocuments.Distinct.Count.ToString("N0")
                                   )
                               )

            ' Unlike the detail file, this breakdown counts non-sequential entries without
            ' Distinct, so each entry counts once.
            contentsSB.AppendLine(
                          String.Format(
                                   "  Number of documents created where pages were not added due to missing previous pages: {0}",
                                   _imagesOnlyCreateNewResults.NonSequentialPages.
                                                               Where(Function(item) item.DocumentCreated).
                                                               Count.ToString("N0")
                                   )
                               )


            contentsSB.AppendLine(
                          String.Format(
                                   "  Number of documents not created due to missing page 1: {0}",
                                   _imagesOnlyCreateNewResults.NonSequentialPages.
                                                               Where(Function(item) Not item.DocumentCreated).
                                                               Count.ToString("N0")
                                   )
                               )

            ' This count is also taken without Distinct, while the detail file counts distinct
            ' invalid names.
            contentsSB.AppendLine(
                          String.Format(
                                   "  Number of .tif files with invalid file formats: {0}",
                                   _imagesOnlyCreateNewResults.ImagesWithInvalidFileNameFormats.Count.ToString("N0")
                                   )
                               )

            ' The finished summary text is written to the output folder under the timestamped
            ' summary file name.
            _WriteAllTextToFile(contentsSB.ToString(), outputFile)

        End If

    End Sub

#End Region

End Class
