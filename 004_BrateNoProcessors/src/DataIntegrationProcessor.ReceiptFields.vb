' Fills receipt, receipt-item and document entities from one delimited input line, and writes the
' plain-text result reports for a receipt import. _IterateMappedReceiptFields walks the wizard's
' field mappings for each value. It validates or trims the value, applies defaults and lookups for
' some field numbers, and then sets the target property by reflection, stopping at the first
' invalid value. _WriteReceiptCreationResultsToFiles runs after processing. It makes sure the
' output folder exists and then calls each report writer. Each writer builds a file named from a
' fixed base name plus StartTime, and writes it only when its category has entries.
Imports System.Data.Entity
Imports System.Data.Entity.Core
Imports System.Data.Entity.Core.EntityClient
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Mail
Imports System.Reflection
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml.Serialization
Imports BrateNo
Imports BrateNo.Common
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.EmailProvider
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.Objects
Imports BrateNo.Common.POCO.DataIntegration
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.Common.Resources
Imports BrateNo.Common.Utilities
Imports BrateNo.Data_Access
Imports BrateNo.DataAccess
Imports BrateNo.DataAccess.DAL
Imports BrateNo.DataAccess.Utils
Imports Ionic.Zip


Partial Public Class DataIntegrationProcessor

    ''' <summary>
    ''' Returns True as soon as a value fails the int or date checks. Fields handled before that
    ''' stay set on the entities, and later fields are not touched. Only mappings with a
    ''' MappedMelriBexField and a nonzero Field are used, and lineParts must hold an element at
    ''' every mapped FieldIndex.
    ''' </summary>
    Private Function _IterateMappedReceiptFields(lineParts As String(), ByRef documentEntity As DocumentEntity,
                                                 receiptEntity As ReceiptEntity, receiptItemEntity As ReceiptItemEntity, results As DataIntegrationWorkerCreateReceiptResults) As Boolean

        Dim invalidChoice = False
        For Each mappedField In _wizardData.MappedFieldSettings.MappedFields.Where _
            (Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field <> 0)
            ' The value is trimmed before any length, number or date check.
            Dim item As String = lineParts(mappedField.FieldIndex).Trim()
            If mappedField.MappedMelriBexField.DataType IsNot Nothing AndAlso
               mappedField.MappedMelriBexField.DataType.Equals("varchar", StringComparison.OrdinalIgnoreCase) AndAlso
               IsNumeric(mappedField.MappedMelriBexField.MaxLength) Then
                ' Over-long varchar values are cut to MaxLength without marking the line invalid.
                ' For example, with MaxLength "10", "ABCDEFGHIJKL" becomes "ABCDEFGHIJ".
                If item.Length > CInt(mappedField.MappedMelriBexField.MaxLength) Then
                    item = item.Substring(0, CInt(mappedField.MappedMelriBexField.MaxLength))
                End If
            ElseIf Not String.IsNullOrWhiteSpace(item) AndAlso mappedField.MappedMelriBexField.DataType IsNot Nothing AndAlso
               mappedField.MappedMelriBexField.DataType.Equals("int", StringComparison.OrdinalIgnoreCase) Then
                ' The value is compared as a rounded Double so that numbers outside the SQL Server
                ' int range can be converted and then caught by the range check.
                If Not IsNumeric(item) OrElse Math.Round(CDbl(item)) < sql_server_min_int_value OrElse Math.Round(CDbl(item)) > sql_server_max_int_value Then
                    ' For example, "2147483647.6" rounds to 2147483648, which is above the int
                    ' maximum, so the whole line is rejected.
                    invalidChoice = True
                    Exit For
                End If
            ElseIf Not String.IsNullOrWhiteSpace(item) AndAlso mappedField.MappedMelriBexField.DataType IsNot Nothing AndAlso
                mappedField.MappedMelriBexField.DataType.ToLower().Contains("date") AndAlso mappedField.MappedMelriBexField.Field <> 602 Then
                ' Field 602 skips this check entirely. For field 601, text that is not a date is
                ' let through because it gets a fallback below. Any parseable date outside the
                ' SqlDateTime range is rejected for every date field.
                If (Not IsDate(item) AndAlso mappedField.MappedMelriBexField.Field <> 601) OrElse (IsDate(item) AndAlso (CDate(item) < SqlTypes.SqlDateTime.MinValue.Value OrElse CDate(item) > SqlTypes.SqlDateTime.MaxValue.Value)) Then
                    invalidChoice = True
                    Exit For
                End If

            End If

            If mappedField.MappedMelriBexField.Field = 601 Then
                ' This writes to the shared wizard mapping, so DataType stays "date" for this
                ' field on every later line.
                mappedField.MappedMelriBexField.DataType = "date"

                If Not IsDate(item) Then
                    ' A blank or unparseable value for field 601 is replaced by the string form of
                    ' _GetRecordDate().
                    item = _GetRecordDate().ToString()
                End If
            End If
            If mappedField.MappedMelriBexField.Field = 602 AndAlso
                String.IsNullOrWhiteSpace(item) Then
                ' A blank field 602 takes the wizard's default record time, in long time format.
                item = _wizardData.SharedSettingsPage1.DefaultRecordTime.ToLongTimeString()
            End If
            If mappedField.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.InstrumentId AndAlso
               Not String.IsNullOrWhiteSpace(item) Then
                ' The code is looked up in the instrument data; if no match is found, InstrumentId
                ' keeps its current value.
                Dim instrumentId = _instrumentDal.Value.GetInstrumentIdByCode(item)
                If instrumentId.HasValue Then
                    receiptItemEntity.InstrumentId = instrumentId
                End If
                ' The raw code is cleared so the generic setter below receives an empty value
                ' instead of the code text.
                item = String.Empty
            End If
            If mappedField.MappedMelriBexField.Field = 409 AndAlso
                Not String.IsNullOrWhiteSpace(item) Then
                ' The value is handed to the address parser together with the document number,
                ' which goes into results. It is then cleared before the generic setter.
                _ParseReceiptReturnToAddress(mappedField, item, receiptEntity, results, documentEntity.DocumentNumber)
                item = String.Empty
            End If
            If mappedField.MappedMelriBexField.Field = 310 AndAlso
                Not String.IsNullOrWhiteSpace(item) Then
                ' Same pattern as field 409, using the customer address parser.
                _ParseReceiptCustomerAddress(mappedField, item, receiptEntity, results, documentEntity.DocumentNumber)
                item = String.Empty
            End If

            If invalidChoice Then
                Exit For
            End If

            ' The target entity is chosen by TableName, ignoring case. Mappings for any other
            ' table are validated but never stored.
            If mappedField.MappedMelriBexField.TableName.Equals("documents", StringComparison.OrdinalIgnoreCase) Then
                Dim Type = documentEntity.[GetType]()
                ' Field 602 is merged into DateRecorded instead of being set by name, and only
                ' when DateRecorded already has a value. The day part is kept, so "14:30:15" gives
                ' that day at 14:30:15.000.
                If mappedField.MappedMelriBexField.Field = 602 Then
                    'field {602} means ReceiptRecordTimeFieldId
                    If documentEntity IsNot Nothing AndAlso documentEntity.DateRecorded.HasValue Then
                        Dim dateTimeTemp As DateTime
                        If DateTime.TryParse(item, dateTimeTemp) Then
                            documentEntity.DateRecorded =
                                New DateTime(documentEntity.DateRecorded.Value.Year, documentEntity.DateRecorded.Value.Month,
                                             documentEntity.DateRecorded.Value.Day, dateTimeTemp.Hour, dateTimeTemp.Minute, dateTimeTemp.Second,
                                             dateTimeTemp.Millisecond)
                        Else
                            ' If the text does not parse as a time, the wizard's default record
                            ' time is used instead.
                            documentEntity.DateRecorded =
                                New DateTime(documentEntity.DateRecorded.Value.Year, documentEntity.DateRecorded.Value.Month,
                                             documentEntity.DateRecorded.Value.Day, _wizardData.SharedSettingsPage1.DefaultRecordTime.Hour,
                                             _wizardData.SharedSettingsPage1.DefaultRecordTime.Minute, _wizardData.SharedSettingsPage1.DefaultRecordTime.Second,
                                             _wizardData.SharedSettingsPage1.DefaultRecordTime.Millisecond)
                        End If
                    End If
                Else
                    ' The property is found by PropertyFieldName through reflection; if no
                    ' property has that name, info is Nothing.
                    Dim info As PropertyInfo = Type.GetProperty(mappedField.MappedMelriBexField.PropertyFieldName)
                    _SetPropertyValueFromString(documentEntity, mappedField, item, info)
                End If
            ElseIf mappedField.MappedMelriBexField.TableName.Equals("receiptitems", StringComparison.OrdinalIgnoreCase) Then
                Dim Type = receiptItemEntity.[GetType]()
                Dim info As PropertyInfo = Type.GetProperty(mappedField.MappedMelriBexField.PropertyFieldName)
                _SetPropertyValueFromString(receiptItemEntity, mappedField, item, info)
            ElseIf mappedField.MappedMelriBexField.TableName.Equals("receipts", StringComparison.OrdinalIgnoreCase) Then
                Dim Type = receiptEntity.[GetType]()
                Dim info As PropertyInfo = Type.GetProperty(mappedField.MappedMelriBexField.PropertyFieldName)
                _SetPropertyValueFromString(receiptEntity, mappedField, item, info)
            End If
        Next
        ' False means every mapped field was applied.
        Return invalidChoice
    End Function

    ''' <summary>
    ''' The output folder is created first because every writer below writes into it. Each writer
    ''' decides for itself whether it has anything to write.
    ''' </summary>
    Private Sub _WriteReceiptCreationResultsToFiles(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerCreateReceiptResults)


        If Not Directory.Exists(_wizardData.SharedSettingsPage1.OutputFileFolder) Then
            Directory.CreateDirectory(_wizardData.SharedSettingsPage1.OutputFileFolder)
        End If

        _WriteCreateReceiptsMainResults(args, results)
        _WriteCreateReceiptsReceiptsCreatedResults(args, results)
        _WriteCrateReceiptsReceiptsNotCreatedResults(args, results)
        ' The field-count report is written only in analyze mode, and only when some line had
        ' missing or extra fields.
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeReceiptData Then
            If results.LinesWithMissingFields.Any() OrElse results.LinesWithExtraFields.Any() Then
                _WriteAnalyzeCreateReceiptsIncorrectFieldCountResults(args, results)
            End If
        End If
        _WriteCreateReceiptsDuplicateLineResults(args, results)
        _WriteCreateReceiptsTruncatedFieldsResults(args, results)
        _WriteCreateReceiptsInvalidFieldValuesResults(args, results)
        _WriteCreateReceiptsNoCustomerProvidedResults(args, results)
        _WriteCreateReceiptsInstrumentIdDoesNotExistResults(args, results)
    End Sub

    ''' <summary>
    ''' Does nothing when wizard data or results are missing, or when no receipt is flagged
    ''' InstrumentNotFoundInMelriBex.
    ''' </summary>
    Private Sub _WriteCreateReceiptsInstrumentIdDoesNotExistResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerCreateReceiptResults)
        If _wizardData Is Nothing OrElse results Is Nothing Then
            Exit Sub
        End If

        If results.Receipts.Any(Function(r) r.InstrumentNotFoundInMelriBex) Then
            ' The base name depends on the mode: analyze, create with validation, or create. If
            ' Step2Choice matches none of these, the name is only "_" plus the timestamp.
            Dim choiceText = String.Empty
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeReceiptData Then
                choiceText = "create_receipts_analyze_instrument_does_not_exist.txt"
            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateReceiptData Then
                If args.IsValidating Then
                    choiceText = "create_receipts_create_validate_instrument_does_not_exist.txt"
                Else
                    choiceText = "create_receipts_create_instrument_does_not_exist.txt"
                End If
            End If

            ' For example, the analyze mode gives
            ' "create_receipts_analyze_instrument_does_not_exist_" plus StartTime as
            ' yyyyMMddHHmmss plus ".txt".
            Dim fileName = $"{Path.GetFileNameWithoutExtension(choiceText)}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            Dim filepath = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)

            Dim sb = New StringBuilder()
            ' The review header is produced with markup, so every tag is removed with a non-greedy
            ' pattern to leave plain text.
            Dim resultsBasicInformation = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
            sb.AppendLine(resultsBasicInformation)
            ' The count uses the N0 format, so 1234 prints as "1,234" under a culture that groups
            ' with commas.
            sb.AppendLine($"Number of receipts where the instrument provided does not exist in MelriBex: {results.Receipts.Where(Function(r) r.InstrumentNotFoundInMelriBex).Count().ToString("N0")}")
            sb.AppendLine()

            For Each receipt As DataIntegrationWizardImportedReceipt In results.Receipts.Where(Function(r) r.InstrumentNotFoundInMelriBex).ToList()
                ' Each line shows the instrument ID as it appeared in the file, because it matched
                ' nothing during import.
                sb.AppendLine($"     Document Number: {receipt.DocumentNumber} - Provided Instrument ID: {receipt.FileInstrumentId}")
            Next

            _WriteAllTextToFile(sb.ToString(), filepath)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps as the instrument report, but selects receipts flagged
    ''' CustomerNotProvided.
    ''' </summary>
    Private Sub _WriteCreateReceiptsNoCustomerProvidedResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerCreateReceiptResults)
        If _wizardData Is Nothing OrElse results Is Nothing Then
            Exit Sub
        End If

        If results.Receipts.Any(Function(r) r.CustomerNotProvided) Then
            Dim choiceText = String.Empty
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeReceiptData Then
                choiceText = "create_receipts_analyze_no_customer_provided.txt"
            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateReceiptData Then
                If args.IsValidating Then
                    choiceText = "create_receipts_create_validate_no_customer_provided.txt"
                Else
                    choiceText = "create_receipts_create_no_customer_provided.txt"
                End If
            End If

            Dim fileName = $"{Path.GetFileNameWithoutExtension(choiceText)}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            Dim filepath = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)

            Dim sb = New StringBuilder()
            Dim resultsBasicInformation = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
            sb.AppendLine(resultsBasicInformation)
            ' The count and the list below use the same CustomerNotProvided filter, so they always
            ' agree.
            sb.AppendLine($"Number of receipts where no customer was provided: {results.Receipts.Where(Function(r) r.CustomerNotProvided).Count().ToString("N0")}")
            sb.AppendLine()

            For Each importedReceipt As DataIntegrationWizardImportedReceipt In results.Receipts.Where(Function(r) r.CustomerNotProvided).ToList()
                ' Only the document number is listed, because these receipts carry no customer
                ' value to show.
                sb.AppendLine($"     Document Number: {importedReceipt.DocumentNumber}")
            Next

            ' The file goes to the folder that _WriteReceiptCreationResultsToFiles created before
            ' calling this writer.
            _WriteAllTextToFile(sb.ToString(), filepath)
        End If
    End Sub
End Class
