' Builds a plain-text summary of a subdivision import run and reads a TRS data file line by line.
' The summary writer picks a timestamped file name from the wizard's step-2 choice, prepends the
' review text with its markup removed, appends counts from the results object, and hands the text
' to _WriteAllTextToFile. The TRS reader resets the shared _expectedFieldCount, skips the header
' line when one is configured, passes each data line to _ProcessTRSAndDataFromDataFile and
' publishes the running record count after each one. It stops early when IsCancelling is set.
Option Explicit On
Option Strict On
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Arguments.DataIntegrationWizard
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Data
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Events
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports Prism.Events

Partial Public Class DataIntegrationProcessor
#Region " Variables "

#End Region

#Region " Functions "

    Private Sub _WriteImportSubdivisionsMainResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerImportSubdivisionResults)
        ' Without results or wizard data, nothing is written and the method returns quietly.
        If results Is Nothing OrElse _wizardData Is Nothing Then
            Exit Sub
        End If

        Dim filename As String = String.Empty
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCityData Then
            ' The yyyyMMddHHmmss pattern gives a fixed 14-digit stamp, so summaries from different
            ' start times get distinct names that sort in time order.
            filename = $"subdivision_import_analyze_summary{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCityData Then
            ' A validating run adds "validate_" to the name, so a dry run and a real run that
            ' share a StartTime write different files.
            filename = $"subdivision_import_create_{If(args.IsValidating, "validate_", String.Empty)}summary_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        End If

        Dim outputFile = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, filename)
        Dim sb As New StringBuilder
        Dim reviewText = GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True)
        ' The lazy ".*?" removes each tag on its own, so "<b>City</b>" becomes "City". A greedy
        ' pattern would also remove the text between the first "<" and the last ">".
        Dim plainText = Regex.Replace(reviewText, "<.*?>", String.Empty)
        sb.AppendLine(plainText)

        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCityData Then
            ' "N0" gives group separators and no decimals in the current culture, so 12345 prints
            ' as "12,345" under en-US.
            sb.AppendLine($"Number of records in source file: {results.RecordCount.ToString("N0")}")

            sb.AppendLine($"Number of subdivisions found in source files: {results.Subdivisions.Count.ToString("N0")}")
            sb.AppendLine($"Number of subdivisions found in MelriBex  (Subdivision ID or Name & CityId depending on mapping): {results.Subdivisions.Where(Function(item) item.WasFoundInSystemOrSource).Count().ToString("N0")}")
            sb.AppendLine($"Number of subdivisions not found in MelriBex (Subdivision ID or Name & CityId depending on mapping): {results.Subdivisions.Where(Function(item) Not item.WasFoundInSystemOrSource).Count().ToString("N0")}")

            sb.AppendLine($"Number of lines duplicated in the source file: {results.DuplicateLines.Count.ToString("N0")}")
            ' Lines with too many fields and lines with too few are reported together as one
            ' count.
            sb.AppendLine($"Number of lines with incorrect field counts (does not match 1st row): {(results.LinesWithExtraFields.Count + results.LinesWithMissingFields.Count).ToString("N0")}")
            sb.AppendLine($"Number of subdivisions where data would be truncated: {results.TruncatedFields.Count.ToString("N0")}")
            ' MappedMelriBexField can be Nothing, so it is checked before its Field is read.
            If _wizardData.MappedFieldSettings.MappedFields.Any(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CityId) Then
                sb.AppendLine($"Number of subdivisions with CityId that does not exist in MelriBex: {results.Subdivisions.Where(Function(item) item.CityDoesNotExist).Count().ToString("N0")}")
            End If
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCityData Then
            sb.AppendLine($"Number of records in source file: {results.RecordCount.ToString("N0")}")

            sb.AppendLine($"Number of subdivisions found in source files: {results.Subdivisions.Count.ToString("N0")}")

            sb.AppendLine($"Number of lines duplicated in the source file: {results.DuplicateLines.Count.ToString("N0")}")
            sb.AppendLine($"Number of lines with incorrect field counts (does not match 1st row): {(results.LinesWithExtraFields.Count + results.LinesWithMissingFields.Count).ToString("N0")}")
            ' The wording follows IsValidating: "would be" for a dry run and "was" for a real
            ' import.
            sb.AppendLine($"Number of subdivisions where data {If(args.IsValidating, "would be", "was")} truncated: {results.TruncatedFields.Count.ToString("N0")}")
            sb.AppendLine($"Number of subdivisions {If(args.IsValidating, "that would be ", String.Empty)}created: {results.Subdivisions.Where(Function(item) item.WasOrWillBeAdded).Count().ToString("N0")}")
            sb.AppendLine($"Number of subdivisions {If(args.IsValidating, "that would not be ", "not ")}created: {results.Subdivisions.Where(Function(item) Not item.WasOrWillBeAdded).Count().ToString("N0")}")
            ' These indented lines sit under the not-created count. Conversion errors are counted
            ' only for subdivisions not found in the system or source.
            sb.AppendLine($"     Number of subdivisions with data conversion errors: {results.Subdivisions.Where(Function(item) Not item.WasFoundInSystemOrSource AndAlso item.DataTypeValidationError).Count().ToString("N0")}")
            sb.AppendLine($"     Number of subdivisions already in system: {results.Subdivisions.Where(Function(item) item.WasFoundInSystemOrSource).Count().ToString("N0")}")
            If _wizardData.MappedFieldSettings.MappedFields.Any(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.TRSCode) Then
                sb.AppendLine($"     Number of subdivisions with CityId that does not exist in MelriBex: {results.Subdivisions.Where(Function(item) item.CityDoesNotExist).Count().ToString("N0")}")
            End If
        End If

        _WriteAllTextToFile(sb.ToString(), outputFile)
    End Sub

    ''' <summary>
    ''' Runs on the caller's thread and returns a results object whose RecordCount is filled as
    ''' lines are read.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThirdParty)>
    Private Function _ReadTRSImportFile(isValidating As Boolean) As DataIntegrationWorkerImportTRSResults
        Dim results As New DataIntegrationWorkerImportTRSResults
        Dim lineNumber As Integer
        ' _expectedFieldCount is shared class state, and it is set back to zero before each read.
        _expectedFieldCount = 0
        ' File.ReadLines streams the file, so the whole file is never held in memory, and leaving
        ' the loop on cancel stops further reading.
        For Each line As String In File.ReadLines(_wizardData.SharedSettingsPage1.DataFile)
            If IsCancelling Then
                Exit For
            End If

            If Not _wizardData.SharedSettingsPage1.DataFileHasHeaders OrElse (_wizardData.SharedSettingsPage1.DataFileHasHeaders AndAlso lineNumber > 0) Then
                Dim trsAndJurisdictions = _ProcessTRSAndDataFromDataFile(line, results, isValidating)

                ' Only a non-blank return counts as a record, so lines that yield nothing do not
                ' raise RecordCount.
                If Not String.IsNullOrWhiteSpace(trsAndJurisdictions) Then results.RecordCount += 1

                ' Progress is published after every processed line, even one that was not counted,
                ' and it carries the running total.
                AlbeTecModule.BrateNoEventAggregator.GetEvent(Of DataIntegrationWorkerBackgroundWorkerReportedProgress).Publish(results.RecordCount)
            End If

            ' The counter advances for every line, the header included, so lineNumber stays a
            ' zero-based file position.
            lineNumber += 1
        Next

        Return results
    End Function

#End Region
End Class
