' These private methods turn the create-receipts worker results into plain-text report files in
' the configured output folder. Each builds its file name from the wizard's step-2 choice, the
' validating flag and StartTime formatted as yyyyMMddHHmmss, so all reports from one run share a
' timestamp. Each writes the tag-stripped review title as the first line, then summary counts and
' detail lists into a StringBuilder, and hands the finished text to _WriteAllTextToFile. All three
' need _wizardData to be set already; when it or results is Nothing, nothing is written.
Imports System.Runtime.Serialization.Formatters.Binary
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.Processors.DataAccess
Imports System.IO
Imports BrateNo.Common.POCO

Partial Public Class DataIntegrationProcessor

#Region "  Private Methods  "
    ''' <summary>
    ''' A report is produced only when at least one receipt was not, or would not be, added. Counts
    ''' use the "N0" format of the current culture, so 1234 becomes "1,234" under en-US.
    ''' </summary>
    Private Sub _WriteCrateReceiptsReceiptsNotCreatedResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerCreateReceiptResults)
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
            If results.Receipts.Any(Function(item) Not item.WasOrWillBeAdded) Then
                Dim workingFileName = String.Empty
                ' The file name depends on the mode: analyze always gets one name, while create
                ' splits on IsValidating. Any other Step2Choice leaves the name empty, so filePath
                ' is the output folder itself.
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeReceiptData Then
                    workingFileName = $"create_receipts_analyze_receipts_not_created_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateReceiptData Then
                    workingFileName = $"create_receipts_{If(args.IsValidating, "validate_receipts_not_created", "receipts_not_created")}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                End If


                Dim filePath = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, workingFileName)
                Dim sb As New System.Text.StringBuilder
                ' The lazy pattern "<.*?>" removes each tag on its own, so "<b>Title</b>" becomes
                ' "Title" rather than the whole span being dropped.
                Dim plainTitle = System.Text.RegularExpressions.Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
                sb.AppendLine(plainTitle)

                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeReceiptData Then
                    ' In analyze mode, lines with duplicate document numbers are added to the
                    ' not-added receipts: 3 not added plus 2 duplicates prints "5".
                    sb.AppendLine($"Number of Receipts that would not be created: {(results.Receipts.Where(Function(item) Not item.WasOrWillBeAdded).Count + results.DuplicateDocuments.Count).ToString("N0")}")
                ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateReceiptData Then
                    ' In create mode, the headline counts receipts that were or would be added,
                    ' not the failures.
                    sb.AppendLine($"Number of Receipts {If(args.IsValidating, "that would be ", String.Empty)}created: {results.Receipts.Where(Function(item) item.WasOrWillBeAdded).Count.ToString("N0")}")
                End If
                ' These category counts come from independent flags, so one receipt can be counted
                ' under several, and their sum need not match the headline.
                sb.AppendLine($"     Number of Receipts with data type validation errors: {results.Receipts.Where(Function(item) item.DataTypeValidationError).Count.ToString("N0")}")
                sb.AppendLine($"     Number of Receipts with no document number: {results.Receipts.Where(Function(item) item.MissingDocumentNumber).Count.ToString("N0")}")
                sb.AppendLine($"     Number of Receipts where document number does not exist in MelriBex: {results.Receipts.Where(Function(item) item.DocumentNumberNotFoundInMelriBex).Count.ToString("N0")}")
                sb.AppendLine($"     Number of Receipts with no charge: {results.Receipts.Where(Function(item) item.NoChargesInDataFile).Count.ToString("N0")}")
                sb.AppendLine($"     Number of lines with duplicate document numbers that {If(args.IsValidating, "that would not be ", "not ")}: {results.DuplicateDocuments.Count.ToString("N0")}")
                sb.AppendLine()
                sb.AppendLine($"Receipts with data type validation errors: {results.Receipts.Where(Function(item) item.DataTypeValidationError).Count.ToString("N0")}")
                ' ToList evaluates the filter once before the loop, and each flagged receipt is
                ' listed by its DocumentNumber.
                For Each itm In results.Receipts.Where(Function(r) r.DataTypeValidationError).ToList
                    sb.AppendLine($"     Document Number: {itm.DocumentNumber}")
                Next
                sb.AppendLine()
                sb.AppendLine($"Receipts with document number: {results.Receipts.Where(Function(item) item.MissingDocumentNumber).Count.ToString("N0")}")
                For Each itm In results.Receipts.Where(Function(r) r.MissingDocumentNumber).ToList
                    ' Receipts without a document number are identified by their raw DataLine
                    ' because there is no number to print.
                    sb.AppendLine($"     Line in data file: {itm.DataLine}")
                Next
                sb.AppendLine()

                sb.AppendLine($"Receipts where document number does not exist in MelriBex: {results.Receipts.Where(Function(item) item.DocumentNumberNotFoundInMelriBex).Count.ToString("N0")}")
                For Each itm In results.Receipts.Where(Function(r) r.DocumentNumberNotFoundInMelriBex).ToList
                    sb.AppendLine($"     Document Number: {itm.DocumentNumber}")
                Next
                sb.AppendLine()
                sb.AppendLine($"Receipts with no charge: {results.Receipts.Where(Function(item) item.NoChargesInDataFile).Count.ToString("N0")}")
                For Each itm In results.Receipts.Where(Function(r) r.NoChargesInDataFile).ToList
                    sb.AppendLine($"     Document Number: {itm.DocumentNumber}")
                Next
                sb.AppendLine()

                sb.AppendLine($"lines with duplicate document numbers that {If(args.IsValidating, "that would not be ", "not ")}: {results.DuplicateDocuments.Count.ToString("N0")}")
                ' DuplicateDocuments entries are written using their default string form, one per
                ' line.
                For Each itm In results.DuplicateDocuments
                    sb.AppendLine($"     Line in text file: {itm}")
                Next
                ' The entire report is built in memory first and written in a single call at the
                ' end.
                _WriteAllTextToFile(sb.ToString, filePath)

            End If

        End If
    End Sub

    ''' <summary>
    ''' Unlike the other two writers, this one does not check for content: a file is written even
    ''' when both lists are empty, and its name is always the analyze form.
    ''' </summary>
    Private Sub _WriteAnalyzeCreateReceiptsIncorrectFieldCountResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerCreateReceiptResults)
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
            Dim workingFileName = $"create_receipts_analyze_lines_with_incorrect_field_count_{StartTime.ToString("yyyyMMddHHmmss")}.txt"

            Dim filePath = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, workingFileName)
            Dim sb As New System.Text.StringBuilder
            Dim plainTitle = System.Text.RegularExpressions.Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
            sb.AppendLine(plainTitle)

            ' The headline is the sum of the two lists: 4 lines with extra fields plus 1 line with
            ' missing fields prints "5". Both lists are measured against the field count of the
            ' first row.
            sb.AppendLine($"Number of lines with incorrect field counts (does not match 1st row): {(results.LinesWithExtraFields.Count + results.LinesWithMissingFields.Count).ToString("N0")}")
            sb.AppendLine($"     Number of lines with extra fields (does not match 1st row): {results.LinesWithExtraFields.Count.ToString("N0")}")
            sb.AppendLine($"     Number of lines missing fields (does not match 1st row): {results.LinesWithMissingFields.Count.ToString("N0")}")
            sb.AppendLine()

            sb.AppendLine($"lines with extra fields (does not match 1st row):")
            ' Entries are written as they are, indented by four spaces, in list order.
            For Each itm In results.LinesWithExtraFields
                sb.AppendLine($"    {itm}")
            Next
            sb.AppendLine()

            sb.AppendLine($"lines with missing fields (does not match 1st row):")
            For Each itm In results.LinesWithMissingFields
                sb.AppendLine($"    {itm}")
            Next
            ' The output file name and path follow the same folder and timestamp rule as the other
            ' reports.
            _WriteAllTextToFile(sb.ToString, filePath)
        End If
    End Sub
    ''' <summary>
    ''' This report is written only when DuplicateLines has at least one entry.
    ''' </summary>
    Private Sub _WriteCreateReceiptsDuplicateLineResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerCreateReceiptResults)
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
            If results.DuplicateLines.Any Then
                Dim workingFileName = String.Empty
                ' Only the base name is chosen here; the timestamp and extension are added
                ' afterward in a single step for every branch.
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeReceiptData Then
                    workingFileName = "create_receipts_analyze_duplicated_lines"
                ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateReceiptData Then
                    If args.IsValidating Then
                        workingFileName = "create_receipts_create_validate_duplicated_lines"
                    Else
                        workingFileName = "create_receipts_create_duplicated_lines"
                    End If
                End If
                ' For example, base "create_receipts_analyze_duplicated_lines" becomes
                ' "create_receipts_analyze_duplicated_lines_yyyyMMddHHmmss.txt" with StartTime's
                ' digits filled in.
                workingFileName = $"{workingFileName}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                Dim filePath = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, workingFileName)
                Dim sb As New System.Text.StringBuilder
                Dim plainTitle = System.Text.RegularExpressions.Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
                sb.AppendLine(plainTitle)
                sb.AppendLine($"Number of lines duplicated in source file: {results.DuplicateLines.Count.ToString("N0")}")
                sb.AppendLine()
                For Each itm In results.DuplicateLines
                    ' Each entry pairs the duplicated line text (StringValue) with its count
                    ' (IntegerValue).
                    sb.AppendLine($"Line: {itm.StringValue} - Duplicates: {itm.IntegerValue}")
                Next
                ' The output overwrites or creates the file according to _WriteAllTextToFile.
                _WriteAllTextToFile(sb.ToString, filePath)

            End If
        End If
    End Sub

#End Region

End Class
