' Writes plain-text reports on import runs and drives the instrument import from a delimited data
' file. Each report writer builds its file name from a fixed prefix plus the run's start time,
' puts the file in the shared output folder, and heads it with the review title stripped of
' markup. _ReadInstrumentImportFile streams the data file and passes each data line to
' _ProcessInstrumentAndDataFromDataFile, which splits it, checks it against the mapped columns and
' the first accepted row's field count, and records instruments in one shared results object. That
' field count is kept in _expectedFieldCount, which the reader resets to zero before each run.
' Depending on Step2Choice, a line is analyzed, validated, or also saved with an event log entry.
Imports System.ServiceModel
Imports Atalasoft.dotImage.Lib
Imports BrateNo.Common
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports cc = BrateNo.Common.CoreConstants
Imports Ionic.Zip
Imports System.Text
Imports BrateNo.Common.Entities
Imports BrateNo.Common.DataTransfer
Imports System.Text.RegularExpressions
Imports System.ComponentModel
Imports System.IO
Imports BrateNo.Common.Utilities
Imports BrateNo.Common.Events
Partial Public Class DataIntegrationProcessor
#Region " Private Members "


#End Region

#Region " Background Work Methods - Write Results "

	''' <summary>
	''' Unlike the other writers, this one has no emptiness check, so the report is written even
	''' when both lists are empty, with counts of 0.
	''' </summary>
	Private Sub _WriteAnalyzeImportCustomersIncorrectFieldCountResults(ByVal args As Arguments.DataIntegrationWizardDataArgs, ByVal results As DataIntegrationWorkerImportCustomerResults)
		If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
			' The timestamp uses the run's StartTime rather than the current time, so all reports
			' from one run share the same suffix, e.g. 20240131093005 for 09:30:05.
			Dim summaryFileName As String = String.Format("{0}_{1}.txt", "customer_import_analyze_lines_with_incorrect_field_count", Me.StartTime.ToString("yyyyMMddHHmmss"))
			Dim summaryOutputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, summaryFileName)

			Dim sb As New Text.StringBuilder()
			' The non-greedy pattern removes each tag on its own, so "<b>Import</b> run" becomes
			' "Import run" rather than losing everything between the first "<" and the last ">".
			Dim baseTitle As String = Text.RegularExpressions.Regex.Replace(Me.GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
			sb.AppendLine(baseTitle)

			' The total is the sum of both lists, e.g. 3 extra plus 2 missing reports 5, and "N0"
			' adds group separators, as in 1,234.
			sb.AppendLine(String.Format("Number of lines with incorrect field counts (does not match 1st row): {0}", (results.LinesWithExtraFields.Count + results.LinesWithMissingFields.Count).ToString("N0")))
			sb.AppendLine(String.Format("     Number of lines with extra fields (does not match 1st row): {0}", results.LinesWithExtraFields.Count.ToString("N0")))
			sb.AppendLine(String.Format("     Number of lines missing fields (does not match 1st row): {0}", results.LinesWithMissingFields.Count.ToString("N0")))

			sb.AppendLine()

			sb.AppendLine("lines with extra fields (does not match 1st row):")
			For Each item In results.LinesWithExtraFields
				sb.AppendLine(String.Format("    {0}", item))
			Next

			sb.AppendLine()

			sb.AppendLine("lines with missing fields (does not match 1st row):")
			For Each item In results.LinesWithMissingFields
				sb.AppendLine(String.Format("    {0}", item))
			Next

			_WriteAllTextToFile(sb.ToString(), summaryOutputFilePath)
		End If
	End Sub

	''' <summary>
	''' Writes nothing unless at least one duplicate line was recorded.
	''' </summary>
	Private Sub _WriteImportCustomersDuplicateLineResults(ByVal args As Arguments.DataIntegrationWizardDataArgs, ByVal results As DataIntegrationWorkerImportCustomerResults)
		If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
			If results.DuplicateLines.Any Then
				Dim reportTitle As String = String.Empty
				' For any Step2Choice other than these two, the title stays empty and the file
				' name is only the underscore and timestamp.
				If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCustomers Then
					reportTitle = "customer_import_analyze_duplicated_lines"
				ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCustomers Then
					If args.IsValidating Then
						reportTitle = "customer_import_create_validate_duplicated_lines"
					Else
						reportTitle = "customer_import_create_duplicated_lines_file_name"
					End If
				End If

				Dim reportFileName As String = String.Format("{0}_{1}.txt", reportTitle, Me.StartTime.ToString("yyyyMMddHHmmss"))
				Dim reportOutputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, reportFileName)

				Dim sb As New Text.StringBuilder()
				Dim baseTitle As String = Text.RegularExpressions.Regex.Replace(Me.GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
				sb.AppendLine(baseTitle)

				sb.AppendLine(String.Format("Number of lines duplicated in source file: {0}", results.DuplicateLines.Count.ToString("N0")))

				sb.AppendLine()

				' Each entry holds a duplicated line's text in StringValue and its duplicate count
				' in IntegerValue.
				For Each item In results.DuplicateLines
					sb.AppendLine(String.Format("Line: {0} - Duplicates: {1}", item.StringValue, item.IntegerValue))
				Next

				_WriteAllTextToFile(sb.ToString(), reportOutputFilePath)
			End If
		End If
	End Sub

	''' <summary>
	''' Writes nothing unless some field was recorded as too long for its destination.
	''' </summary>
	Private Sub _WriteImportCustomersTruncatedFieldsResults(ByVal args As Arguments.DataIntegrationWizardDataArgs, ByVal results As DataIntegrationWorkerImportCustomerResults)
		If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
			If results.TruncatedFields.Any Then
				Dim reportFileName As String
				' The prefix separates analyze runs from validation and actual create runs, so
				' each kind of run leaves its own report.
				If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCustomers Then
					reportFileName = String.Format("customer_import_analyze_truncated_fields_{0}.txt", Me.StartTime.ToString("yyyyMMddHHmmss"))
				ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCustomers Then
					If args.IsValidating Then
						reportFileName = String.Format("customer_import_create_validate_truncated_fields_{0}.txt", Me.StartTime.ToString("yyyyMMddHHmmss"))
					Else
						reportFileName = String.Format("customer_import_create_truncated_fields_{0}.txt", Me.StartTime.ToString("yyyyMMddHHmmss"))
					End If
				End If

				Dim reportOutputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, reportFileName)

				Dim sb As New Text.StringBuilder()
				Dim baseTitle As String = Text.RegularExpressions.Regex.Replace(Me.GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
				sb.AppendLine(baseTitle)

				sb.AppendLine(String.Format("Number of fields that would be truncated: {0}", results.TruncatedFields.Count.ToString("N0")))

				sb.AppendLine()

				' Each truncated field gets a five-line block and a blank line, showing the value
				' next to its length so it can be compared with Max Length.
				For Each field In results.TruncatedFields
					sb.AppendLine(String.Format("Name: {0}", field.Indentifier))
					sb.AppendLine(String.Format("    Field: {0}", EnumHelpers.GetEnumDescription(field.MelriBexField)))
					sb.AppendLine(String.Format("    Max Length: {0}", field.MaxLength))
					sb.AppendLine(String.Format("    Field Value: {0}", field.FieldValue))
					sb.AppendLine(String.Format("    Length of Value: {0}", field.FieldValue.Length.ToString))
					sb.AppendLine()
				Next

				_WriteAllTextToFile(sb.ToString(), reportOutputFilePath)
			End If
		End If
	End Sub

	''' <summary>
	''' Writes nothing unless some field value failed its data type check.
	''' </summary>
	Private Sub _WriteImportCustomersInvalidFieldValuesResults(ByVal args As Arguments.DataIntegrationWizardDataArgs, ByVal results As DataIntegrationWorkerImportCustomerResults)
		If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
			If results.InvalidFields.Any Then
				Dim reportFileName As String
				If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCustomers Then
					reportFileName = String.Format("customer_import_analyze_invalid_data_{0}.txt", Me.StartTime.ToString("yyyyMMddHHmmss"))
				ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCustomers Then
					If args.IsValidating Then
						reportFileName = String.Format("customer_import_create_validate_invalid_data_{0}.txt", Me.StartTime.ToString("yyyyMMddHHmmss"))
					Else
						reportFileName = String.Format("customer_import_create_invalid_data_{0}.txt", Me.StartTime.ToString("yyyyMMddHHmmss"))
					End If
				End If

				Dim reportOutputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, reportFileName)

				Dim sb As New Text.StringBuilder()
				Dim baseTitle As String = Text.RegularExpressions.Regex.Replace(Me.GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
				sb.AppendLine(baseTitle)

				sb.AppendLine(String.Format("Number of fields with invalid data: {0}", results.InvalidFields.Count.ToString("N0")))

				sb.AppendLine()

				For Each invalid In results.InvalidFields
					sb.AppendLine(String.Format("Identifier: {0}", invalid.Identifier))
					sb.AppendLine(String.Format("    Field: {0}", EnumHelpers.GetEnumDescription(invalid.MelriBexField)))
					sb.AppendLine(String.Format("    Data Type Expected: {0}", invalid.DataType))
					' Only int and datetime types get a Valid Range line; the int check is
					' case-insensitive and exact, while any type name containing the datetime
					' constant counts as a date.
					If invalid.DataType.Equals("int", StringComparison.OrdinalIgnoreCase) Then
						sb.AppendLine(String.Format("    Valid Range: {0} through {1}", sql_server_min_int_value.ToString, sql_server_max_int_value.ToString))
					ElseIf invalid.DataType.ToLower.Contains(CoreConstants.DATETIME.ToLower) Then
						'datetime fields use the same min and max as SqlDateTime
						sb.AppendLine(String.Format("    Valid Range: {0} through {1}", SqlTypes.SqlDateTime.MinValue.ToString, SqlTypes.SqlDateTime.MaxValue.ToString))
					End If
					sb.AppendLine(String.Format("    Field Value: {0}", invalid.FieldValue))
					sb.AppendLine()
				Next

				_WriteAllTextToFile(sb.ToString(), reportOutputFilePath)
			End If
		End If
	End Sub


#End Region

#Region " Background Work - Import Instruments "

	''' <summary>
	''' Reads the configured data file from disk, so this method is kept out of code coverage.
	''' </summary>
	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesExternalSourceFile)>
	Private Function _ReadInstrumentImportFile(ByVal isValidating As Boolean) As DataIntegrationWizard.DataIntegrationWorkerImportInstrumentResults
		' One results object collects lines, duplicates, instruments and problem lists for the
		' whole file and is passed into every per-line call.
		Dim results As New DataIntegrationWizard.DataIntegrationWorkerImportInstrumentResults()

		Dim counter As Integer
		' Resetting the template count lets the first accepted line of this run set it, not a line
		' from an earlier run.
		_expectedFieldCount = 0
		' File.ReadLines streams the file lazily, so large files are not loaded into memory at
		' once.
		For Each line In System.IO.File.ReadLines(_wizardData.SharedSettingsPage1.DataFile)
			' Cancellation is checked before each line, so a cancelled run returns the results
			' gathered so far.
			If Me.IsCancelling Then Exit For

			' When the file has headers, the line with counter 0 is skipped; otherwise every line
			' is processed.
			If Not _wizardData.SharedSettingsPage1.DataFileHasHeaders OrElse counter > 0 Then
				Dim record As String = Me._ProcessInstrumentAndDataFromDataFile(line, results, isValidating)
				' A blank return means the line was rejected or had a blank identifier. Any
				' non-blank identifier is counted, including one that repeats an earlier line's
				' identifier.
				If Not String.IsNullOrWhiteSpace(record) Then results.RecordCount += 1 'only increment if there is a record for a new, good value.

				' Progress is published after every processed line, even one that added no record,
				' so listeners get the same count again.
				BrateNoEventAggregator.GetEvent(Of DataIntegrationWorkerBackgroundWorkerReportedProgress).Publish(results.RecordCount)
			End If

			counter += 1 'increment counter so that header line is skipped
		Next

		Return results
	End Function


	''' <summary>
	''' Processes one data line and returns its identifier, or an empty string when the line is
	''' rejected for lacking a mapped column. The first line with a given identifier creates an
	''' entry in results.Instruments; later lines with that identifier reuse that entry. The
	''' Step2Choice branch at the end decides whether the line is only analyzed, validated, or also
	''' saved.
	''' </summary>
	Private Function _ProcessInstrumentAndDataFromDataFile(ByVal currentLine As String, ByVal results As DataIntegrationWizard.DataIntegrationWorkerImportInstrumentResults, ByVal isValidating As Boolean) As String

		'check for duplicate lines
		If Not String.IsNullOrWhiteSpace(currentLine) Then
			' Blank lines are left out of the duplicate check but still go through the rest of
			' this method.
			Me._CheckForDuplicateLine(results.Lines, results.DuplicateLines, currentLine)
		End If

		' The delimiter setting "vbtab" (any case) means a tab; any other setting is reduced by
		' CChar to its first character, so "," splits "a,b,c" into three fields.
		Dim fields As String() = currentLine.Split(CChar(If(_wizardData.SharedSettingsPage1.DataFileDelimiter.Equals("vbtab", StringComparison.OrdinalIgnoreCase),
																				vbTab,
																				_wizardData.SharedSettingsPage1.DataFileDelimiter)))

		' A line that lacks a mapped column is listed as missing fields and goes no further.
		If _wizardData.MappedFieldSettings.MappedFields.Any(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field <> DataIntegrationWizardMelriBexFields.None AndAlso item.FieldIndex >= fields.Length) Then
			' This check runs before the template count is set, so a short rejected line can never
			' become the template. For example, a column mapped at index 3 and the line "a,b,c" (3
			' fields) gives 3 >= 3, so the line is rejected.
			results.LinesWithMissingFields.Add(currentLine)
			Return String.Empty
		End If

		' The first line that passes the missing-column check sets the template, and every later
		' line is compared with it.
		If _expectedFieldCount = 0 Then _expectedFieldCount = fields.Length
		Dim fieldCount As Integer = _expectedFieldCount 'the first row's field count, kept for the run as a template to compare against

		Dim instrumentIdentifierField As DataIntegrationWizardMappedField
		' SingleOrDefault gives Nothing when the field is not mapped and throws if two columns are
		' mapped to the same field.
		Dim instrumentCodeField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.InstrumentCode)
		Dim instrumentNameField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.InstrumentName)
		Dim instrumentBookTypeField As DataIntegrationWizardMappedField = Nothing

		Dim canCreateIdentifier As Boolean
		' A mapped CanCreateIdentifier column switches identification from the code column to that
		' column, and it is later passed to AddInstrument.
		If _wizardData.MappedFieldSettings.MappedFields.Any(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CanCreateIdentifier) Then
			canCreateIdentifier = True

			instrumentIdentifierField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CanCreateIdentifier)
		End If

		If _wizardData.MappedFieldSettings.MappedFields.Any(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.BookTypeIdentifier) Then
			instrumentBookTypeField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.BookTypeIdentifier)
		End If

		'variables for fields
		Dim instrumentCodeText As String = String.Empty
		Dim instrumentNameText As String = String.Empty
		Dim instrumentIdentifierOrIdText As String = String.Empty
		Dim instrumentBookTypeText As String = String.Empty

		' The identifier is read straight from its column's index, so the column it depends on
		' must be mapped for every line.
		Dim identifier As String
		If canCreateIdentifier Then
			identifier = fields(instrumentIdentifierField.FieldIndex).Trim()
		Else
			identifier = fields(instrumentCodeField.FieldIndex).Trim()
		End If

		Dim duplicateIdentifier As Boolean
		If Not String.IsNullOrWhiteSpace(identifier) Then
			' Duplicate identifiers are matched case-insensitively against instruments from
			' earlier lines, so "ab1" repeats "AB1".
			duplicateIdentifier = results.Instruments.Any(Function(i) i.Identifier.Equals(identifier, StringComparison.OrdinalIgnoreCase))

			If instrumentCodeField IsNot Nothing Then instrumentCodeText = fields(instrumentCodeField.FieldIndex).Trim()
			If instrumentNameField IsNot Nothing Then instrumentNameText = fields(instrumentNameField.FieldIndex).Trim()
			If instrumentIdentifierField IsNot Nothing Then instrumentIdentifierOrIdText = fields(instrumentIdentifierField.FieldIndex).Trim()
			If instrumentBookTypeField IsNot Nothing Then instrumentBookTypeText = fields(instrumentBookTypeField.FieldIndex).Trim()

			Dim instrumentExists As Boolean

			'See if instrument exists, get instrument if it does
			Dim instrumentIdentifier As Integer?
			' With an identifier column, existence is looked up by numeric id, and a non-numeric
			' value leaves the instrument treated as new. Without one, existence is looked up by
			' code.
			If canCreateIdentifier AndAlso IsNumeric(instrumentIdentifierOrIdText) Then
				instrumentIdentifier = CInt(instrumentIdentifierOrIdText)
				Dim existingInstrument As InstrumentEntity = _instrumentDal.Value.GetInstrumentEntity(instrumentIdentifier.Value, False)
				instrumentExists = existingInstrument IsNot Nothing
			ElseIf Not canCreateIdentifier AndAlso Not String.IsNullOrWhiteSpace(instrumentCodeText) Then
				instrumentIdentifier = _instrumentDal.Value.GetInstrumentIdByCode(instrumentCodeText)
				instrumentExists = instrumentIdentifier.HasValue
			End If

			'Only add an instrument to the list of imported instruments if it was not a duplicate
			If Not duplicateIdentifier Then

				' Only the first line with an identifier creates an entry, so results.Instruments
				' holds at most one per identifier.
				Dim instrument As New DataIntegrationWizardImportedInstrument(identifier, instrumentExists)
				' Marked for adding only on a create run and only when no matching instrument
				' exists already.
				If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateInstruments AndAlso Not instrumentExists Then instrument.WasOrWillBeAdded = True
				' Values are kept as text here and converted to numbers only when the entity is
				' built.
				instrument.InstrumentId = instrumentIdentifierOrIdText
				instrument.InstrumentCode = instrumentCodeText
				instrument.InstrumentName = instrumentNameText
				instrument.BookTypeId = instrumentBookTypeText
				results.Instruments.Add(instrument)
			End If
		End If

		Dim wasAlreadyAdded As Boolean
		' For a duplicate line this finds the entry made by the first occurrence, so the entity
		' below is built from that earlier line's values, not the current line's.
		Dim importedInstrument As DataIntegrationWizard.DataIntegrationWizardImportedInstrument = results.Instruments.SingleOrDefault(Function(i) i.Identifier.Equals(identifier, StringComparison.OrdinalIgnoreCase))
		' A line with a blank identifier has no entry, and nothing more is done with it.
		If importedInstrument Is Nothing Then Return identifier

		'build and actual instrument entity
		Dim instEntity As New InstrumentEntity()
		' Non-numeric id or book type text leaves that property of the new entity at its default.
		If IsNumeric(importedInstrument.InstrumentId) Then instEntity.InstrumentId = CInt(importedInstrument.InstrumentId)
		If IsNumeric(importedInstrument.BookTypeId) Then instEntity.BookTypeId = CInt(importedInstrument.BookTypeId)
		instEntity.Name = importedInstrument.InstrumentName
		instEntity.Code = importedInstrument.InstrumentCode

		'fields are valid or invalid, and logs contain appropriate entries now.
		'time to add the instruments!
		'line with pertinent fields is valid, now validate fields are correct
		If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeInstrumentImport Then
			'Automatic: report is opened that shows lines that would be imported and not imported.

			'analyze line does it have incorrect number of fields
			If fields.Length <> fieldCount Then
				' In analysis, a line whose field count differs from the template is marked not to
				' be added and is skipped by the value and truncation checks.
				importedInstrument.WasOrWillBeAdded = False
				' For example, with a 5-field template a 6-field line goes to the extra list. A
				' 4-field line goes to the missing list, because it already passed the
				' mapped-column check.
				If fields.Length > fieldCount Then
					results.LinesWithExtraFields.Add(currentLine)
					wasAlreadyAdded = True
				Else
					results.LinesWithMissingFields.Add(currentLine)
					wasAlreadyAdded = True
				End If
			End If

			If Not wasAlreadyAdded Then
				'check for field values to see if they are valid (existing codes and identifiers)
				Me._ValidateInstrumentImportFieldValues(results, fields, instrumentCodeText)

				'check for truncation
				Me._AnalyzeOrValidateInstrumentImportData(results, fields, identifier, instEntity)

			End If

		ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateInstruments AndAlso Not isValidating Then
			'Actual: Data goes into DP tables.

			'check for field values to see if they are valid (existing codes and identifiers)
			Me._ValidateInstrumentImportFieldValues(results, fields, instrumentCodeText)

			'check for truncation
			Dim hasTruncatedFields As Boolean = Me._AnalyzeOrValidateInstrumentImportData(results, fields, identifier, instEntity)

			'Do Actual import
			If Not hasTruncatedFields Then
				' The duplicate check stops a repeated identifier from adding its first entry
				' again, since that entry still has WasOrWillBeAdded set. This branch does not
				' compare the field count with the template.
				If importedInstrument.WasOrWillBeAdded AndAlso Not duplicateIdentifier Then
					'Only add an instrument if it was not a duplicate
					'add the instrument
					_instrumentDal.Value.AddInstrument(instEntity, canCreateIdentifier)
					' Each instrument added gets an event log entry with a fixed user id of 1 and
					' this machine's name as the workstation.
					Dim eventLog As EventLogArgs = New EventLogArgs With {.Title = "Instrument Created", .UserId = 1, .Details = String.Format("Instrument {0} was created via DIW utility.", importedInstrument.InstrumentName)}
					eventLog.ItemType = EventItemTypes.Instrument
					eventLog.Workstation = Me._GetMachineName()
					_utilitiesDal.Value.AddEventLog(eventLog)
				End If

			End If
		Else
			'Report is just a planned actions report.

			'Validate just analyzes the data. No auditing or counts or anything.
			'Lines are not put into arrays of what will be imported. There is no imported data.

			'check for field values to see if they are valid (existing codes and identifiers)
			Me._ValidateInstrumentImportFieldValues(results, fields, instrumentCodeText)

			'check for truncation
			Me._AnalyzeOrValidateInstrumentImportData(results, fields, identifier, instEntity)
		End If

		' Duplicate identifiers and lines with field count mismatches also return their identifier
		' here, so the reader counts them too.
		Return identifier	'line has been good so far, so return an identifier for the main loop to see


	End Function


#End Region

End Class
