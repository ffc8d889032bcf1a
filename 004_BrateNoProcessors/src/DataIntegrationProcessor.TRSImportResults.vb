' Produces plain-text report files that describe the outcome of a TRS import run in the data
' integration wizard. Each writer returns at once when the shared _wizardData or the results
' object is Nothing. Otherwise it builds a file name from the wizard's step-2 choice, the
' validating flag in args and the run's StartTime, and places the file in the output folder from
' the wizard's first shared settings page. Each report opens with the review text with its tags
' removed, then lists counts and one entry per item, and is handed to _WriteAllTextToFile.
' _wizardData must therefore be populated before any of these methods are called.
Imports System.IO
Imports System.Text.RegularExpressions
Imports BrateNo.Common
Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums

Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard

Partial Public Class DataIntegrationProcessor

#Region " Fields "

#End Region

#Region " Private Methods "

	''' <summary>
	''' Reports field values flagged as too long for their target field; no file is written when the
	''' truncated list is empty.
	''' </summary>
	Private Sub _WriteImportTRSTruncatedFieldsResults(args As Arguments.DataIntegrationWizardDataArgs,
	                results As DataIntegrationWorkerImportTRSResults)
		If _wizardData Is Nothing OrElse results Is Nothing Then Return
		If results.TruncatedFields.Any() Then
			Dim fileName As String = Nothing
			' The name depends on whether the run analyzes the file or creates townships, and for
			' creation on whether it is only validating, so each kind of run writes to its own
			' file.
			If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeImportFile Then
				' The format yyyyMMddHHmmss yields a fourteen-digit stamp running from year down
				' to seconds, so every report from one run shares the same suffix and the files
				' sort by time.
				fileName = $"trs_import_analyze_truncated_fields_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
			ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateTownship Then
				If args.IsValidating Then
					fileName = $"trs_import_create_validate_truncated_fields_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
				Else
					fileName = $"trs_import_create_truncated_fields_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
				End If
			End If
			Dim fullPath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)
			Dim sb As New Text.StringBuilder
			' The lazy pattern <.*?> removes each tag on its own, so "<b>Title</b> text" becomes
			' "Title text" instead of losing everything between the first < and the last >.
			Dim reviewText As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
			sb.AppendLine(reviewText)


			' N0 formats with group separators and no decimals, so 1234 prints as "1,234" under a
			' culture that uses commas.
			sb.AppendLine($"Number of fields that would be truncated: {results.TruncatedFields.Count.ToString("N0")}")
			sb.AppendLine()
			For Each fld As DataIntegrationWizardTruncatedField In results.TruncatedFields
				sb.AppendLine($"Name: {fld.Indentifier}")
				' The field is shown by its enum description rather than by the raw enum member
				' name.
				sb.AppendLine($"    Field: {EnumHelpers.GetEnumDescription(fld.MelriBexField)}")
				sb.AppendLine($"    Max Length: {fld.MaxLength}")
				sb.AppendLine($"    Field Value: {fld.FieldValue}")
				' Printed beside Max Length so the reader can compare the two numbers directly,
				' e.g. a 60-character value against a maximum of 50.
				sb.AppendLine($"    Length of Value: {fld.FieldValue.Length.ToString()}")
				sb.AppendLine()
			Next

			_WriteAllTextToFile(sb.ToString(), fullPath)

		End If
	End Sub

	''' <summary>
	''' Reports lines that occur more than once in the source file, each paired with its duplicate
	''' count; no file is written when the list is empty.
	''' </summary>
	Private Sub _WriteImportTRSDuplicateLineResults(args As Arguments.DataIntegrationWizardDataArgs,
	                results As DataIntegrationWorkerImportTRSResults)
		If _wizardData Is Nothing OrElse results Is Nothing Then Return
		If results.DuplicateLines.Any() Then
			Dim fileName As String = String.Empty
			If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeImportFile Then
				fileName = "trs_import_analyze_duplicated_lines"
			ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateTownship Then
				If args.IsValidating Then
					fileName = "trs_import_create_validate_duplicated_lines"
				Else
					fileName = "trs_import_create_duplicated_lines_file_name"
				End If
			End If
			' Unlike the truncated-fields writer, the timestamp and extension are appended once
			' after the branch rather than inside each branch.
			fileName = $"{fileName}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
			Dim fullPath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)
			Dim sb As New Text.StringBuilder
			Dim reviewText As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
			sb.AppendLine(reviewText)


			' This is the number of entries in the duplicate list, not the sum of their duplicate
			' counts.
			sb.AppendLine($"Number of lines duplicated in source file: {results.DuplicateLines.Count.ToString("N0")}")
			sb.AppendLine()
			' Each container pairs the line text (StringValue) with the number reported as its
			' duplicates (IntegerValue).
			For Each line As StringIntegerContainer In results.DuplicateLines
				sb.AppendLine($"Line: {line.StringValue} - Duplicates: {line.IntegerValue}")
			Next

			_WriteAllTextToFile(sb.ToString(), fullPath)

		End If
	End Sub

	''' <summary>
	''' Reports lines whose field count differs from the first row, split into lines with extra
	''' fields and lines with missing fields. Unlike the other writers it has no emptiness check, so
	''' it always writes a file, and its name is the analyze variant whatever the step-2 choice.
	''' </summary>
	Private Sub _WriteAnalyzeImportTRSIncorrectFieldCountResults(args As Arguments.DataIntegrationWizardDataArgs,
	                results As DataIntegrationWorkerImportTRSResults)
		If _wizardData Is Nothing OrElse results Is Nothing Then Return
		Dim fileName As String = $"{"trs_import_analyze_lines_with_incorrect_field_count"}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
		Dim fullPath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)
		Dim sb As New Text.StringBuilder
		Dim reviewText As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
		sb.AppendLine(reviewText)


		' The total is the sum of both lists, e.g. 3 lines with extra fields and 2 with missing
		' fields give 5.
		sb.AppendLine(
			$"Number of lines with incorrect field counts (does not match 1st row): {(results.LinesWithExtraFields.Count + results.LinesWithMissingFields.Count).ToString("N0")}")
		sb.AppendLine(
			$"     Number of lines with extra fields (does not match 1st row): {results.LinesWithExtraFields.Count.ToString("N0")}")
		sb.AppendLine(
			$"     Number of lines missing fields (does not match 1st row): {results.LinesWithMissingFields.Count.ToString("N0")}")
		sb.AppendLine()
		sb.AppendLine("lines with extra fields (does not match 1st row):")
		For Each line As String In results.LinesWithExtraFields
			sb.AppendLine($"    {line}")
		Next
		sb.AppendLine()
		sb.AppendLine("lines with missing fields (does not match 1st row):")
		For Each line As String In results.LinesWithMissingFields
			sb.AppendLine($"    {line}")
		Next

		_WriteAllTextToFile(sb.ToString(), fullPath)
	End Sub

	''' <summary>
	''' In analyze mode this lists records not found; in create mode it lists records that were or
	''' would be added.
	''' </summary>
	Private Sub _WriteImportTRSNotFoundTRSResults(args As Arguments.DataIntegrationWizardDataArgs,
	                results As DataIntegrationWorkerImportTRSResults)
		If _wizardData Is Nothing OrElse results Is Nothing Then Return
		' The Any test applies the same per-mode filter as the body, so a file is written only
		' when that mode's list has at least one entry.
		If results.TRSRecords.Any(
				Function(item) (_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeImportFile AndAlso
				                item.WasFoundInSystemOrSource = False) OrElse
				               (_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateTownship AndAlso
				                item.WasOrWillBeAdded = True)
			) Then
			Dim fileName As String = String.Empty
			If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeImportFile Then
				fileName =
					$"{"trs_import_analyze_trs_records_not_found"}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
			ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateTownship Then
				' A validating run gets a separate name, so a dry run and a real creation run with
				' the same StartTime do not share one file.
				fileName =
					$"{If(args.IsValidating, "trs_import_create_validate_trs_records_created", "trs_import_create_trs_records_created")}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
			End If

			Dim fullPath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)
			Dim sb As New Text.StringBuilder
			Dim reviewText As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
			sb.AppendLine(reviewText)

			If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeImportFile Then
				sb.AppendLine(
					$"Number of trs_records not found in MelriBex (TRS ID or Township, TwpDir, Range, Range Dir based on mapping): {results.TRSRecords.Where(Function(item) item.WasFoundInSystemOrSource = False).Count().ToString("N0")}")
				sb.AppendLine()
				For Each cty As DataIntegrationWizardImportedTRS In
				    results.TRSRecords.Where(Function(s) Not s.WasFoundInSystemOrSource).ToList()
					sb.AppendLine(
						$"     {cty.Township} - ID: {cty.TRSId} Township Dir: {cty.TownshipDirection} Range: {cty.Range} Range Dir: {cty.RangeDirection} Section: {cty.Section}")
				Next
			ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateTownship Then
				' While validating, the wording becomes "that would be created", because nothing
				' is actually added.
				sb.AppendLine(
					$"Number of trs_records {If(args.IsValidating, "that would be ", String.Empty)}created: {results.TRSRecords.Where(Function(item) item.WasOrWillBeAdded).Count().ToString("N0")}")
				sb.AppendLine()
				For Each cty As DataIntegrationWizardImportedTRS In
				    results.TRSRecords.Where(Function(s) s.WasOrWillBeAdded).ToList()
					sb.AppendLine(
						$"     {cty.Township} - ID: {cty.TRSId} Township Dir: {cty.TownshipDirection} Range: {cty.Range} Range Dir: {cty.RangeDirection} Section: {cty.Section}")
				Next
			End If

			_WriteAllTextToFile(sb.ToString(), fullPath)

		End If
	End Sub

	''' <summary>
	''' Counterpart of the not-found writer: in analyze mode it lists records that were found, and
	''' in create mode records that were not, or would not be, added.
	''' </summary>
	Private Sub _WriteImportTRSFoundTRSResults(args As Arguments.DataIntegrationWizardDataArgs,
	                results As DataIntegrationWorkerImportTRSResults)
		If _wizardData Is Nothing OrElse results Is Nothing Then Return
		' The filter mirrors _WriteImportTRSNotFoundTRSResults with the flags inverted, so for a
		' given mode the two reports divide the records between them.
		If results.TRSRecords.Any(
				Function(item) (_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeImportFile AndAlso
				                item.WasFoundInSystemOrSource = True) OrElse
				               (_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateTownship AndAlso
				                item.WasOrWillBeAdded = False)
			) Then
			Dim fileName As String = String.Empty
			If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeImportFile Then
				fileName =
					$"{"trs_import_validate_cities_found"}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
			ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateTownship Then
				fileName =
					$"{If(args.IsValidating, "trs_import_create_validate_trs_records_not_created", "trs_import_create_trs_records_not_created")}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
			End If

			Dim fullPath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)
			Dim sb As New Text.StringBuilder
			Dim reviewText As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
			sb.AppendLine(reviewText)

			If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeImportFile Then
				sb.AppendLine(
					$"Number of trs records found in MelriBex (TRS ID or Township, TwpDir, Range, Range Dir based on mapping): {results.TRSRecords.Where(Function(item) item.WasFoundInSystemOrSource = True).Count().ToString("N0")}")
				sb.AppendLine()
				For Each cty As DataIntegrationWizardImportedTRS In
				    results.TRSRecords.Where(Function(s) s.WasFoundInSystemOrSource).ToList()
					sb.AppendLine(
						$"     {cty.Township} - ID: {cty.TRSId} Township Dir: {cty.TownshipDirection} Range: {cty.Range} Range Dir: {cty.RangeDirection} Section: {cty.Section}")
				Next
			ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateTownship Then
				' The headline counts every record not added; the two sections below separately
				' list records already in the system and records with data type validation errors.
				sb.AppendLine(
					$"Number of trs records {If(args.IsValidating, "that would not be ", "not ")}created: {results.TRSRecords.Where(Function(item) item.WasOrWillBeAdded = False).Count().ToString("N0")}")
				sb.AppendLine()
				' This section filters only on WasFoundInSystemOrSource, and its count is printed
				' without the N0 grouping used in the headline.
				sb.AppendLine($"   TRS records already in system (TRS ID or Township, TwpDir, Range, Range Dir based on mapping): {results.TRSRecords.Where(Function(item) item.WasFoundInSystemOrSource = True).Count()}:")
				For Each ctax As DataIntegrationWizardImportedTRS In
				    results.TRSRecords.Where(Function(s) s.WasFoundInSystemOrSource).ToList()
					sb.AppendLine(
						$"     {ctax.Township} - ID: {ctax.TRSId} Township Dir: {ctax.TownshipDirection} Range: {ctax.Range} Range Dir: {ctax.RangeDirection} Section: {ctax.Section}")
				Next
				sb.AppendLine()
				' Counts records that are not added and have DataTypeValidationError set; each
				' matching record is then listed in the same layout as the other sections.
				sb.AppendLine($"   TRS records with data conversion erors {results.TRSRecords.Where(Function(item) item.WasOrWillBeAdded = False AndAlso item.DataTypeValidationError).Count()}:")
				For Each cty As DataIntegrationWizardImportedTRS In
				    results.TRSRecords.Where(Function(s) s.WasOrWillBeAdded = False AndAlso s.DataTypeValidationError).ToList()
					sb.AppendLine(
						$"     {cty.Township} - ID: {cty.TRSId} Township Dir: {cty.TownshipDirection} Range: {cty.Range} Range Dir: {cty.RangeDirection} Section: {cty.Section}")
				Next
			End If

			' The file is written only after the whole report has been built in memory, so a
			' failure while building leaves no partial file.
			_WriteAllTextToFile(sb.ToString(), fullPath)

		End If
	End Sub

#End Region

End Class
