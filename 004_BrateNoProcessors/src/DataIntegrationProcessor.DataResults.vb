' Writes the text report files for one data integration run into the configured output folder.
' _WriteDataResultsToFiles creates that folder first, then calls each report writer, skipping some
' based on the wizard's step choices, legal indexing option and what the read results contain.
' _WriteDataImagesResults is one of those writers: it splits the documents into those with and
' without image pages and writes one report for each group. Every file name ends with the run's
' StartTime stamp, so all reports from one run share the same suffix.
Imports System.IO
Imports System.Text.RegularExpressions
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Resources
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.DataAccess
Imports BrateNo.Common.Helpers

Partial Public Class DataIntegrationProcessor


    ''' <summary>
    ''' Writes up to two reports, one listing documents that have image pages in the source and one
    ''' listing documents that have none; a call writes both when the documents are mixed.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FileSystemIO)>
    Private Sub _WriteDataImagesResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerReadFileResults)

        ' With no wizard data or no results there is nothing to name or list, so no file is
        ' written.
        If _wizardData Is Nothing OrElse results Is Nothing Then
            Return
        End If

        If results.Documents.Any(Function(item As DataIntegrationWizardDocument) item.Images.Count > 0) Then

            ' The title is picked from Step2Choice and, for create, update and annotate, from
            ' args.IsValidating. For any other Step2Choice it stays empty and the file name starts
            ' with the underscore.
            Dim title As String = String.Empty

            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeData Then
                title = data_analyze_docs_with_images_in_source_file_name
            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateNewIndexData Then
                If args.IsValidating Then
                    title = data_create_validate_docs_with_images_in_source_file_name
                Else
                    title = data_create_docs_with_images_in_source_file_name
                End If

            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.UpdateExistingIndexData OrElse
                    _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnnotateExistingIndexData Then
                If args.IsValidating Then
                    title = data_update_validate_docs_with_images_in_source
                Else
                    title = data_update_docs_with_images_in_source_file_name

                End If

            End If

            ' The "yyyyMMddHHmmss" stamp is always 14 digits, so a second call in the same run
            ' produces the same name and targets the same file.
            Dim fileOnly As String = $"{title}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            Dim fileFull As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileOnly)

            Dim sb As New System.Text.StringBuilder()

            ' The lazy pattern "<.*?>" removes each markup tag on its own, so "<b>Title</b>"
            ' becomes "Title" rather than the whole span being removed; the report is plain text.
            Dim newText As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
            sb.AppendLine(newText)
            ' "N0" adds group separators and no decimals, for example 1234 becomes "1,234" under
            ' an English culture.
            sb.AppendLine($"Number of documents with images in source: {results.Documents.Where(Function(item As DataIntegrationWizardDocument) item.Images.Count > 0).Count().ToString("N0")}")
            sb.AppendLine()

            ' Each document number is followed by its page numbers, indented five spaces and in
            ' the order stored in Images, then a blank line.
            For Each item As DataIntegrationWizardDocument In results.Documents.Where(Function(doc As DataIntegrationWizardDocument) doc.Images.Count > 0)
                sb.AppendLine($"{item.DocumentNumber}")
                For Each pagenumber As Integer In item.Images
                    sb.AppendLine($"     Page {pagenumber.ToString()}")
                Next
                sb.AppendLine()
            Next

            _WriteAllTextToFile(sb.ToString(), fileFull)

        End If

        ' This test is independent of the one above. A document with zero images lands only in
        ' this report, and one with any images lands only in the first.
        If results.Documents.Any(Function(item As DataIntegrationWizardDocument) item.Images.Count = 0) Then

            Dim title As String = String.Empty

            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeData Then
                title = data_anlyze_docs_with_no_images_in_source_file_name
            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateNewIndexData Then
                If args.IsValidating Then
                    title = data_create_validate_docs_with_no_images_in_source_file_name
                Else
                    title = data_create_docs_with_no_images_in_source_file_name
                End If

            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.UpdateExistingIndexData OrElse
                    _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnnotateExistingIndexData Then
                If args.IsValidating Then
                    title = data_update_validate_docs_with_no_images_in_source_file_name
                Else
                    title = data_update_docs_with_no_images_in_source_file_name
                End If

            End If

            Dim fileOnly As String = $"{title}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            Dim fileFull As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileOnly)

            Dim sb As New System.Text.StringBuilder()

            Dim newText As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
            sb.AppendLine(newText)
            sb.AppendLine($"Number of documents with no images in source: {results.Documents.Where(Function(item As DataIntegrationWizardDocument) item.Images.Count = 0).Count().ToString("N0")}")
            sb.AppendLine()

            ' Documents without images have no pages to list, so only their numbers are written.
            For Each item As DataIntegrationWizardDocument In results.Documents.Where(Function(doc As DataIntegrationWizardDocument) doc.Images.Count = 0)
                sb.AppendLine($"{item.DocumentNumber}")
            Next

            _WriteAllTextToFile(sb.ToString(), fileFull)

        End If

    End Sub

    ''' <summary>
    ''' Entry point for all run reports. The output folder must exist before any writer below runs,
    ''' so it is created first.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FileSystemIO)>
    Private Sub _WriteDataResultsToFiles(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerReadFileResults)

        If Not Directory.Exists(_wizardData.SharedSettingsPage1.OutputFileFolder) Then
            ' CreateDirectory also creates any missing parent folders.
            Directory.CreateDirectory(_wizardData.SharedSettingsPage1.OutputFileFolder)
        End If

        ' These three reports are written on every run, whatever the wizard choices.
        _WriteDataMainResults(args, results)
        _WriteDataFoundDocumentsResults(args, results)
        _WriteDataNotFoundDocumentsResults(args, results)
        ' The with/without-images reports only apply when the source documents lack images and
        ' images are being mapped in.
        If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.DocumentsWithoutImagesAddingMappedImages Then
            _WriteDataImagesResults(args, results)
        End If


        ' Writes the legal indexing report under LegalIndexWhenMissingSomeInfo only when some
        ' document has legals with missing subdivisions. Under LegalIndexEvenWhenDataIsMissing the
        ' report is written whatever the documents contain. DoNotLegalIndex writes nothing.
        If _wizardData.SharedSettingsPage1.LegalIndexing <> LegalIndexingOptions.DoNotLegalIndex AndAlso
            _wizardData.SharedSettingsPage1.LegalIndexing = LegalIndexingOptions.LegalIndexWhenMissingSomeInfo AndAlso
            results.Documents.Any(Function(doc As DataIntegrationWizardDocument) doc.LegalsWithMissingSubdivisions > 0) Then
            _WriteDataLegalIndexingResults(args, results)
        ElseIf _wizardData.SharedSettingsPage1.LegalIndexing <> LegalIndexingOptions.DoNotLegalIndex AndAlso
            _wizardData.SharedSettingsPage1.LegalIndexing = LegalIndexingOptions.LegalIndexEvenWhenDataIsMissing AndAlso
            (Not results.Documents.Any(Function(doc As DataIntegrationWizardDocument) doc.LegalsWithMissingSubdivisions > 0) OrElse
            results.Documents.Any(Function(doc As DataIntegrationWizardDocument) doc.LegalsWithMissingSubdivisions > 0)) Then
            _WriteDataLegalIndexingResults(args, results)
        End If


        ' The field count report is only produced for analyze runs, and only when some document
        ' has lines with too few or too many fields.
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeData AndAlso results.Documents.Any(Function(doc As DataIntegrationWizardDocument) doc.LinesWithMissingFields.Any OrElse doc.LinesWithExtraFields.Any) Then _WriteAnalyzeIncorrectFieldCountResults(args, results)
        ' The duplicate line report is attempted on every run.
        _WriteAnalyzeDataDuplicateLineResults(args, results)

        ' These field-value reports are skipped only for delete runs.
        If _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.DeleteExistingIndexData Then
            _WriteAnalyzeDataTruncatedFieldsResults(args, results)
            _WriteAnalyzeDataInvalidFieldValuesResults(args, results)
            _WriteAnalyzeDataFutureDateFieldValuesResults(args, results)
            _WriteAnalyzeDataMissingRelatedFieldValuesResults(args, results)
        End If

        If results.Documents.Any(Function(d) (d.LegalsWithInvalidCities.Any())) Then
            _WriteDataInvalidCitiesResults(args, results)
        End If

        ' Bad subdivisions and bad city/subdivision pairs share one report, so either condition
        ' triggers it.
        If results.Documents.Any(Function(d) (d.LegalsWithInvalidSubdivisions.Any())) OrElse
           results.Documents.Any(Function(d) (d.LegalsWithInvalidCitySubdivisionCombinations.Any())) Then
            _WriteDataInvalidSubdivisionsResults(args, results)
        End If


        If results.InvalidInstruments.Any() Then
            _WriteDataInvalidInstrumentsResults(args, results)
        End If

        ' Reports in this block apply only when the source documents already have images and
        ' images are being mapped.
        If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.DocumentsWithImagesAddingMappedImages Then
            _WriteDataWithMappedImagesSourceDuplicateResults(args, results)
            _WriteDataWithMappedImagesInvalidFileFormatResults(args, results)

            ' Every branch below assigns both names, so neither is used unset. Any Step2Choice
            ' other than analyze or create, including annotate and delete, gets the "update"
            ' names.
            Dim invalidTitle As String
            Dim multipageTitle As String

            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeData Then
                invalidTitle = $"data_analyze_invalid_tiff_images_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                multipageTitle = $"data_analyze_multipage_tiff_images_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            ElseIf args.IsValidating Then
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateNewIndexData Then
                    invalidTitle = $"data_create_validate_invalid_tiff_images_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                    multipageTitle = $"data_create_validate_multipage_tiff_images_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                Else
                    invalidTitle = $"data_update_validate_invalid_tiff_images_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                    multipageTitle = $"data_update_validate_multipage_tiff_images_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                End If
            Else
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateNewIndexData Then
                    invalidTitle = $"data_create_invalid_tiff_images_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                    multipageTitle = $"data_create_multipage_tiff_images_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                Else
                    invalidTitle = $"data_update_invalid_tiff_images_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                    multipageTitle = $"data_update_multipage_tiff_images_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                End If
            End If


            ' The result selector returns each inner path, so all documents' lists are flattened
            ' into one list. Duplicates are kept, and the list is then sorted with the default
            ' string order.
            Dim invalidImages As List(Of String) = results.Documents.SelectMany(Function(d) d.InvalidTIFImages, Function(d, i) i).OrderBy(Function(i) i).ToList()
            Dim multiPageImages As List(Of String) = results.Documents.SelectMany(Function(d) d.MultiPageTiffFiles, Function(d, i) i).OrderBy(Function(i) i).ToList()

            ' Both lists are passed even when empty; what gets written in that case is up to the
            ' called writers.
            _WriteImagesInvalidTifFileResults(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, invalidImages, invalidTitle, 0)
            _WriteImagesMultipageTifFileResults(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, multiPageImages, multipageTitle, 0)

            ' Non-sequential page reports are only written when at least one document has such
            ' pages.
            If results.Documents.Any(Function(doc As DataIntegrationWizardDocument) doc.NonSequentialPages.Any) Then
                _WriteDataWithMappedImagesNonSequentialPagesResults(args, results)
            End If

            ' These last two reports are written for every mapped-images run with existing images,
            ' without checking content first.
            _WriteDataWithMappedImagesImagesAddedResults(args, results)
            _WriteDataDocumentsWithNoImages(args, results)

        End If


    End Sub

End Class
