' Writes plain-text reports about image analysis into the wizard's output folder: non-sequential
' pages, documents not found, multi-page TIF files and source files found in more than one place.
' Each writer returns without writing when the wizard data or its input is Nothing, or when there
' is nothing to report. Otherwise it builds a header from GetFormattedReviewText with markup
' stripped, adds totals formatted with "N0" and sorted detail lines, and passes the whole text to
' _WriteAllTextToFile. File names pair a fixed prefix with StartTime as a 14-digit year-to-second
' stamp, so every report from one run shares the same stamp. _WriteAnalyzeImagesResultsToFiles is
' the entry point that calls the writers in a fixed order.
Option Strict On

Imports System.IO
Imports System.ServiceModel
Imports System.Text
Imports System.Text.RegularExpressions
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.Codec
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Exceptions
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.BatchCreator
Imports BrateNo.Common.POCO.Data
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.DataAccess.Core.Repositories
Imports MoreLinq
Imports IxroliaAtalasoft

Partial Public Class DataIntegrationProcessor


#Region "Non-Sequential Pages Result Log Files"

    ''' <summary>
    ''' Writes out the data table with mapped images non-sequential pages result
    ''' </summary>  
    ''' <param name="args">arguments holding information for this process</param>
    ''' <param name="results">reading data file results containing count information for data integration</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodContainsLoggingLogic)>
    Private Sub _WriteDataWithMappedImagesNonSequentialPagesResults(args As DataIntegrationWizardDataArgs,
                                                                    results As DataIntegrationWorkerReadFileResults)
        ' Both objects must be present; if either is Nothing the method returns quietly without
        ' writing anything or throwing.
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
            ' A file is only created when at least one document has a non-empty NonSequentialPages
            ' collection, so a clean run leaves no empty report behind.
            If (results.Documents.Any(Function(doc) doc.NonSequentialPages.Any())) Then
                Dim fileName As String

                ' The name depends on the mode. AnalyzeImages ignores IsValidating, and any other
                ' Step2Choice splits on validation, then on CreateDocuments versus everything else
                ' ("update"). For example, CreateDocuments with IsValidating True gives
                ' data_create_validate_non_sequential_pages_ followed by the stamp.
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeImages Then
                    fileName = $"data_analyze_non_sequential_pages_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                Else
                    If args.IsValidating Then
                        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateDocuments Then
                            fileName = $"data_create_validate_non_sequential_pages_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                        Else
                            fileName = $"data_update_validate_non_sequential_pages_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                        End If
                    Else
                        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateDocuments Then
                            fileName = $"data_create_non_sequential_pages_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                        Else
                            fileName = $"data_update_non_sequential_pages_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                        End If
                    End If
                End If

                ' The report goes into the output folder from the first shared settings page,
                ' under the name chosen above.
                Dim outputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)

                Dim sb As New StringBuilder
                ' The lazy pattern "<.*?>" removes each tag-like span separately, so "<b>Batch</b>
                ' 7" becomes "Batch 7". A greedy "<.*>" would delete everything between the first
                ' "<" and the last ">".
                Dim reviewData As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle,
                                                                                args.SecondaryTitle,
                                                                                args.ConnectionText,
                                                                                True), "<.*?>", String.Empty)
                sb.AppendLine(reviewData)
                ' Counts only documents with at least one entry. "N0" adds group separators and no
                ' decimals, so 1234 prints as "1,234" under a culture that groups with commas.
                sb.AppendLine(String.Format("Total # of documents that have non-sequential pages: {0}",
                                            results.Documents.Where(Function(doc) doc.NonSequentialPages.Any()).Count().ToString("N0")))
                ' Adds up the size of each document's outer NonSequentialPages collection, while
                ' the loop below prints the pages nested inside each entry. A document with two
                ' entries holding 3 and 1 pages adds 2 here but prints four Page lines.
                sb.AppendLine(String.Format("Total # of images classified as non-sequential (missing at least one previous page): {0}",
                                            results.Documents.Sum(Function(doc) doc.NonSequentialPages.Count).ToString("N0")))
                sb.AppendLine()

                ' DocumentNumber is passed to AppendLine(String), so it is a string and sorts as
                ' text: "10" comes before "9".
                For Each doc In (From item In results.Documents Where item.NonSequentialPages.Any() Order By item.DocumentNumber)
                    sb.AppendLine(doc.DocumentNumber)

                    ' Entries keep their source order; only the pages inside each entry are
                    ' sorted, so pages from different entries are never merged into one sequence.
                    For Each nsp In doc.NonSequentialPages
                        For Each image In (From item In nsp.NonSequentialPages Order By item)
                            sb.AppendLine(String.Format("  Page {0}", image.ToString))
                        Next
                    Next

                    ' A blank line ends each document block so the blocks stay readable in the
                    ' text file.
                    sb.AppendLine()
                Next

                ' The whole report is built in memory and written in a single call at the end.
                _WriteAllTextToFile(sb.ToString(), outputFilePath)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes out the analyze image non-sequential pages result
    ''' </summary>  
    ''' <param name="args">arguments holding information for this process</param>
    ''' <param name="results">reading data file results containing count information for data integration</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodContainsLoggingLogic)>
    Private Sub _WriteAnalyzeImagesNonSequentialPagesResults(args As DataIntegrationWizardDataArgs,
                                                             results As ImageResults)
        ' Same null guards as the data-file variant. Here the input is ImageResults, whose
        ' NonSequentialPages list already holds one entry per document.
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
            If (results.NonSequentialPages.Any()) Then
                ' The name is the same in every Step2Choice and validation mode, because this
                ' report belongs only to image analysis.
                Dim fileName As String = $"images_analyze_non_sequential_pages_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                Dim outputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)


                Dim sb As New StringBuilder
                Dim reviewData As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle,
                                                                                args.SecondaryTitle,
                                                                                args.ConnectionText,
                                                                                True), "<.*?>", String.Empty)
                sb.AppendLine(reviewData)
                ' The document total is simply the number of entries, with no filtering for empty
                ' ones.
                sb.AppendLine(String.Format("Total # of documents that have non-sequential pages: {0}",
                                            results.NonSequentialPages.Count.ToString("N0")))
                ' Sums the pages nested in each entry, so the total matches the Page lines printed
                ' below. For example, two entries with 3 and 1 pages report 2 documents and 4
                ' images.
                sb.AppendLine(String.Format("Total # of images classified as non-sequential (missing at least one previous page): {0}",
                                            results.NonSequentialPages.Sum(Function(item) item.NonSequentialPages.Count).ToString("N0")))
                sb.AppendLine()

                ' Entries are ordered by DocumentNumber and pages by their own value, so two runs
                ' over the same input produce identical files.
                For Each nsp In (From item In results.NonSequentialPages Order By item.DocumentNumber)
                    sb.AppendLine(nsp.DocumentNumber)

                    For Each image In (From item In nsp.NonSequentialPages Order By item)
                        sb.AppendLine(String.Format("  Page {0}", image))
                    Next

                    sb.AppendLine()
                Next

                _WriteAllTextToFile(sb.ToString(), outputFilePath)
            End If
        End If
    End Sub

#End Region

#Region "Not Found Results Log Files"

    ''' <summary>
    ''' Writes out the analyze images not found documents result
    ''' </summary>  
    ''' <param name="args">arguments holding information for this process</param>
    ''' <param name="results">analyze images results containing count information for data integration</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodContainsLoggingLogic)>
    Private Sub _WriteImagesNotFoundDocumentsResults(args As DataIntegrationWizardDataArgs,
                                                    results As ImageResults)
        ' Returns without writing when either object is Nothing.
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
            ' CreateBatch reports documents missing from MelriBex, and OpenBatch reports
            ' documents missing from the data file. Any other Step1Choice writes nothing here.
            If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.CreateBatch AndAlso
                results.DocumentsNotFoundInMelriBex.Any() Then
                ' The MelriBex report always uses the analyze prefix, whatever Step2Choice or
                ' validation flag is set.
                Dim fileName As String = $"images_analyze_docsnotfound_in_melribex_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                Dim outputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)

                Dim sb As New StringBuilder
                Dim reviewData As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle,
                                                                                args.SecondaryTitle,
                                                                                args.ConnectionText,
                                                                                True), "<.*?>", String.Empty)
                sb.AppendLine(reviewData)
                sb.AppendLine(String.Format("Number of documents not found in MelriBex: {0}",
                                            results.DocumentsNotFoundInMelriBex.Count.ToString("N0")))
                sb.AppendLine()

                ' File.ReadAllText throws FileNotFoundException if no file with this name and
                ' stamp exists, and nothing in this method catches it.
                Dim dataString As String = File.ReadAllText(outputFilePath)

                ' The new header comes first and the earlier text follows it. The combined string
                ' replaces the file as a whole.
                _WriteAllTextToFile(sb.ToString() & dataString, outputFilePath)
            ElseIf _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.OpenBatch AndAlso
                    results.DocumentsNotFoundInDataFile.Any() Then
                ' Starts empty and is replaced by one of the prefix members below.
                Dim logFileNamePrefix As String = String.Empty

                ' This branch runs only for OpenBatch, so any Step2Choice other than AnalyzeImages
                ' is decided by the OpenBatch test in the last ElseIf. That gives an attach prefix
                ' chosen by IsValidating.
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeImages Then
                    logFileNamePrefix = images_analyze_docsnotfound_in_data_file_file_name
                ElseIf Not _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.OpenBatch AndAlso
                    _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateDocuments Then
                    If args.IsValidating Then
                        logFileNamePrefix = images_create_validate_docsnotfound_in_data_file_file_name
                    Else
                        logFileNamePrefix = images_create_docsnotfound_in_data_file_file_name
                    End If
                ElseIf _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.OpenBatch OrElse
                    _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AttachImages Then
                    If args.IsValidating Then
                        logFileNamePrefix = images_attach_validate_docsnotfound_in_data_file_file_name
                    Else
                        logFileNamePrefix = images_attach_docsnotfound_in_data_file_file_name
                    End If
                End If

                ' The file name is the prefix, an underscore, the run stamp and ".txt", matching
                ' the convention used by the other reports.
                Dim fileName As String = $"{logFileNamePrefix}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                Dim outputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)

                Dim sb As New StringBuilder
                Dim reviewData As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle,
                                                                                args.SecondaryTitle,
                                                                                args.ConnectionText,
                                                                                True), "<.*?>", String.Empty)
                sb.AppendLine(reviewData)
                sb.AppendLine(String.Format("Number of documents not found in data file: {0}",
                                            results.DocumentsNotFoundInDataFile.Count.ToString("N0")))
                sb.AppendLine()

                ' Same rule as the MelriBex branch: a report with this prefix and stamp
                ' must already exist, and its current text ends up below the new header.
                Dim dataString As String = File.ReadAllText(outputFilePath)

                _WriteAllTextToFile(sb.ToString() & dataString, outputFilePath)
            End If
        End If
    End Sub

#End Region

#Region "Analyze Image Result Log Files"

    ''' <summary>
    ''' Writes out the analyze images results
    ''' </summary>  
    ''' <param name="args">arguments holding information for this process</param>
    ''' <param name="results">analyze images results containing count information for data integration</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodContainsLoggingLogic)>
    Private Sub _WriteAnalyzeImagesResultsToFiles(args As DataIntegrationWizardDataArgs,
                                                  results As ImageResults)
        ' The writers run in this order. The found-documents writer runs before the not-found
        ' writer, which reads an existing file of the same name and stamp.
        _WriteAnalyzeImagesMainResults(args, results)
        _WriteImagesFoundDocumentsResults(args, results)
        _WriteImagesNotFoundDocumentsResults(args, results)

        _WriteAnalyzeImagesSourceDuplicateResults(args, results)
        _WriteAnalyzeImagesInvalidFileFormatResults(args, results)

        ' The invalid-TIF writer receives its file name and 0 from here rather than building the
        ' name itself. The same writer can then serve other modes under a different name.
        Dim outputFileName As String = $"images_analyze_invalid_tif_files_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        _WriteImagesInvalidTifFileResults(args.BaseTitle,
                                          args.SecondaryTitle,
                                          args.ConnectionText,
                                          results.InvalidTIFImages,
                                          outputFileName,
                                          0)

        outputFileName = $"images_analyze_multipage_tif_files_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        ' The optional count is left out, so it defaults to 0 and the multi-page report omits the
        ' invalid-documents line.
        _WriteImagesMultipageTifFileResults(args.BaseTitle,
                                            args.SecondaryTitle,
                                            args.ConnectionText,
                                            results.MultiPageTiffFiles,
                                            outputFileName)

        ' The callee checks for entries again, so this test only avoids a call that would write
        ' nothing.
        If results.NonSequentialPages.Any() Then
            _WriteAnalyzeImagesNonSequentialPagesResults(args, results)
        End If
    End Sub

    ''' <summary>
    ''' Writes out analyze images multipage tif files results
    ''' </summary>
    ''' <param name="baseTitle">base title to print</param>
    ''' <param name="secondaryTitle">secondary title to print</param>
    ''' <param name="connectionText">connection text to print</param>
    ''' <param name="multipageImages">list of multipage images</param>
    ''' <param name="outputFileName">name of the file to write out the list to</param>
    ''' <param name="docsWithInvalidImagesCount">a flag to indicate whether our processing is continuing with invalid images or not and the number of such images (default is 0)</param>
    Private Sub _WriteImagesMultipageTifFileResults(baseTitle As String,
                                                          secondaryTitle As String,
                                                          connectionText As String,
                                                          multipageImages As List(Of String),
                                                          outputFileName As String,
                                                          Optional docsWithInvalidImagesCount As Integer = 0)
        ' Does nothing when the wizard data or the list is Nothing, or when the list is empty.
        If _wizardData IsNot Nothing AndAlso multipageImages IsNot Nothing Then
            If multipageImages.Any() Then
                Dim outputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)

                Dim sb As New StringBuilder
                Dim reviewData As String = Regex.Replace(GetFormattedReviewText(baseTitle,
                                                                                secondaryTitle,
                                                                                connectionText,
                                                                                True), "<.*?>", String.Empty)
                sb.AppendLine(reviewData)

                ' The invalid-documents total is written only when a caller passes a positive
                ' count, which lets one writer produce either header.
                If docsWithInvalidImagesCount > 0 Then
                    sb.AppendLine(String.Format("Total # of documents with .tif files that are invalid: {0}",
                                                    docsWithInvalidImagesCount.ToString("N0")))
                End If

                sb.AppendLine(String.Format("Total # of multi-page .tif files: {0}",
                                            multipageImages.Count.ToString("N0")))
                ' Two blank lines separate the header from the list of files.
                sb.AppendLine()

                sb.AppendLine()

                ' Paths are sorted with the default string comparer. Each path is followed by a
                ' blank line; "images" holds a single path despite its plural name.
                For Each images In multipageImages.OrderBy(Function(item) item)
                    sb.AppendLine(images)
                    sb.AppendLine()
                Next

                _WriteAllTextToFile(sb.ToString(), outputFilePath)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes out the analyze images source duplicate results
    ''' </summary>  
    ''' <param name="args">arguments holding information for this process</param>
    ''' <param name="results">analyze images results containing count information for data integration</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodContainsLoggingLogic)>
    Private Sub _WriteAnalyzeImagesSourceDuplicateResults(args As DataIntegrationWizardDataArgs,
                                                          results As ImageResults)
        ' Returns without writing when either object is Nothing or no duplicates were recorded.
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
            If results.DuplicateSourceFiles.Any() Then
                Dim fileName As String = $"images_analyze_duplicate_source_files_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                Dim outputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)

                Dim sb As New StringBuilder
                Dim reviewData As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle,
                                                                                args.SecondaryTitle,
                                                                                args.ConnectionText,
                                                                                True), "<.*?>", String.Empty)
                sb.AppendLine(reviewData)
                ' The total counts distinct duplicated file names, not the number of copies found.
                sb.AppendLine(String.Format("Number of images duplicated in the source location: {0}",
                                            results.DuplicateSourceFiles.Count.ToString("N0")))
                sb.AppendLine()

                ' Each file name is followed by how many locations held it, e.g. "a.tif: 2
                ' instances", and then those locations in sorted order.
                For Each duplicateItem In (From item In results.DuplicateSourceFiles Order By item.FileName)
                    sb.AppendLine(String.Format("{0}: {1} instances",
                                                duplicateItem.FileName,
                                                duplicateItem.LocationsFound.Count.ToString("N0")))

                    For Each location In (From item In duplicateItem.LocationsFound Order By item)
                        ' A tab indents each location under its file name, and a blank line
                        ' follows each group.
                        sb.AppendLine(String.Format("{0}{1}",
                                                    vbTab,
                                                    location))
                    Next
                    sb.AppendLine()
                Next

                ' The report is written in one call, like the other writers in this class.
                _WriteAllTextToFile(sb.ToString(), outputFilePath)
            End If
        End If
    End Sub


#End Region

End Class
