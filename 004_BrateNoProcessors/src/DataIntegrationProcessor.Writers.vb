Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports BrateNo.Common
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard

Partial Public Class DataIntegrationProcessor

    ''' <summary>
    ''' Writes one results file, replacing any file of that name.
    ''' </summary>
    Private Sub _WriteAllTextToFile(text As String, filePath As String)
        ' File.WriteAllText creates the file or overwrites it whole, writing UTF-8 text without a
        ' byte order mark, and throws if the folder in the path does not exist. Every report below
        ' ends here, so a second write to the same name in one run replaces the first. Reports
        ' that must keep earlier content, such as the found-documents and not-found-documents
        ' lists, read the old text themselves and pass old and new together.
        File.WriteAllText(filePath, text)
    End Sub

    ''' <summary>
    ''' Lists the .tif files that could not be read as images, in path order, under the review
    ''' title and their count. Nothing is written when there are none.
    ''' </summary>
    Private Sub _WriteImagesInvalidTifFileResults(baseTitle As String,
                                                  secondaryTitle As String,
                                                  connectionText As String,
                                                  invalidImages As List(Of String),
                                                  outputFileName As String,
                                                  Optional docsWithInvalidImagesCount As Integer = 0)
        ' A null list is treated like an empty one: no file is written and no error is raised.
        If _wizardData IsNot Nothing AndAlso invalidImages IsNot Nothing Then
            If invalidImages.Any() Then
                ' Unlike the other writers, the caller supplies the whole file name, including any
                ' timestamp and extension, so this method adds neither.
                Dim outputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)

                Dim sb As New StringBuilder
                ' The lazy "<.*?>" drops each markup tag from the review header and keeps the text
                ' between tags, because the report is plain text.
                Dim reviewData As String = Regex.Replace(GetFormattedReviewText(baseTitle,
                                                                                secondaryTitle,
                                                                                connectionText,
                                                                                True), "<.*?>", String.Empty)
                sb.AppendLine(reviewData)

                ' The optional count defaults to 0, so callers that don't pass a document count
                ' get no such line. A caller passing 4 gets "Total # of documents with .tif files
                ' that are invalid: 4".
                If docsWithInvalidImagesCount > 0 Then
                    sb.AppendLine(String.Format("Total # of documents with .tif files that are invalid: {0}",
                                                    docsWithInvalidImagesCount.ToString("N0")))
                End If

                ' "N0" adds group separators and no decimals, so 1234 prints as "1,234" under a
                ' culture that groups with commas.
                sb.AppendLine(String.Format("Total # of invalid .tif files: {0}",
                                            invalidImages.Count.ToString("N0")))
                sb.AppendLine()

                ' The second blank line, with the one above, leaves two empty lines between the
                ' header counts and the path list.
                sb.AppendLine()

                ' The paths are sorted with the default string comparer before writing, so
                ' "C:\img\a.tif" is listed before "C:\img\b.tif" whatever order they were found
                ' in. Each path is followed by a blank line.
                For Each image In invalidImages.OrderBy(Function(item) item)
                    sb.AppendLine(image)
                    sb.AppendLine()
                Next

                _WriteAllTextToFile(sb.ToString(), outputFilePath)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists the customers of the source file found in MelriBex when analyzing, or those that
    ''' were (or would be) left uncreated when importing. Nothing is written when none would be listed.
    ''' </summary>
    Private Sub _WriteImportCustomersFoundCustomersResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerImportCustomerResults)
        If _wizardData Is Nothing OrElse results Is Nothing Then Return
        ' The test uses the same per-mode filter as the listing below. When Step2Choice is neither
        ' AnalyzeCustomers nor ImportCustomers, the predicate is false for every customer, so no
        ' file is made.
        Dim foundOrNotCreated = results.Customers.Any(Function(item) (_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCustomers AndAlso item.WasFoundInSystemOrSource) OrElse
                   (_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCustomers AndAlso Not item.WasOrWillBeAdded))
        ' Returning here means no report is created with a zero count and an empty list.
        If Not foundOrNotCreated Then Return
        ' The name is left empty only when neither mode matches, and that case has already
        ' returned above.
        Dim outputTxtFileName As String = String.Empty
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCustomers Then
            outputTxtFileName = $"customer_import_analyze_customers_found_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCustomers Then
            ' Validation runs and real runs get different base names, so a validation report never
            ' overwrites the report of an import made with the same StartTime.
            outputTxtFileName = $"{If(args.IsValidating, "customer_import_create_validate_customers_not_created", "customer_import_create_customers_not_created")}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        End If
        Dim outputTxtFilePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputTxtFileName)
        Dim sb As New StringBuilder
        sb.AppendLine(Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty))
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCustomers Then
            ' The count and the list below use the same filter, so the header number always equals
            ' the number of listed customers.
            sb.AppendLine($"Number of customers found in MelriBex (Customer ID or Code depending on mapping): {results.Customers.Where(Function(item) item.WasFoundInSystemOrSource).Count.ToString("N0")}")
            sb.AppendLine()
            ' ToList materialises the filtered customers once before the loop writes one indented
            ' "name - ID" line for each.
            For Each c In results.Customers.Where(Function(item) item.WasFoundInSystemOrSource).ToList
                sb.AppendLine($"     {c.CustomerName} - ID: {c.CustomerId}")
            Next
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCustomers Then
            ' Only the wording changes with IsValidating. The count is of customers not marked
            ' WasOrWillBeAdded in both cases.
            sb.AppendLine($"Number of customers {If(args.IsValidating, "that would not be ", "not ")}created: {results.Customers.Where(Function(item) Not item.WasOrWillBeAdded).Count.ToString("N0")}")
            sb.AppendLine()
            ' The same filter as the count, so for example 2 customers not added give a header of
            ' 2 and two lines.
            For Each c In results.Customers.Where(Function(item) Not item.WasOrWillBeAdded).ToList
                sb.AppendLine($"     {c.CustomerName} - ID: {c.CustomerId}")
            Next
        End If
        _WriteAllTextToFile(sb.ToString, outputTxtFilePath)
    End Sub

    ''' <summary>
    ''' Lists the customers of the source file not found in MelriBex when analyzing, or those
    ''' created (or that would be) when importing. Nothing is written when none would be listed.
    ''' </summary>
    Private Sub _WriteImportCustomersNotFoundCustomersResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerImportCustomerResults)
        If _wizardData Is Nothing OrElse results Is Nothing Then Return
        ' This is the mirror of the found-customers test: not found when analyzing, or added when
        ' importing. For any customer and mode, exactly one of the two reports lists it.
        Dim notFoundOrToBeCreated = results.Customers.Any(Function(item) (_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCustomers AndAlso Not item.WasFoundInSystemOrSource) OrElse
                   (_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCustomers AndAlso item.WasOrWillBeAdded))
        ' With nothing to list, the method returns before choosing a file name, so no empty report
        ' appears.
        If Not notFoundOrToBeCreated Then Return
        Dim outputTxtFileName As String = String.Empty
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCustomers Then
            outputTxtFileName = $"customer_import_analyze_customers_not_found_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCustomers Then
            ' The base name follows IsValidating, as in the found-customers report, and the
            ' StartTime stamp is shared by every report of the run.
            outputTxtFileName = $"{If(args.IsValidating, "customer_import_create_validate_customers_created", "customer_import_create_customers_created")}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        End If
        Dim outputTxtFilePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputTxtFileName)
        Dim sb As New StringBuilder
        sb.AppendLine(Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty))
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCustomers Then
            ' The count uses the negated found flag, so this count and the found-customers count
            ' add up to the total number of customers.
            sb.AppendLine($"Number of customers not found in MelriBex (Customer ID or Code depending on mapping): {results.Customers.Where(Function(item) Not item.WasFoundInSystemOrSource).Count.ToString("N0")}")
            sb.AppendLine()
            For Each c In results.Customers.Where(Function(item) Not item.WasFoundInSystemOrSource).ToList
                sb.AppendLine($"     {c.CustomerName} - ID: {c.CustomerId}")
            Next
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCustomers Then
            ' In import mode, this count and the not-created count of the companion report
            ' together cover every customer.
            sb.AppendLine($"Number of customers {If(args.IsValidating, "that would be ", String.Empty)}created: {results.Customers.Where(Function(item) item.WasOrWillBeAdded).Count.ToString("N0")}")
            sb.AppendLine()
            ' The list uses the same WasOrWillBeAdded filter as the count above it.
            For Each c In results.Customers.Where(Function(item) item.WasOrWillBeAdded).ToList
                sb.AppendLine($"     {c.CustomerName} - ID: {c.CustomerId}")
            Next
        End If
        _WriteAllTextToFile(sb.ToString, outputTxtFilePath)
    End Sub

    ''' <summary>
    ''' The instrument import's summary: the source file's counts, and what was found in MelriBex
    ''' (analyzing) or created and left uncreated (creating).
    ''' </summary>
    Private Sub _WriteImportInstrumentsMainResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerImportInstrumentResults)
        ' No emptiness check follows, so a summary is written whenever results and wizard data
        ' exist, even with zero records.
        If results IsNot Nothing AndAlso _wizardData IsNot Nothing Then
            Dim fileName As String = String.Empty
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeInstrumentImport Then
                fileName = $"instrument_import_analyze_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateInstruments Then
                ' A validating create run gets "instrument_import_create_validate_summary_" plus
                ' the timestamp. A real run drops the "validate_" part.
                fileName = $"instrument_import_create_{If(args.IsValidating, "validate_", String.Empty)}summary_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            End If

            Dim outputFilePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)

            Dim s As New StringBuilder
            s.AppendLine(Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty))
            ' The ":N0" format item in the interpolation formats the same way as ToString("N0")
            ' does elsewhere.
            s.AppendLine($"Number of records in source file: {results.RecordCount:N0}")
            s.AppendLine($"Number of instruments found in source files: {results.Instruments.Count:N0}")
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeInstrumentImport Then
                ' The found and not-found filters are complements, so these two lines always add
                ' up to the instrument count above.
                s.AppendLine($"Number of instruments found in MelriBex (ID or Code depending on mapping): {results.Instruments.Where(Function(item) item.WasFoundInSystemOrSource).Count:N0}")
                s.AppendLine($"Number of instruments not found in MelriBex (ID or Code depending on mapping): {results.Instruments.Where(Function(item) Not item.WasFoundInSystemOrSource).Count:N0}")
            End If
            s.AppendLine($"Number of lines duplicated in the source file: {results.DuplicateLines.Count:N0}")
            ' The incorrect-field-count total is the sum of both lists. For example, 3 lines with
            ' extra fields and 2 missing fields give 5.
            s.AppendLine($"Number of lines with incorrect field counts (does not match 1st row): {results.LinesWithExtraFields.Count + results.LinesWithMissingFields.Count:N0}")
            ' The number is TruncatedFields.Count, so it counts entries in that list, while the
            ' wording changes with IsValidating.
            s.AppendLine($"Number of instruments where data {If(args.IsValidating, "would be", "was")} truncated: {results.TruncatedFields.Count:N0}")
            s.AppendLine($"Number of instruments with a book type that does not exist: {results.Instruments.Where(Function(item) item.HasNonExistentBookTypeId).Count:N0}")
            s.AppendLine($"Number of instruments with a missing instrument code: {results.Instruments.Where(Function(item) item.MissingInstrumentCode).Count:N0}")
            ' The create-only counts are skipped in analysis mode, where nothing is added.
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateInstruments Then
                ' This count and the next one split the instruments on WasOrWillBeAdded, so
                ' together they equal the instrument count.
                s.AppendLine($"Number of instruments {If(args.IsValidating, "that would be ", String.Empty)}created: {results.Instruments.Where(Function(item) item.WasOrWillBeAdded).Count:N0}")
                s.AppendLine($"Number of instruments {If(args.IsValidating, "that would not be ", "not ")}created: {results.Instruments.Where(Function(item) Not item.WasOrWillBeAdded).Count:N0}")
                ' This sub-count is limited to instruments not added, so it is part of the
                ' not-created number above it.
                s.AppendLine($"     Number of instruments with data conversion errors: {results.Instruments.Where(Function(item) Not item.WasOrWillBeAdded AndAlso item.DataTypeValidationError).Count:N0}")
                ' This sub-count filters only on WasFoundInSystemOrSource, not on the added flag,
                ' so the two sub-counts need not sum to the not-created total.
                s.AppendLine($"     Number of instruments already in system: {results.Instruments.Where(Function(item) item.WasFoundInSystemOrSource).Count:N0}")
            End If

            _WriteAllTextToFile(s.ToString, outputFilePath)
        End If
    End Sub

    ''' <summary>
    ''' Lists the customers of the source file whose line gives no customer name.
    ''' </summary>
    Private Sub _WriteAnalyzeImportCustomersMissingCustomerNameResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerImportCustomerResults)
        ' Only missing wizard data or results stop this report. An empty match still writes a file
        ' with a count of 0.
        If _wizardData Is Nothing OrElse results Is Nothing Then
            Exit Sub
        End If

        ' The name is fixed to the analyze form whatever Step2Choice or IsValidating are.
        Dim outputFileName = $"customer_import_analyze_missing_customer_name_{StartTime.ToString("yyyyMMddHHmmss")}.txt"

        Dim outputFile = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)

        Dim sb As New StringBuilder()
        sb.AppendLine(Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty))

        ' The count uses the same MissingCustomerName filter as the list, so both show the same
        ' number of customers.
        sb.AppendLine($"Number of Customers with no Customer Name: {results.Customers.Where(Function(c) c.MissingCustomerName).Count.ToString("N0")}")
        sb.AppendLine()

        For Each c In results.Customers.Where(Function(item) item.MissingCustomerName).ToList()
            ' CustomerIdOrName is printed instead of CustomerName because these customers have no
            ' name to show.
            sb.AppendLine($"     {c.CustomerIdOrName} - ID: {c.CustomerId}")
        Next

        _WriteAllTextToFile(sb.ToString(), outputFile)
    End Sub

    ''' <summary>
    ''' Lists the documents whose legals name a city that does not exist in MelriBex, with the
    ''' cities added (or that would be) and those not added.
    ''' </summary>
    Private Sub _WriteDataInvalidCitiesResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerReadFileResults)
        ' There is no emptiness test, so this report is written on every call with wizard data and
        ' results, with zero counts when no city is invalid.
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
            ' Only IsValidating changes the base name here. Step2Choice plays no part.
            Dim fileName As String = $"{If(args.IsValidating, "data_validate_invalid_city_mappings", "data_invalid_city_mappings")}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            Dim filePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)
            Dim stringBuilder As New Text.StringBuilder
            stringBuilder.AppendLine(Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty))

            ' This counts documents with at least one invalid city, while the next line counts
            ' every invalid entry. A document with 2 invalid cities and another with 1 give 2 here
            ' and 3 below.
            stringBuilder.AppendLine($"Number of documents containing invalid city mappings: {results.Documents.Where(Function(d) d.LegalsWithInvalidCities.Any()).Count.ToString("N0")}")
            stringBuilder.AppendLine($"Number of invalid city mappings: {results.Documents.Sum(Function(d) d.LegalsWithInvalidCities.Count).ToString("N0")}")
            ' AddedCities and CitiesNotAdded are taken as filled in by the read, and only their
            ' sizes are reported.
            stringBuilder.AppendLine($"Number of cities with invalid mappings {If(args.IsValidating, "that would be ", String.Empty)}added to MelriBex: {results.AddedCities.Count.ToString("N0")}")
            stringBuilder.AppendLine($"Number of cities with invalid mappings {If(args.IsValidating, "that would NOT be ", "NOT ")}added to MelriBex: {results.CitiesNotAdded.Count.ToString("N0")}")
            stringBuilder.AppendLine()
            stringBuilder.AppendLine()

            stringBuilder.AppendLine("Documents with a city that does not exist in MelriBex: ")
            stringBuilder.AppendLine()
            ' Only documents with invalid cities are listed, ordered by DocumentNumber, so the
            ' list matches the first count.
            For Each document In results.Documents.Where(Function(doc) doc.LegalsWithInvalidCities.Any()).OrderBy(Function(r) r.DocumentNumber).ToList
                stringBuilder.AppendLine($"Document: {document.DocumentNumber}")
                ' Within each document the city values are sorted, so the output does not depend
                ' on the order the legals were read.
                For Each invalidCity In document.LegalsWithInvalidCities.OrderBy(Function(r) r).ToList
                    stringBuilder.AppendLine($"     Invalid City: {invalidCity}")
                Next
                stringBuilder.AppendLine()
            Next

            _WriteAllTextToFile(stringBuilder.ToString(), filePath)
        End If
    End Sub

    ''' <summary>
    ''' Lists the lines that stand more than once in the data file, with their counts. Nothing is
    ''' written when there are none.
    ''' </summary>
    Private Sub _WriteAnalyzeDataDuplicateLineResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerReadFileResults)
        ' The emptiness test is part of the guard, so a run with no duplicated lines leaves no
        ' file.
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing AndAlso results.DuplicateLines.Any Then
            Dim reportTitle As String
            ' Each Step2Choice picks its own base name. The final Else covers every other choice,
            ' so any mode not named above gets the update names.
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeData Then
                reportTitle = data_analyze_duplicated_lines_file_name
            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.Create Then
                reportTitle = If(args.IsValidating, data_create_validate_duplicated_lines_file_name, data_create_duplicated_lines_file_name)
            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.DeleteExistingIndexData Then
                reportTitle = If(args.IsValidating, data_delete_validate_duplicated_lines_file_name, data_delete_duplicated_lines_file_name)
            Else
                reportTitle = If(args.IsValidating, data_update_validate_duplicated_lines_file_name, data_update_duplicated_lines_file_name)
            End If
            ' The base name and StartTime stamp are joined here, so every branch above only needs
            ' to set the base name.
            Dim reportOutputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, $"{reportTitle}_{StartTime.ToString("yyyyMMddHHmmss")}.txt")

            Dim sb As New StringBuilder()
            sb.AppendLine(Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty))
            sb.AppendLine(String.Format("Number of lines duplicated in source file: {0}", results.DuplicateLines.Count.ToString("N0")))
            sb.AppendLine()

            ' Lines are written in the order DuplicateLines holds them. IntegerValue is the
            ' duplicate count reported for that line.
            For Each item In results.DuplicateLines
                sb.AppendLine(String.Format("Line: {0} - Duplicates: {1}", item.StringValue, item.IntegerValue))
            Next

            _WriteAllTextToFile(sb.ToString(), reportOutputFilePath)
        End If
    End Sub

    ''' <summary>
    ''' Lists the date values of the data file that lie in the future, by line identifier and field.
    ''' Nothing is written when there are none.
    ''' </summary>
    Private Sub _WriteAnalyzeDataFutureDateFieldValuesResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerReadFileResults)
        ' Nothing is written unless at least one future date was recorded.
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing AndAlso results.FutureDateFields.Any Then
            ' Analysis mode gets one name. Every other mode gets the validate or plain name by
            ' IsValidating. For example, a validating create run writes
            ' "data_validate_future_dates_" plus the timestamp.
            Dim reportTitle As String = If(_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeData,
                                           "data_analyze_future_dates",
                                           If(args.IsValidating, "data_validate_future_dates", "data_future_dates"))
            Dim reportOutputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, $"{reportTitle}_{StartTime.ToString("yyyyMMddHHmmss")}.txt")

            Dim sb As New StringBuilder()
            sb.AppendLine(Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty))
            sb.AppendLine(String.Format("Number of fields with a date in the future: {0}", results.FutureDateFields.Count.ToString("N0")))
            sb.AppendLine()

            ' Entries are listed in collection order. Each gives the line identifier, the field's
            ' enum description and the raw value.
            For Each future In results.FutureDateFields
                sb.AppendLine(String.Format("Identifier: {0}", future.Identifier))
                sb.AppendLine(String.Format("    Field: {0}", EnumHelpers.GetEnumDescription(future.MelriBexField)))
                sb.AppendLine(String.Format("    Value: {0}", future.FieldValue))
                sb.AppendLine()
            Next

            _WriteAllTextToFile(sb.ToString(), reportOutputFilePath)
        End If
    End Sub

    ''' <summary>
    ''' Lists the documents whose related document numbers were not found in MelriBex. Nothing is
    ''' written when there are none.
    ''' </summary>
    Private Sub _WriteAnalyzeDataMissingRelatedFieldValuesResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerReadFileResults)
        ' The nested Any makes the report depend on at least one document having a non-empty
        ' MissingRelatedDocNumbers list.
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing AndAlso results.Documents.Any(Function(d) d.MissingRelatedDocNumbers.Any()) Then
            Dim reportTitle As String = If(_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeData,
                                           "data_analyze_missing_related_documents",
                                           If(args.IsValidating, "data_validate_missing_related_documents", "data_missing_related_documents"))
            Dim reportOutputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, $"{reportTitle}_{StartTime.ToString("yyyyMMddHHmmss")}.txt")

            Dim sb As New StringBuilder()
            sb.AppendLine(Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty))
            ' This counts documents, not missing numbers. A document missing 3 related numbers
            ' adds 1 here and 3 lines below.
            sb.AppendLine(String.Format("Number of documents with related documents not found in MelriBex: {0}", results.Documents.Where(Function(d) d.MissingRelatedDocNumbers.Any()).Count.ToString("N0")))
            sb.AppendLine()

            ' The same filter as the count, ordered by DocumentNumber, so each listed document has
            ' at least one related-number line.
            For Each document In results.Documents.Where(Function(d) d.MissingRelatedDocNumbers.Any()).OrderBy(Function(d) d.DocumentNumber).ToList()
                sb.AppendLine($"Document: {document.DocumentNumber}")
                ' Each document's missing numbers are sorted so the block for a document is stable
                ' between runs.
                For Each related In document.MissingRelatedDocNumbers.OrderBy(Function(r) r).ToList()
                    sb.AppendLine($"     Related document not found: {related}")
                Next
                sb.AppendLine()
            Next

            _WriteAllTextToFile(sb.ToString(), reportOutputFilePath)
        End If
    End Sub

    ''' <summary>
    ''' Lists the data file's values too long for their field, with the length each allows.
    ''' Nothing is written when there are none.
    ''' </summary>
    Private Sub _WriteAnalyzeDataTruncatedFieldsResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerReadFileResults)
        ' The emptiness test sits in the guard, so an input with no over-long values produces no
        ' report.
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing AndAlso results.TruncatedFields.Any Then
            Dim reportTitle As String = If(_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeData,
                                           "data_analyze_truncated_fields",
                                           If(args.IsValidating, "data_validate_truncated_fields", "data_truncated_fields"))
            Dim reportOutputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, $"{reportTitle}_{StartTime.ToString("yyyyMMddHHmmss")}.txt")

            Dim sb As New StringBuilder()
            sb.AppendLine(Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty))
            sb.AppendLine(String.Format("Number of fields that would be truncated: {0}", results.TruncatedFields.Count.ToString("N0")))
            sb.AppendLine()

            For Each field In results.TruncatedFields
                sb.AppendLine(String.Format("Document: {0}", field.DocumentNumber))
                sb.AppendLine(String.Format("    Field: {0}", EnumHelpers.GetEnumDescription(field.MelriBexField)))
                sb.AppendLine(String.Format("    Max Length: {0}", field.MaxLength))
                sb.AppendLine(String.Format("    Field Value: {0}", field.FieldValue))
                ' The length is FieldValue.Length, a count of UTF-16 characters, shown next to
                ' MaxLength. For example, a value of 60 characters under a maximum of 50 reads as
                ' Max Length 50, Length of Value 60.
                sb.AppendLine(String.Format("    Length of Value: {0}", field.FieldValue.Length.ToString))
                sb.AppendLine()
            Next

            _WriteAllTextToFile(sb.ToString(), reportOutputFilePath)
        End If
    End Sub

    ''' <summary>
    ''' Lists the data file's values that do not convert to their field's type, with the type's
    ''' valid range. Nothing is written when there are none.
    ''' </summary>
    Private Sub _WriteAnalyzeDataInvalidFieldValuesResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerReadFileResults)
        ' Only runs that recorded invalid values produce this report.
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing AndAlso results.InvalidFields.Any Then
            Dim reportTitle As String = If(_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeData,
                                           "data_analyze_invalid_data",
                                           If(args.IsValidating, "data_validate_invalid_data", "data_invalid_data"))
            Dim reportOutputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, $"{reportTitle}_{StartTime.ToString("yyyyMMddHHmmss")}.txt")

            Dim sb As New StringBuilder()
            sb.AppendLine(Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty))
            sb.AppendLine(String.Format("Number of fields with invalid data: {0}", results.InvalidFields.Count.ToString("N0")))
            sb.AppendLine()

            For Each invalid In results.InvalidFields
                sb.AppendLine(String.Format("Identifier: {0}", invalid.Identifier))
                sb.AppendLine(String.Format("    Field: {0}", EnumHelpers.GetEnumDescription(invalid.MelriBexField)))
                sb.AppendLine(String.Format("    Data Type Expected: {0}", invalid.DataType))
                ' Only a type named exactly "int", in any letter case, gets the integer range,
                ' built from sql_server_min_int_value and sql_server_max_int_value.
                If invalid.DataType.Equals("int", StringComparison.OrdinalIgnoreCase) Then
                    sb.AppendLine(String.Format("    Valid Range: {0} through {1}", sql_server_min_int_value.ToString, sql_server_max_int_value.ToString))
                ElseIf invalid.DataType.ToLower.Contains(CoreConstants.DATETIME.ToLower) Then
                    ' SqlDateTime.MinValue and MaxValue give the range of the SQL Server datetime
                    ' type, formatted with the current culture's date pattern.
                    sb.AppendLine(String.Format("    Valid Range: {0} through {1}", Data.SqlTypes.SqlDateTime.MinValue.ToString, Data.SqlTypes.SqlDateTime.MaxValue.ToString))
                End If
                sb.AppendLine(String.Format("    Field Value: {0}", invalid.FieldValue))
                sb.AppendLine()
            Next

            _WriteAllTextToFile(sb.ToString(), reportOutputFilePath)
        End If
    End Sub

    ''' <summary>
    ''' Counts the image file under its extension (lower case) in the run's file types.
    ''' </summary>
    Private Sub _SetFileType(results As ImageResults, imageFile As FileInfo)
        ' Lower-casing groups ".TIF" and ".tif" under one entry. ToLower uses the current culture.
        Dim extension = imageFile.Extension.ToLower()
        ' SingleOrDefault throws if two entries share an extension. This method keeps one entry
        ' per extension because it adds only when none is found. The first ".tif" adds (".tif",
        ' 1), and the next raises it to 2.
        Dim fileType = results.FileTypes.SingleOrDefault(Function(item) item.StringValue = extension)
        If fileType Is Nothing Then
            results.FileTypes.Add(New StringIntegerContainer With {.StringValue = extension, .IntegerValue = 1})
        Else
            ' The container is updated in place, so the count held in results.FileTypes rises
            ' without replacing the entry.
            fileType.IntegerValue += 1
        End If
    End Sub

    ''' <summary>
    ''' Records the mapped image file's extension (lower case) on its document, one entry a file.
    ''' </summary>
    Private Sub _SetFileTypeForMappedImage(document As DataIntegrationWizardDocument, imageFile As FileInfo)
        ' Entries are never merged, so a document with three .tif files gets three (".tif", 1)
        ' entries, and any total per extension has to sum them.
        document.FileTypes.Add(New StringIntegerContainer With {.StringValue = imageFile.Extension.ToLower(), .IntegerValue = 1})
    End Sub

    ''' <summary>
    ''' Puts the count of documents found (in MelriBex when creating a batch, in the data file when opening
    ''' one) above the list of them that was written while the images were read.
    ''' </summary>
    Private Sub _WriteImagesFoundDocumentsResults(args As DataIntegrationWizardDataArgs,
                                                    results As ImageResults)
        ' The run's Step1Choice decides below whether there is a report at all, which count heads
        ' it and which name it gets.
        If _wizardData Is Nothing OrElse results Is Nothing Then Return

        Dim fileNamePrefix As String
        Dim countLine As String
        ' A create-batch run without documents found in the system does not go on to the
        ' open-batch branch, because that branch needs a different Step1Choice, so it reaches the
        ' Return below.
        If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.CreateBatch AndAlso results.DocumentsFoundInMelriBex.Any() Then
            fileNamePrefix = images_analyze_docsfound_in_melribex_file_name
            countLine = $"Number of documents found in MelriBex: {results.DocumentsFoundInMelriBex.Count.ToString("N0")}"
        ElseIf _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.OpenBatch AndAlso results.DocumentsFoundInDataFile.Any() Then
            ' In an open-batch run, the Step2Choice picks the base name. The final Else covers
            ' every choice other than AnalyzeImages and CreateDocuments.
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeImages Then
                fileNamePrefix = images_analyze_docsfound_in_data_file_file_name_file_name
            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateDocuments Then
                fileNamePrefix = If(args.IsValidating, images_create_validate_docsfound_in_data_file_file_name, images_create_docsfound_in_data_file_file_name)
            Else
                fileNamePrefix = If(args.IsValidating, images_attach_validate_docsfound_in_data_file_file_name, images_attach_docsfound_in_data_file_file_name)
            End If
            countLine = $"Number of documents found in data file: {results.DocumentsFoundInDataFile.Count.ToString("N0")}"
        Else
            ' Any other Step1Choice, or an empty found list, writes nothing.
            Return
        End If

        ' The path has to match the name used when the list was written during the image read, so
        ' that the existing file is found below.
        Dim outputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, $"{fileNamePrefix}_{StartTime.ToString("yyyyMMddHHmmss")}.txt")
        Dim sb As New StringBuilder
        sb.AppendLine(Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty))
        sb.AppendLine(countLine)
        sb.AppendLine()
        ' The header and count are placed before whatever the file already holds. If the file does
        ' not exist yet, the report is just the header and count.
        _WriteAllTextToFile(sb.ToString() & If(File.Exists(outputFilePath), File.ReadAllText(outputFilePath), String.Empty), outputFilePath)
    End Sub

    ''' <summary>
    ''' Lists the image files whose names do not give a document number and page in the expected
    ''' form. Nothing is written when there are none.
    ''' </summary>
    Private Sub _WriteAnalyzeImagesInvalidFileFormatResults(args As DataIntegrationWizardDataArgs, results As ImageResults)
        ' Only invalid file names in the results trigger the report. The name is always the
        ' analyze form.
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing AndAlso results.ImagesWithInvalidFileNameFormats.Any() Then
            Dim fileName As String = $"images_analyze_invalid_file_name_formats_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            Dim outputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)

            Dim sb As New StringBuilder
            sb.AppendLine(Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty))
            sb.AppendLine(String.Format("Number of images with an invalid file name format: {0}",
                                        results.ImagesWithInvalidFileNameFormats.Count.ToString("N0")))
            sb.AppendLine()

            ' Names are sorted with the default string comparer and written one per line, with no
            ' blank line between them.
            For Each image In results.ImagesWithInvalidFileNameFormats.OrderBy(Function(item) item)
                sb.AppendLine(image)
            Next

            _WriteAllTextToFile(sb.ToString(), outputFilePath)
        End If
    End Sub

    ''' <summary>
    ''' Lists, by document, the mapped image files whose names do not give a document number and
    ''' page in the expected form. Nothing is written when there are none.
    ''' </summary>
    Private Sub _WriteDataWithMappedImagesInvalidFileFormatResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerReadFileResults)
        If _wizardData Is Nothing OrElse results Is Nothing Then
            Return
        End If

        ' Wizard data and results alone are not enough: at least one document must carry an
        ' invalid image name.
        If results.Documents.Any(Function(doc) doc.ImagesWithInvalidFileNameFormats.Any()) Then
            Dim outputFileName As String
            ' IMAGES_ONLY_CREATE_NEW gets the analyze name, IMAGES_AND_DATA_CREATE_NEW the create
            ' name, and every other choice falls to the update name.
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.IMAGES_ONLY_CREATE_NEW Then
                outputFileName = $"data_analyze_invalid_image_file_name_formats_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.IMAGES_AND_DATA_CREATE_NEW Then
                outputFileName = $"data_create_{If(args.IsValidating, "validate_", String.Empty)}invalid_image_file_name_formats_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            Else
                outputFileName = $"data_update_{If(args.IsValidating, "validate_", String.Empty)}invalid_image_file_name_formats_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            End If
            Dim filePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)

            Dim txt As New StringBuilder
            txt.AppendLine(Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty))
            ' This counts documents and the next line counts image names. Two documents with 2 and
            ' 3 bad names give 2 and 5.
            txt.AppendLine($"Total # of documents with images in an invalid file name format: {results.Documents.Where(Function(doc) doc.ImagesWithInvalidFileNameFormats.Any).Count.ToString("N0")}")
            txt.AppendLine($"Total # of images in an invalid file name format: {results.Documents.Sum(Function(doc) doc.ImagesWithInvalidFileNameFormats.Count).ToString("N0")}")
            txt.AppendLine()

            ' Documents are ordered by number and their image names sorted, so the file lists the
            ' same entries in the same order as long as the input is the same.
            For Each item As DataIntegrationWizardDocument In results.Documents.Where(Function(doc) doc.ImagesWithInvalidFileNameFormats.Any).OrderBy(Function(doc) doc.DocumentNumber).ToList
                txt.AppendLine($"Document Number:{item.DocumentNumber}")
                For Each image As String In item.ImagesWithInvalidFileNameFormats.OrderBy(Function(i) i).ToList
                    ' Each image line starts with four spaces followed by a tab character.
                    txt.AppendLine($"    {vbTab}{image}")
                Next
                txt.AppendLine()
            Next

            _WriteAllTextToFile(txt.ToString, filePath)
        End If
    End Sub

    ''' <summary>
    ''' Lists the documents whose legals miss their city or subdivision, with how many of each.
    ''' </summary>
    Private Sub _WriteDataLegalIndexingResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerReadFileResults)
        ' There is no emptiness check, so a file with zero counts is written when no legal is
        ' missing anything.
        If _wizardData Is Nothing OrElse results Is Nothing Then Return

        Dim reportTitle As String
        ' AnalyzeData and Create have their own names, and any other choice uses the update names.
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeData Then
            reportTitle = data_analyze_missing_legal_indexing
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.Create Then
            reportTitle = If(args.IsValidating, data_create_validate_missing_legal_indexing, data_create_missing_legal_indexing)
        Else
            reportTitle = If(args.IsValidating, data_update_validate_missing_legal_indexing, data_update_missing_legal_indexing)
        End If
        Dim filePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, $"{reportTitle}_{StartTime.ToString("yyyyMMddHHmmss")}.txt")

        ' The filtered and ordered list feeds both the totals and the listing, so the header
        ' counts always match the documents shown.
        Dim documents = results.Documents.Where(Function(doc) doc.LegalsWithMissingSubdivisions > 0 OrElse doc.LegalsWithMissingCities > 0).OrderBy(Function(doc) doc.DocumentNumber).ToList()

        Dim sb As New StringBuilder
        sb.AppendLine(Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty))
        sb.AppendLine($"Number of documents with legals missing a city or subdivision: {documents.Count.ToString("N0")}")
        ' These are sums of per-document counts. Documents with 2 and 1 legals missing a
        ' subdivision give 3.
        sb.AppendLine($"     Legals missing a subdivision: {documents.Sum(Function(doc) doc.LegalsWithMissingSubdivisions).ToString("N0")}")
        sb.AppendLine($"     Legals missing a city: {documents.Sum(Function(doc) doc.LegalsWithMissingCities).ToString("N0")}")
        sb.AppendLine()

        For Each document In documents
            sb.AppendLine($"Document: {document.DocumentNumber}")
            ' Zero counts are left out, so a document missing only cities shows just the city
            ' line.
            If document.LegalsWithMissingSubdivisions > 0 Then sb.AppendLine($"     Legals missing a subdivision: {document.LegalsWithMissingSubdivisions}")
            If document.LegalsWithMissingCities > 0 Then sb.AppendLine($"     Legals missing a city: {document.LegalsWithMissingCities}")
            sb.AppendLine()
        Next

        _WriteAllTextToFile(sb.ToString(), filePath)
    End Sub

    ''' <summary>
    ''' Reads the document number and page from an image file's name: format A names it
    ''' "number-page", format B "number.page" (e.g. 10000007-2.tif, 10000007.2.tif). A name without
    ''' the separator leaves the page empty.
    ''' </summary>
    Private Sub _SetDocumentNumberAndPageNumberOld(fileInfo As FileInfo, ByRef pageNumber As String, ByRef documentNumber As String)
        ' The separator is "-" only when ImageNameFormat equals the description of
        ' DocNumberDashPageNumber. Any other value, including an unset one, uses ".".
        Dim separator As String = If(_wizardData.SharedSettingsPage1.ImageNameFormat = EnumHelpers.GetEnumDescription(ImageFileNameFormat.DocNumberDashPageNumber), "-", ".")
        ' GetFileNameWithoutExtension strips only the last extension, so "10000007.2.tif" becomes
        ' "10000007.2" and the dot before the page survives for the split.
        Dim name As String = Path.GetFileNameWithoutExtension(fileInfo.Name)
        ' LastIndexOf with an ordinal match splits at the last separator, so "A-1-3" with "-"
        ' gives document "A-1" and page "3".
        Dim separatorIndex As Integer = name.LastIndexOf(separator, StringComparison.Ordinal)

        ' Without the separator, the whole name becomes the document number, so "10000007" gives
        ' document "10000007" and an empty page.
        If separatorIndex < 0 Then
            documentNumber = name
            pageNumber = String.Empty
        Else
            documentNumber = name.Substring(0, separatorIndex)
            ' The page is everything after the separator. "10000007-2" gives document "10000007"
            ' and page "2", and a trailing separator gives an empty page.
            pageNumber = name.Substring(separatorIndex + separator.Length)
        End If
    End Sub

    ''' <summary>
    ''' Counts a .tif file of the run as single or multi-page; one that cannot be read as an image
    ''' is listed as invalid.
    ''' </summary>
    Private Sub _SetTifFileDetails(results As ImageResults, imageFile As FileInfo)
        ' The counter rises before the file is read, so every .tif is counted. TifFilesOnDiskCount
        ' equals the invalid, single-page and multi-page counts added together.
        results.TifFilesOnDiskCount += 1
        Dim pageCount As Integer = _GetTifPageCount(imageFile)
        ' A page count of 0 is the value _GetTifPageCount returns when the file could not be
        ' opened as an image.
        If pageCount = 0 Then
            results.InvalidTIFImages.Add(imageFile.FullName)
        ElseIf pageCount > 1 Then
            ' Multi-page files are both counted and listed by full path. Single-page files are
            ' only counted.
            results.MultiPageTiffCount += 1
            results.MultiPageTiffFiles.Add(imageFile.FullName)
        Else
            results.SinglePageTiffCount += 1
        End If
    End Sub

    ''' <summary>
    ''' Counts a document's mapped .tif file as single or multi-page; one that cannot be read as an
    ''' image is listed as invalid.
    ''' </summary>
    Private Sub _SetTifFileDetails(document As DataIntegrationWizardDocument, imageFile As FileInfo)
        ' This overload keeps the same counts on one document instead of on the run's results,
        ' with the same rule that every file raises the total.
        document.TifFilesOnDiskCount += 1
        Dim pageCount As Integer = _GetTifPageCount(imageFile)
        ' Unreadable files go on the document's own invalid list, which other reports can read per
        ' document.
        If pageCount = 0 Then
            document.InvalidTIFImages.Add(imageFile.FullName)
        ElseIf pageCount > 1 Then
            document.MultiPageTiffCount += 1
            document.MultiPageTiffFiles.Add(imageFile.FullName)
        Else
            document.SinglePageTiffCount += 1
        End If
    End Sub

    ''' <summary>
    ''' The number of pages of a .tif file, or 0 when it cannot be read as an image.
    ''' </summary>
    Private Shared Function _GetTifPageCount(imageFile As FileInfo) As Integer
        Try
            ' Image.FromFile keeps the file locked until the image is disposed, and Using releases
            ' it as soon as the count is taken.
            Using tif = System.Drawing.Image.FromFile(imageFile.FullName)
                ' GetFrameCount with the Page dimension returns the number of pages stored in the
                ' .tif, so a three-page file returns 3.
                Return tif.GetFrameCount(System.Drawing.Imaging.FrameDimension.Page)
            End Using
        Catch ex As Exception
            ' Any failure to open or read the file becomes 0. Image.FromFile throws
            ' OutOfMemoryException for data it cannot decode, and that case also ends up here.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Writes the city import's reports into the output folder, made first when missing.
    ''' </summary>
    Private Sub _WriteCityImportResultsToFiles(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerImportCityResults)
        ' CreateDirectory also creates any missing parent folders, so the city reports can be
        ' written into a folder that did not exist before the run.
        If Not Directory.Exists(_wizardData.SharedSettingsPage1.OutputFileFolder) Then
            Directory.CreateDirectory(_wizardData.SharedSettingsPage1.OutputFileFolder)
        End If
        _WriteImportCitiesMainResults(args, results)
    End Sub

    ''' <summary>
    ''' Lists the data file's documents that MelriBex does not hold (by number and department). When the
    ''' run wrote that list line by line already, the count goes above it.
    ''' </summary>
    Private Sub _WriteDataNotFoundDocumentsResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerReadFileResults)
        If _wizardData Is Nothing OrElse results Is Nothing Then Exit Sub
        ' The not-found documents are filtered and sorted once, and that list serves both the
        ' count and the listing.
        Dim notFound = results.Documents.Where(Function(item) Not item.WasFoundInSystemOrSource).OrderBy(Function(item) item.DocumentNumber).ToList()
        ' With every document found, no file is written.
        If Not notFound.Any() Then Exit Sub

        ' The name is always the analyze form, whatever Step2Choice or IsValidating are.
        Dim filePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, $"{data_analyze_docsnotfound_file_name}_{StartTime.ToString("yyyyMMddHHmmss")}.txt")
        Dim sb As New StringBuilder
        sb.AppendLine(Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty))
        sb.AppendLine($"Number of documents not found in MelriBex (Doc # + Department): {notFound.Count.ToString("N0")}")
        sb.AppendLine()
        ' If the list was already written during the run, only the header and count go on top, and
        ' the in-memory list is not written again. This keeps a file from holding the list twice.
        If File.Exists(filePath) Then
            _WriteAllTextToFile(sb.ToString() & File.ReadAllText(filePath), filePath)
        Else
            For Each document In notFound
                ' Each entry reads like "1234 - Book: 5 Page: 6", in document number order.
                sb.AppendLine($"{document.DocumentNumber} - Book: {document.Book} Page: {document.Page}")
            Next
            _WriteAllTextToFile(sb.ToString(), filePath)
        End If
    End Sub

    ''' <summary>
    ''' The image analysis summary: the .tif files read, the file types, the documents found and not found
    ''' and the images that could not be taken.
    ''' </summary>
    Private Sub _WriteAnalyzeImagesMainResults(args As DataIntegrationWizardDataArgs, results As ImageResults)
        If _wizardData Is Nothing OrElse results Is Nothing Then Exit Sub
        ' The folder is created before the file is written, so this summary can be the first file
        ' of the run.
        If Not Directory.Exists(_wizardData.SharedSettingsPage1.OutputFileFolder) Then
            Directory.CreateDirectory(_wizardData.SharedSettingsPage1.OutputFileFolder)
        End If
        Dim filePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, $"images_analyze_{StartTime.ToString("yyyyMMddHHmmss")}.txt")

        Dim sb As New StringBuilder
        sb.AppendLine(Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty))
        ' This total includes invalid files, so it equals the single-page and multi-page counts
        ' below plus the invalid .tif count further down.
        sb.AppendLine($"Number of .tif files found in source directory: {results.TifFilesOnDiskCount.ToString("N0")}")
        sb.AppendLine($"     Single-page .tif files: {results.SinglePageTiffCount.ToString("N0")}")
        sb.AppendLine($"     Multi-page .tif files: {results.MultiPageTiffCount.ToString("N0")}")
        ' One line is written for each extension counted in FileTypes, sorted by extension, so
        ' ".jpg" comes before ".tif".
        For Each fileType In results.FileTypes.OrderBy(Function(item) item.StringValue)
            sb.AppendLine($"Number of {fileType.StringValue} files: {fileType.IntegerValue.ToString("N0")}")
        Next
        ' The source-file count comes from DocumentsFromImagesOLD, while the later lines use the
        ' found and not-found lists.
        sb.AppendLine($"Number of documents found in source files: {results.DocumentsFromImagesOLD.Count.ToString("N0")}")
        sb.AppendLine($"Number of documents found in MelriBex: {results.DocumentsFoundInMelriBex.Count.ToString("N0")}")
        sb.AppendLine($"Number of documents not found in MelriBex: {results.DocumentsNotFoundInMelriBex.Count.ToString("N0")}")
        sb.AppendLine($"Number of documents found in data file: {results.DocumentsFoundInDataFile.Count.ToString("N0")}")
        sb.AppendLine($"Number of documents not found in data file: {results.DocumentsNotFoundInDataFile.Count.ToString("N0")}")
        sb.AppendLine($"Number of images with an invalid file name format: {results.ImagesWithInvalidFileNameFormats.Count.ToString("N0")}")
        sb.AppendLine($"Number of invalid .tif files: {results.InvalidTIFImages.Count.ToString("N0")}")
        sb.AppendLine($"Number of images duplicated in the source location: {results.DuplicateSourceFiles.Count.ToString("N0")}")
        sb.AppendLine($"Number of documents that have non-sequential pages: {results.NonSequentialPages.Count.ToString("N0")}")

        _WriteAllTextToFile(sb.ToString(), filePath)
    End Sub

    ''' <summary>
    ''' The images-only attach run's summary: the documents read from the image names, those found in
    ''' MelriBex, and the images added, not added and removed.
    ''' </summary>
    Private Sub _WriteImagesOnlyAttachToExistingDocumentsSummaryFile(args As DataIntegrationWizardDataArgs)
        ' This report reads the _imagesOnlyAttachToExistingResults field rather than a parameter,
        ' so that field must be filled before the call, or the method returns without writing.
        If _imagesOnlyAttachToExistingResults Is Nothing OrElse _wizardData Is Nothing Then Exit Sub
        If Not Directory.Exists(_wizardData.SharedSettingsPage1.OutputFileFolder) Then
            Directory.CreateDirectory(_wizardData.SharedSettingsPage1.OutputFileFolder)
        End If
        ' The remove-from-source choice with validation gives
        ' "images_remove_and_attach_validate_summary_" plus the timestamp. A real attach run gives
        ' "images_attach_summary_".
        Dim fileName As String = $"images_{If(_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImagesOnlyAttachToExistingDocumentsRemoveFromSourceDirectory, "remove_and_attach_", "attach_")}{If(args.IsValidating, "validate_", String.Empty)}summary_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        Dim filePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)
        Dim documents = _imagesOnlyAttachToExistingResults.DocumentsFromImages

        Dim sb As New StringBuilder
        sb.AppendLine(Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty))
        ' The .tif total is the sum of every document's Pages entries, taken from the results
        ' rather than counted again on disk.
        sb.AppendLine($"Number of .tif files found in source directory: {documents.Sum(Function(doc) doc.Pages.Count).ToString("N0")}")
        sb.AppendLine($"Number of documents found in source files: {documents.Count.ToString("N0")}")
        sb.AppendLine($"Number of documents found in MelriBex: {documents.Where(Function(doc) doc.FoundInMelriBex).Count.ToString("N0")}")
        ' Pages split on AddToMelriBex, so this count and the next always sum to the .tif total
        ' above. For example, 10 pages with 7 flagged give 7 and 3.
        sb.AppendLine($"Number of images {If(args.IsValidating, "that would be added", "added")}: {documents.Sum(Function(doc) doc.Pages.Where(Function(page) page.AddToMelriBex).Count).ToString("N0")}")
        sb.AppendLine($"Number of images {If(args.IsValidating, "that would not be added", "not added")}: {documents.Sum(Function(doc) doc.Pages.Where(Function(page) Not page.AddToMelriBex).Count).ToString("N0")}")
        ' Only existing pages marked FoundOnDisk are counted as removed, whatever the Step2Choice.
        sb.AppendLine($"Number of existing images {If(args.IsValidating, "that would be removed", "removed")}: {documents.Sum(Function(doc) doc.ExistingPages.Where(Function(page) page.FoundOnDisk).Count).ToString("N0")}")

        _WriteAllTextToFile(sb.ToString(), filePath)
    End Sub

End Class
