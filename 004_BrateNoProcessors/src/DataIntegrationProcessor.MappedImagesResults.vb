Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.BackgroundProcess
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports MoreLinq

Partial Public Class DataIntegrationProcessor



    Private Sub _WriteDataDocumentsWithNoImages(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerReadFileResults)
        ' Without wizard data or results there is no output folder or content, so no file is
        ' written.
        If _wizardData Is Nothing OrElse results Is Nothing Then Return

        'Data documents with no images
        If results.Documents.Any(Function(doc) doc.ImagesThatWillBeAdded.Count = 0) Then
            Dim outputFileName As String
            ' Analyze mode wins over IsValidating, so an analyze run always gets the
            ' "data_analyze_" prefix whether or not it validates.
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateOrUpdateAndAnalyzeFile Then
                outputFileName = $"data_analyze_document_missing_images_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            ElseIf args.IsValidating Then
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateFile Then
                    outputFileName = $"data_create_validate_document_missing_mages_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                Else
                    outputFileName = $"data_update_validate_document_missing_images_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                End If
            Else
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateFile Then
                    outputFileName = $"data_create_document_missing_images_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                Else
                    outputFileName = $"data_update_document_missing_mages_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                End If
            End If

            Dim outputFilePath = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)

            Dim builder As New StringBuilder()

            ' The non-greedy pattern strips markup tags one at a time, so "<b>Title</b>" becomes
            ' "Title" and any text between tags is kept.
            Dim formattedReviewText = Regex.Replace(GetFormattedReviewText(args.BaseTitle,
                                        args.SecondaryTitle,
                                        args.ConnectionText, True), "<.*?>", String.Empty)

            builder.AppendLine(formattedReviewText)

            ' This count includes every matching document, duplicates by DocumentNumber included,
            ' so it can be higher than the number of entries listed below.
            builder.AppendLine($"Number of documents that have no valid images: {results.Documents.Where(Function(d) Not d.ImagesThatWillBeAdded.Any()).Count().ToString("N0")}")
            builder.AppendLine()
            ' MoreLINQ DistinctBy keeps the first document per DocumentNumber after sorting, so
            ' each number is listed once.
            For Each doc As DataIntegrationWizardDocument In results.Documents.Where(Function(d) d.ImagesThatWillBeAdded.Count = 0).OrderBy(Function(d) d.DocumentNumber).DistinctBy(Function(d) d.DocumentNumber).ToList()
                builder.AppendLine($"Document Number:{doc.DocumentNumber}")
                builder.AppendLine()
            Next

            _WriteAllTextToFile(builder.ToString(), outputFilePath)

        End If

    End Sub

    Private Sub _WriteDataWithMappedImagesImagesAddedResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerReadFileResults)
        If _wizardData Is Nothing OrElse results Is Nothing Then Return
        'Data documents with images
        If results.Documents.Any(Function(doc) doc.ImagesThatWillBeAdded.Any()) Then
            Dim outputFileName As String
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateOrUpdateAndAnalyzeFile Then
                outputFileName = $"data_analyze_added_images_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            ElseIf args.IsValidating Then
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateFile Then
                    outputFileName = $"data_create_validate_added_images_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                Else
                    outputFileName = $"data_update_validate_added_images_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                End If
            Else
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateFile Then
                    outputFileName = $"data_create_added_images_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                Else
                    outputFileName = $"data_update_added_images_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                End If
            End If

            Dim outputFilePath = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)

            Dim builder As New StringBuilder()

            Dim formattedReviewText = Regex.Replace(GetFormattedReviewText(args.BaseTitle,
                                        args.SecondaryTitle,
                                        args.ConnectionText, True), "<.*?>", String.Empty)
            builder.AppendLine(formattedReviewText)

            ' "that would be " is inserted when validating or analyzing, giving e.g. "Total # of
            ' images that would be added: 1,234"; N0 uses the current culture's group separator.
            builder.AppendLine($"Total # of documents with images {If(Not args.IsValidating AndAlso _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.CreateOrUpdateAndAnalyzeFile, String.Empty, "that would be ")}added: {results.Documents.Where(Function(doc) doc.ImagesThatWillBeAdded.Any()).Count().ToString("N0")}")
            builder.AppendLine($"Total # of images {If(Not args.IsValidating AndAlso _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.CreateOrUpdateAndAnalyzeFile, String.Empty, "that would be ")}added: {results.Documents.Sum(Function(doc) doc.ImagesThatWillBeAdded.Count).ToString("N0")}")
            builder.AppendLine()


            ' No DistinctBy here, so a DocumentNumber shared by several documents appears once per
            ' document.
            For Each doc As DataIntegrationWizardDocument In results.Documents.Where(Function(d) d.ImagesThatWillBeAdded.Any()).OrderBy(Function(d) d.DocumentNumber).ToList()
                builder.AppendLine($"Document Number:{doc.DocumentNumber}")
                ' Images are sorted by name within each document, so the order in the file does
                ' not follow the order they were found.
                For Each item As StringIntegerContainer In doc.ImagesThatWillBeAdded.OrderBy(Function(i) i.StringValue).ToList()
                    builder.AppendLine($"{ vbTab}{item.StringValue}")
                Next
                builder.AppendLine()
            Next

            _WriteAllTextToFile(builder.ToString(), outputFilePath)

        End If

    End Sub

    ''' <summary>
    ''' This report is written on every call, even when no line has a wrong field count, and its
    ''' name always carries the analyze prefix whatever the run mode.
    ''' </summary>
    Private Sub _WriteAnalyzeIncorrectFieldCountResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerReadFileResults)
        If _wizardData Is Nothing OrElse results Is Nothing Then Return


        ' All reports share StartTime, so files from one run carry the same timestamp suffix.
        Dim outputFileName = $"{data_analyze_lines_with_incorrect_field_count_name}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        Dim outputFilePath = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)

        Dim builder As New StringBuilder()

        Dim formattedReviewText = Regex.Replace(GetFormattedReviewText(args.BaseTitle,
                                        args.SecondaryTitle,
                                        args.ConnectionText, True), "<.*?>", String.Empty)
        builder.AppendLine(formattedReviewText)

        ' The total is extra plus missing, e.g. 3 lines with extra fields and 2 missing fields
        ' give 5.
        builder.AppendLine($"Number of lines with incorrect field counts (does not match 1st row): {(results.Documents.Sum(Function(doc) doc.LinesWithExtraFields.Count) + results.Documents.Sum(Function(doc) doc.LinesWithMissingFields.Count)).ToString("N0")}")
        builder.AppendLine($"     Number of lines with extra fields (does not match 1st row): {(results.Documents.Sum(Function(doc) doc.LinesWithExtraFields.Count)).ToString("N0")}")
        builder.AppendLine($"     Number of lines missing fields (does not match 1st row): {(results.Documents.Sum(Function(doc) doc.LinesWithMissingFields.Count)).ToString("N0")}")
        builder.AppendLine()

        builder.AppendLine($"lines with extra fields (does not match 1st row):")

        ' Lines are written in document order and then in the order stored on each document,
        ' without sorting; extra-field lines all come before missing-field lines.
        For Each doc As DataIntegrationWizardDocument In results.Documents.Where(Function(d) d.LinesWithExtraFields.Any()).ToList()

            For Each item As String In doc.LinesWithExtraFields
                builder.AppendLine($"    {item}")
            Next

        Next

        builder.AppendLine()

        builder.AppendLine($"lines with missing fields (does not match 1st row):")

        For Each doc As DataIntegrationWizardDocument In results.Documents.Where(Function(d) d.LinesWithMissingFields.Any()).ToList()

            For Each item As String In doc.LinesWithMissingFields
                builder.AppendLine($"    {item}")
            Next

        Next
        _WriteAllTextToFile(builder.ToString(), outputFilePath)

    End Sub


End Class
