' Writes plain-text report files for the receipt step of the data integration wizard. Both
' routines take the wizard arguments and the worker's receipt results. They build a filename from
' the step-two choice and the run's StartTime, then put it in the configured output folder. They
' start the text with the review header, with its HTML tags stripped, and add counts before
' passing it to _WriteAllTextToFile. Both read the shared _wizardData field and do nothing when it
' or the results are Nothing.
Imports System.Collections.Concurrent
Imports System.ComponentModel
Imports System.IO
Imports System.Net.Mail
Imports System.Text.RegularExpressions
Imports Atalasoft.Imaging
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.Common.Results
Imports BrateNo.DataAccess.BLL
Imports BrateNo.DataAccess.DAL

Partial Public Class DataIntegrationProcessor

#Region "Reporting"

#Region "Create Receipts"
    ''' <param name="args">The <seealso cref="DataIntegrationWizardDataArgs"></seealso></param>
    ''' <param name="results">the <seealso cref="DataIntegrationWorkerCreateReceiptResults"></seealso></param>
    Private Sub _WriteCreateReceiptsMainResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerCreateReceiptResults)

        ' Nothing is written unless both the results and the shared wizard state exist, since
        ' every later step reads both.
        If results IsNot Nothing AndAlso _wizardData IsNot Nothing Then


            ' The name stays empty unless the step-two choice is one of the two receipt options
            ' below.
            Dim filename As String = String.Empty


            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeReceiptData _
        Then
                ' The yyyyMMddHHmmss stamp is fourteen digits running from year down to second, so
                ' reports from later runs sort after earlier ones by name.
                filename = String.Format("create_receipts_analyze_{0}.txt",
                                     StartTime.ToString("yyyyMMddHHmmss"))
            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateReceiptData _
        Then
                ' A validating run inserts "validate_", giving
                ' create_receipts_create_validate_summary_<stamp>.txt, while a real run gives
                ' create_receipts_create_summary_<stamp>.txt.
                filename = String.Format("create_receipts_create_{0}summary_{1}.txt",
                                     If(args.IsValidating, "validate_", String.Empty),
                                     StartTime.ToString("yyyyMMddHHmmss"))
            End If

            Dim filePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, filename)

            Dim sb As New Text.StringBuilder

            ' The lazy pattern removes each tag on its own, so "<b>Title</b>" becomes "Title"; a
            ' greedy pattern would also remove the text between the first and last tag.
            Dim reportText As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)

            sb.AppendLine(reportText)

            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeReceiptData _
        Then
                ' "N0" formats with group separators and no decimals in the current culture, so
                ' 12345 prints as "12,345" under en-US.
                sb.AppendLine(String.Format("Number of records in source file: {0}", results.RecordCount.ToString("N0")))
                sb.AppendLine(String.Format("Number of receipts found in source file: {0}", results.Receipts.Count.ToString("N0")))
                sb.AppendLine(String.Format("Number of lines duplicated in the source file: {0}", results.DuplicateLines.Count.ToString("N0")))
                ' Extra-field and missing-field lines are reported as one total, for example 3
                ' extra plus 2 missing prints 5.
                sb.AppendLine(String.Format("Number of lines with incorrect field counts (does not match 1st row): {0}",
                        (results.LinesWithExtraFields.Count + results.LinesWithMissingFields.Count).ToString("N0")))

                sb.AppendLine(String.Format("Number of receipts where data would be truncated: {0}", results.TruncatedFields.Count.ToString("N0")))
                sb.AppendLine(String.Format("Number of fields with invalid data: {0}", results.InvalidFields.Count.ToString("N0")))
                sb.AppendLine(String.Format("Number of date fields with future dates: {0}", results.FutureDateFields.Count.ToString("N0")))
                ' Each of these flag counts walks the whole Receipts list once with its own
                ' filter.
                sb.AppendLine(String.Format("Number of receipts with no customer provided: {0}", results.Receipts.Where(Function(item) item.CustomerNotProvided).Count.ToString("N0")))
                sb.AppendLine(String.Format("Number of receipts with no document number provided: {0}", results.Receipts.Where(Function(item) item.MissingDocumentNumber).Count.ToString("N0")))
                sb.AppendLine(String.Format("Number of receipts with a document that does not exist in MelriBex: {0}", results.Receipts.Where(Function(item) item.DocumentNumberNotFoundInMelriBex).Count.ToString("N0")))
                sb.AppendLine(String.Format("Number of receipts with no charges: {0}", results.Receipts.Where(Function(item) item.NoChargesInDataFile).Count.ToString("N0")))
                sb.AppendLine(String.Format("Number of receipts with an instrument ID that does not exist in MelriBex: {0}", results.Receipts.Where(Function(item) item.InstrumentNotFoundInMelriBex).Count.ToString("N0")))
                sb.AppendLine(String.Format("Number of lines with duplicate document numbers that will not be processed: {0}", results.DuplicateDocuments.Count.ToString("N0")))
            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateReceiptData _
        Then
                ' The create branch repeats the first four analyze lines and has no invalid-field
                ' line. The document-number and charge checks appear below as an indented
                ' breakdown.
                sb.AppendLine(String.Format("Number of records in source file: {0}", results.RecordCount.ToString("N0")))
                sb.AppendLine(String.Format("Number of receipts found in source file: {0}", results.Receipts.Count.ToString("N0")))
                sb.AppendLine(String.Format("Number of lines duplicated in the source file: {0}", results.DuplicateLines.Count.ToString("N0")))
                sb.AppendLine(String.Format("Number of lines with incorrect field counts (does not match 1st row): {0}",
                        (results.LinesWithExtraFields.Count + results.LinesWithMissingFields.Count).ToString("N0")))

                ' The wording follows IsValidating: a validating run says "would be truncated", a
                ' real run says "was truncated".
                sb.AppendLine(String.Format("Number of receipts where data {0} truncated: {1}", If(args.IsValidating, "would be", "was"), results.TruncatedFields.Count.ToString("N0")))
                sb.AppendLine(String.Format("Number of date fields with future dates: {0}", results.FutureDateFields.Count.ToString("N0")))
                sb.AppendLine(String.Format("Number of receipts with no customer provided: {0}", results.Receipts.Where(Function(item) item.CustomerNotProvided).Count.ToString("N0")))
                sb.AppendLine(String.Format("Number of receipts with an instrument ID that does not exist in MelriBex: {0}", results.Receipts.Where(Function(item) item.InstrumentNotFoundInMelriBex).Count.ToString("N0")))
                ' The created total counts the receipts flagged WasOrWillBeAdded. With 10 flagged
                ' receipts and 2 duplicate-document lines it reports 10.
                sb.AppendLine(String.Format("Number of receipts {0}created: {1}", If(args.IsValidating, "that would be ", ""), results.Receipts.Where(Function(item) item.WasOrWillBeAdded).Count.ToString("N0")))
                ' This is the complement of the line above, so the two always add up to
                ' Receipts.Count; 12 receipts with 10 flagged leaves 2 not created.
                sb.AppendLine(String.Format("Number of receipts {0}created: {1}", If(args.IsValidating, "that would not be ", "not "), results.Receipts.Where(Function(item) item.WasOrWillBeAdded = False).Count.ToString("N0")))
                ' The five-space indent sets these lines under the not-created total. Each count
                ' still runs over every receipt, not only the ones left uncreated.
                sb.AppendLine(String.Format("     Number of receipts with data conversion errors: {0}", results.Receipts.Where(Function(item) item.DataTypeValidationError).Count.ToString("N0")))
                sb.AppendLine(String.Format("     Number of receipts with no document number provided: {0}", results.Receipts.Where(Function(item) item.MissingDocumentNumber).Count.ToString("N0")))
                sb.AppendLine(String.Format("     Number of receipts with a document that does not exist in MelriBex: {0}", results.Receipts.Where(Function(item) item.DocumentNumberNotFoundInMelriBex).Count.ToString("N0")))
                sb.AppendLine(String.Format("     Number of receipts with no charges: {0}", results.Receipts.Where(Function(item) item.NoChargesInDataFile).Count.ToString("N0")))
                ' Duplicate-document lines come from their own list, so they are counted apart
                ' from the Receipts flags.
                sb.AppendLine(String.Format("     Number of lines with duplicate document numbers {0}processed: {1}", If(args.IsValidating, "that would not be ", "not "), results.DuplicateDocuments.Count.ToString("N0")))
            End If

            ' The summary is written only after every line is built, so one call produces the
            ' whole file.
            _WriteAllTextToFile(sb.ToString(), filePath)
        End If

    End Sub

    ''' <summary>
    ''' Writes a second report that lists the document number of every receipt flagged as added or
    ''' to be added. It uses the same naming, folder and header rules as the summary report.
    ''' </summary>
    Private Sub _WriteCreateReceiptsReceiptsCreatedResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerCreateReceiptResults)

        If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then

            ' When no receipt is flagged, no file is created at all, so an empty run leaves only
            ' the summary report.
            If results.Receipts.Any(Function(item) item.WasOrWillBeAdded) Then
                Dim filename As String = String.Empty

                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeReceiptData _
        Then
                    ' Analyze runs always use the "analyze_receipts_created" prefix, whatever
                    ' IsValidating says.
                    filename = String.Format("{0}_{1}.txt",
                                        "create_receipts_analyze_receipts_created",
                                        StartTime.ToString("yyyyMMddHHmmss"))
                ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateReceiptData _
        Then
                    ' Validating create runs get a "validate" prefix so they do not overwrite or
                    ' mix with real-run listings of the same name pattern.
                    filename = String.Format("{0}_{1}.txt",
                                        If(args.IsValidating, "create_receipts_validate_receipts_created", "create_receipts_receipts_created"),
                                        StartTime.ToString("yyyyMMddHHmmss"))
                End If

                Dim filePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, filename)

                Dim sb As New Text.StringBuilder

                Dim reportText As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)

                sb.AppendLine(reportText)

                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeReceiptData _
        Then
                    ' Analyze mode always says "would be created", because it only inspects the
                    ' data.
                    sb.AppendLine(String.Format("Number of Receipts that would be created: {0}", results.Receipts.Where(Function(item) item.WasOrWillBeAdded).Count.ToString("N0")))
                ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateReceiptData _
        Then
                    ' The count matches the number of document-number lines written by the loop
                    ' below, since both use the same WasOrWillBeAdded filter.
                    sb.AppendLine(String.Format("Number of Receipts {0}created: {1}",
                        If(args.IsValidating, "that would be ", ""),
                        results.Receipts.Where(Function(item) item.WasOrWillBeAdded).Count.ToString("N0")))
                End If

                ' A blank line separates the header and count from the list.
                sb.AppendLine()

                ' The listing follows the order of Receipts, and ToList fixes the filtered set
                ' before the loop runs.
                For Each receipt As DataIntegrationWizardImportedReceipt In results.Receipts.Where(Function(s) s.WasOrWillBeAdded).ToList()
                    ' Each document number is written as it is held on the receipt, indented five
                    ' spaces under the count.
                    sb.AppendLine(String.Format("     Doccument Number: {0}", receipt.DocumentNumber))
                Next

                ' The file goes to the same output folder as the summary, named with the same
                ' StartTime stamp.
                _WriteAllTextToFile(sb.ToString(), filePath)

            End If
        End If


    End Sub

#End Region ' Create Receipts


#End Region

End Class
