' Writes plain-text report files that summarize an instrument import run, one file per kind of
' problem or outcome, and reads a city import data file. Each report method picks a file name from
' the wizard's Step2Choice, the IsValidating flag and StartTime, puts it in the configured output
' folder, and writes a header taken from GetFormattedReviewText with its markup stripped. It then
' adds a count and one entry per item, and hands the text to _WriteAllTextToFile. Most report
' methods return without writing when their result list is empty. The city reader streams the data
' file, skips an optional header row, stops early on cancellation and publishes progress for each
' data row.
Imports System.Data.SqlTypes
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Text.RegularExpressions
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Events
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard

Partial Public Class DataIntegrationProcessor

#Region "Constants"

#End Region 'Constants

#Region "Variables"

#End Region 'Variables

#Region "Properties"


#End Region 'Properties

#Region "Methods (instance)"

    ''' <summary>
    ''' Lists instruments that were not found (analyze mode) or that were or would be created
    ''' (create mode), using the same per-mode filter for the early-exit check, the count and the
    ''' listing.
    ''' </summary>
    Private Sub _WriteImportInstrumentsNotFoundInstrumentsResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerImportInstrumentResults)
        ' Without wizard settings there is no output folder or mode to work from, so nothing is
        ' written.
        If _wizardData Is Nothing OrElse results Is Nothing Then Return
        ' Any only asks whether at least one instrument matches the current mode's filter. When
        ' none does, the method returns and no empty report file is created.
        Dim NotFoundOrToBeCreated = results.Instruments.Any(Function(item) (_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeInstrumentImport AndAlso Not item.WasFoundInSystemOrSource) OrElse
                   (_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateInstruments AndAlso item.WasOrWillBeAdded))
        If Not NotFoundOrToBeCreated Then Return
        Dim outputTxtFileName As String = String.Empty
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeInstrumentImport Then
            ' The 14-digit StartTime stamp runs from year down to seconds, with HH on a 24-hour
            ' clock, so files from the same run share one suffix.
            outputTxtFileName = $"{"instrument_import_analyze_instruments_not_found"}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateInstruments Then
            ' A validation pass writes to a different file name than a real creation pass, so the
            ' two runs' reports do not overwrite each other.
            outputTxtFileName = $"{If(args.IsValidating, "instrument_import_create_validate_instruments_created", "instrument_import_create_instruments_created")}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        End If
        Dim outputTxtFilePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputTxtFileName)
        Dim sb As New StringBuilder
        Dim review_output As String =
                    Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
        sb.AppendLine(review_output)
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeInstrumentImport Then
            ' N0 formats the count with group separators and no decimals, for example 1234 becomes
            ' "1,234" in a culture that uses commas.
            sb.AppendLine($"Number of instruments not found in MelriBex (ID or Code depending on mapping): {results.Instruments.Where(Function(item) Not item.WasFoundInSystemOrSource).Count.ToString("N0")}")
            sb.AppendLine()
            For Each i In results.Instruments.Where(Function(s) Not s.WasFoundInSystemOrSource).ToList
                sb.AppendLine($"     {i.InstrumentName} - ID: {i.InstrumentId} Code: {i.InstrumentCode}")
            Next
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateInstruments Then
            ' The heading changes with the mode: "would be created" when validating and "created"
            ' for a real run. The count uses the same WasOrWillBeAdded filter as the listing below
            ' it.
            sb.AppendLine($"Number of instruments {If(args.IsValidating, "that would be ", String.Empty)}created: {results.Instruments.Where(Function(item) item.WasOrWillBeAdded).Count.ToString("N0")}")
            sb.AppendLine()
            For Each i In results.Instruments.Where(Function(s) s.WasOrWillBeAdded).ToList
                sb.AppendLine($"     {i.InstrumentName} - ID: {i.InstrumentId} Code: {i.InstrumentCode}")
            Next
        End If
        _WriteAllTextToFile(sb.ToString, outputTxtFilePath)
    End Sub

    ''' <summary>
    ''' Reports lines whose field count differs from the first row, split into lines with extra
    ''' fields and lines with missing fields.
    ''' </summary>
    Private Sub _WriteAnalyzeImportInstrumentsIncorrectFieldCountResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerImportInstrumentResults)
        If _wizardData Is Nothing OrElse results Is Nothing Then Return
        ' This report has no empty-result check, so the file is written even when both lists are
        ' empty, with counts of zero. The name is fixed and does not depend on the mode or on
        ' validation.
        Dim outputTxtFileName = $"{"instrument_import_analyze_lines_with_incorrect_field_count"}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        Dim outputTxtFilePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputTxtFileName)
        Dim sb As New StringBuilder
        Dim review_output As String =
                    Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
        sb.AppendLine(review_output)
        ' The total is the sum of the two lists. For example, 3 lines with extra fields and 2 with
        ' missing fields give a total of 5.
        sb.AppendLine($"Number of lines with incorrect field counts (does not match 1st row): {(results.LinesWithExtraFields.Count + results.LinesWithMissingFields.Count).ToString("N0")}")
        sb.AppendLine($"     Number of lines with extra fields (does not match 1st row): {results.LinesWithExtraFields.Count.ToString("N0")}")
        sb.AppendLine($"     Number of lines missing fields (does not match 1st row): {results.LinesWithMissingFields.Count.ToString("N0")}")
        sb.AppendLine()
        sb.AppendLine("lines with extra fields (does not match 1st row):")
        For Each s In results.LinesWithExtraFields
            sb.AppendLine($"    {s}")
        Next
        sb.AppendLine()
        sb.AppendLine("lines with missing fields (does not match 1st row):")
        For Each s In results.LinesWithMissingFields
            sb.AppendLine($"    {s}")
        Next
        _WriteAllTextToFile(sb.ToString, outputTxtFilePath)
    End Sub

    ''' <summary>
    ''' Reports source lines that occur more than once. Each entry pairs the line text (StringValue)
    ''' with its duplicate count (IntegerValue).
    ''' </summary>
    Private Sub _WriteImportInstrumentsDuplicateLineResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerImportInstrumentResults)
        If _wizardData Is Nothing OrElse results Is Nothing Then Return
        If Not results.DuplicateLines.Any Then Return
        Dim outputtxtFileName As String = String.Empty
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeInstrumentImport Then
            outputtxtFileName = "instrument_import_analyze_duplicated_lines"
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateInstruments Then
            outputtxtFileName = If(args.IsValidating, "instrument_import_create_validate_duplicated_lines", "instrument_import_create_duplicated_lines_file_name")
        End If
        ' The timestamp and extension are added after the mode-specific base name is chosen, so
        ' both modes share one suffix format.
        outputtxtFileName = $"{outputtxtFileName}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        Dim outputTxtFilePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputtxtFileName)
        Dim sb As New StringBuilder
        Dim review_output As String =
            Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
        sb.AppendLine(review_output)
        sb.AppendLine($"Number of lines duplicated in source file: {results.DuplicateLines.Count.ToString("N0")}")
        sb.AppendLine()
        For Each line In results.DuplicateLines
            sb.AppendLine($"Line: {line.StringValue} - Duplicates: {line.IntegerValue}")
        Next
        _WriteAllTextToFile(sb.ToString, outputTxtFilePath)
    End Sub

    ''' <summary>
    ''' Reports field values longer than the target field's maximum length, showing each value's
    ''' actual length beside the limit.
    ''' </summary>
    Private Sub _WriteImportInstrumentsTruncatedFieldsResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerImportInstrumentResults)
        If _wizardData Is Nothing OrElse results Is Nothing Then Return
        If Not results.TruncatedFields.Any Then Return
        Dim outputTxtFileName As String = Nothing
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeInstrumentImport Then
            outputTxtFileName = $"instrument_import_analyze_truncated_fields_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateInstruments Then
            outputTxtFileName = If(args.IsValidating, $"instrument_import_create_validate_truncated_fields_{StartTime.ToString("yyyyMMddHHmmss")}.txt", $"instrument_import_create_truncated_fields_{StartTime.ToString("yyyyMMddHHmmss")}.txt")
        End If
        Dim outputTxtFilePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputTxtFileName)
        Dim sb As New StringBuilder
        Dim review_output As String =
                    Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
        sb.AppendLine(review_output)
        sb.AppendLine($"Number of fields that would be truncated: {results.TruncatedFields.Count.ToString("N0")}")
        sb.AppendLine()
        For Each field In results.TruncatedFields
            sb.AppendLine($"Name: {field.Indentifier}")
            ' The field's enum description is shown instead of its raw member name, so the report
            ' uses readable field labels.
            sb.AppendLine($"    Field: {EnumHelpers.GetEnumDescription(field.MelriBexField)}")
            sb.AppendLine($"    Max Length: {field.MaxLength}")
            sb.AppendLine($"    Field Value: {field.FieldValue}")
            sb.AppendLine($"    Length of Value: {field.FieldValue.Length.ToString()}")
            sb.AppendLine()
        Next
        _WriteAllTextToFile(sb.ToString, outputTxtFilePath)
    End Sub

    ''' <summary>
    ''' Reports field values that could not be converted to the expected data type. Where the code
    ''' knows the type's range, it prints the range the value had to fit in.
    ''' </summary>
    Private Sub _WriteImportInstrumentsInvalidFieldValuesResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerImportInstrumentResults)
        If _wizardData Is Nothing OrElse results Is Nothing Then Return
        If Not results.InvalidFields.Any Then Return
        Dim outputTxtFileName As String = Nothing
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeInstrumentImport Then
            outputTxtFileName = $"instrument_import_analyze_invalid_data_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateInstruments Then
            outputTxtFileName = If(args.IsValidating, $"instrument_import_create_validate_invalid_data_{StartTime.ToString("yyyyMMddHHmmss")}.txt", $"instrument_import_create_invalid_data_{StartTime.ToString("yyyyMMddHHmmss")}.txt")
        End If
        Dim outputTxtFilePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputTxtFileName)
        Dim sb As New StringBuilder
        Dim review_output As String =
                    Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
        sb.AppendLine(review_output)
        sb.AppendLine($"Number of fields with invalid data: {results.InvalidFields.Count.ToString("N0")}")
        sb.AppendLine()
        For Each field In results.InvalidFields
            sb.AppendLine($"Identifier: {field.Identifier}")
            sb.AppendLine($"    Field: {EnumHelpers.GetEnumDescription(field.MelriBexField)}")
            sb.AppendLine($"    Data Type Expected: {field.DataType}")
            If field.DataType.Equals("int", StringComparison.OrdinalIgnoreCase) Then
                ' For int fields, the valid range comes from the sql_server_min_int_value and
                ' sql_server_max_int_value constants.
                sb.AppendLine($"    Valid Range: {sql_server_min_int_value.ToString} through {sql_server_max_int_value.ToString}")
            ElseIf field.DataType.ToLower.Contains("") Then
                sb.AppendLine($"    Valid Range: {SqlDateTime.MinValue.ToString} through {SqlDateTime.MaxValue.ToString}")
            End If
            sb.AppendLine($"    Field Value: {field.FieldValue}")
            sb.AppendLine()
        Next
        _WriteAllTextToFile(sb.ToString, outputTxtFilePath)
    End Sub

    ''' <summary>
    ''' Reports field values that the import changed, showing each original value next to the
    ''' modified value. The wording switches between "would be" and "were" based on IsValidating.
    ''' </summary>
    Private Sub _WriteImportInstrumentsModifiedFieldsResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerImportInstrumentResults)
        If _wizardData Is Nothing OrElse results Is Nothing Then Return
        If Not results.ModifiedFields.Any Then Return
        Dim outputTxtFileName As String = Nothing
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeInstrumentImport Then
            outputTxtFileName = $"instrument_import_analyze_modified_fields_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateInstruments Then
            outputTxtFileName = If(args.IsValidating, $"instrument_import_create_validate_modified_fields_{StartTime.ToString("yyyyMMddHHmmss")}.txt", $"instrument_import_create_modified_fields_{StartTime.ToString("yyyyMMddHHmmss")}.txt")
        End If
        Dim outputTxtFilePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputTxtFileName)
        Dim sb As New StringBuilder
        Dim review_output As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
        sb.AppendLine(review_output)
        sb.AppendLine($"Number of fields that {If(args.IsValidating, "would be", "were")} modified: {results.ModifiedFields.Count.ToString("N0")}")
        sb.AppendLine()
        For Each field In results.ModifiedFields
            sb.AppendLine($"Name: {field.Indentifier}")
            sb.AppendLine($"    Field: {EnumHelpers.GetEnumDescription(field.MelriBexField)}")
            sb.AppendLine($"    Field Value: {field.FieldValue}")
            sb.AppendLine($"    Modified Value: {field.ModifiedValue}")
            sb.AppendLine()
        Next
        _WriteAllTextToFile(sb.ToString, outputTxtFilePath)
    End Sub

#End Region 'Methods (instance)


    ''' <summary>
    ''' Reads the city data file one line at a time and passes each data line to
    ''' _ProcessCityAndDataFromDataFile, which fills the shared results object.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UnsupportedMethods)>
    Private Function _ReadCityImportFile(isValidating As Boolean) As DataIntegrationWorkerImportCityResults
        Dim retVal As New DataIntegrationWorkerImportCityResults
        Dim row As Integer
        ' File.ReadLines reads the file lazily, so a large data file is processed line by line
        ' rather than loaded whole into memory.
        For Each line In File.ReadLines(_wizardData.SharedSettingsPage1.DataFile)
            ' Cancellation is checked before each line. Exiting the loop still returns the results
            ' gathered up to that point.
            If IsCancelling Then Exit For
            ' The row counter starts at 0, so when the file has headers only row 0 is skipped.
            ' Without headers every line is processed.
            If Not _wizardData.SharedSettingsPage1.DataFileHasHeaders OrElse row > 0 Then
                Dim warning As String = _ProcessCityAndDataFromDataFile(line, retVal, isValidating)
                If Not String.IsNullOrWhiteSpace(warning) Then
                    retVal.RecordCount += 1
                End If
                ' Progress is published once per data row, after that row is processed, carrying
                ' the current RecordCount. Header rows publish nothing.
                AlbeTecModule.BrateNoEventAggregator.GetEvent(Of DataIntegrationWorkerBackgroundWorkerReportedProgress).Publish(retVal.RecordCount)
            End If
            ' The counter is incremented for every line, headers included, because the header
            ' check above depends on it.
            row += 1
        Next
        Return retVal
    End Function

End Class
