' Imports a delimited data file of township, range and section records one line at a time,
' collecting everything into a shared DataIntegrationWorkerImportTRSResults object that later
' drives the report files. Each line is split and keyed by an identifier, which is either the
' mapped PROVID column or a pipe-joined key built from five mapped fields. The line is then looked
' up through _legalsDal and recorded in results.TRSRecords once per identifier. Step2Choice
' selects between checking field counts, validating values, or creating records with event log
' entries. _expectedFieldCount persists across calls, so lines are expected in file order, and
' _WriteTRSImportResultsToFiles belongs after the last line.
Imports System.Data.SqlTypes
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Text.RegularExpressions
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO.DataIntegrationWizard

Partial Public Class DataIntegrationProcessor


#Region "TRS Import methods"

    ''' <summary>
    ''' Handles one data-file line and returns its identifier, or an empty string when a mapped
    ''' column is missing. The same results object is passed for every line. isValidating only
    ''' blocks the save branch.
    ''' </summary>
    Private Function _ProcessTRSAndDataFromDataFile(currentLine As String, results As DataIntegrationWorkerImportTRSResults, isValidating As Boolean) As String

        Dim finalIdentifier As String = String.Empty
        Dim identifierExists As Boolean
        Dim identifierId As Integer?
        Dim lineParts As String()
        Dim minIndex As Integer
        Dim isNewTRSRecord As Boolean

        ' Duplicate tracking runs before the field checks, so a duplicate line is still recorded
        ' even if it is rejected below for missing fields.
        If Not String.IsNullOrWhiteSpace(currentLine) Then _CheckForDuplicateLine(results.Lines, results.DuplicateLines, currentLine)

        ' A delimiter setting of "vbtab", in any case, means a tab; any other setting is used as
        ' the separator as it stands.
        lineParts = currentLine.Split(If(_wizardData.SharedSettingsPage1.DataFileDelimiter.Equals("vbtab", StringComparison.OrdinalIgnoreCase), ControlChars.Tab, _wizardData.SharedSettingsPage1.DataFileDelimiter))

        ' Any mapped field other than NONE whose column index is past the end of the line rejects
        ' the whole line, and no TRS record is made. Example: a mapping at index 5 against a line
        ' that splits into 5 parts, indexes 0 to 4.
        If _wizardData.MappedFieldSettings.MappedFields.Any(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field <> DataIntegrationWizardMelriBexFields.NONE AndAlso item.FieldIndex >= lineParts.Length) Then
            results.LinesWithMissingFields.Add(currentLine)
            Return finalIdentifier
        End If

        ' The first line to reach this point fixes the expected column count while it is zero.
        ' Only the AnalyzeImportFile step compares later lines with it.
        If _expectedFieldCount = 0 Then _expectedFieldCount = lineParts.Length
        minIndex = _expectedFieldCount

        Dim provIDMap As DataIntegrationWizardMappedField = Nothing

        ' When a PROVID column is mapped, its value becomes the identifier and the lookup is by
        ' id. Otherwise both the identifier and the lookup come from the five component fields.
        Dim useProvIdColumn As Boolean = _wizardData.MappedFieldSettings.MappedFields.Any(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.PROVID)
        If useProvIdColumn Then
            provIDMap = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.PROVID)
        End If

        Dim TRSValue As String = String.Empty
        Dim cityValue As String = String.Empty
        Dim provtyValue As String = String.Empty
        Dim identifierValue As String = String.Empty
        Dim identifierDir As String = String.Empty
        Dim rangeDir As String = String.Empty

        ' SingleOrDefault throws when one field is mapped to more than one column, so each of
        ' these fields may be mapped at most once. Unmapped fields leave their value empty.
        provIDMap = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.PROVID)
        Dim cityIdentifier As DataIntegrationWizardMappedField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CITYID)
        Dim identifierDirField As DataIntegrationWizardMappedField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CITYIDDIR)
        Dim provtyField As DataIntegrationWizardMappedField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.PROVTY)
        Dim rangeDirField As DataIntegrationWizardMappedField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.PROVIDDIR)
        Dim sectionField As DataIntegrationWizardMappedField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.SECTION)

        ' Each mapped FieldIndex lies within lineParts here, since a line missing a mapped field
        ' was recorded and returned above.
        If cityIdentifier IsNot Nothing Then cityValue = lineParts(cityIdentifier.FieldIndex).Trim()
        If identifierDirField IsNot Nothing Then identifierDir = lineParts(identifierDirField.FieldIndex).Trim()
        If provtyField IsNot Nothing Then provtyValue = lineParts(provtyField.FieldIndex).Trim()
        If rangeDirField IsNot Nothing Then rangeDir = lineParts(rangeDirField.FieldIndex).Trim()
        If sectionField IsNot Nothing Then identifierValue = lineParts(sectionField.FieldIndex).Trim()

        If useProvIdColumn Then
            finalIdentifier = lineParts(provIDMap.FieldIndex).Trim()
        Else
            ' The composite key runs section|city|city dir|provty|range dir. For example, section
            ' "12", city "3", dir "N", provty "4" and range dir "W" give "12|3|N|4|W". It always
            ' contains pipes and is never blank, so the blank check below only filters empty
            ' PROVID values.
            finalIdentifier = $"{identifierValue}|{cityValue}|{identifierDir}|{provtyValue}|{rangeDir}"
        End If

        If Not String.IsNullOrWhiteSpace(finalIdentifier) Then

            ' Records are matched on CityMRC against this identifier, so an identifier already
            ' seen on an earlier line does not create a second record.
            Dim trsAlreadyExistsInResults As Boolean = results.TRSRecords.Any(Function(item) item.CityMRC.Equals(finalIdentifier))

            If provIDMap IsNot Nothing Then TRSValue = lineParts(provIDMap.FieldIndex).Trim()

            ' A PROVID value that is not numeric is neither looked up nor turned into an id, so
            ' identifierExists stays False and TRSId ends up empty.
            If useProvIdColumn AndAlso IsNumeric(TRSValue) Then
                identifierId = CInt(TRSValue)
                identifierExists = _legalsDal.Value.DoesTRSIdExist(identifierId.Value)
            ElseIf Not useProvIdColumn Then
                identifierId = _legalsDal.Value.GetTRSId(cityValue, identifierDir, provtyValue, rangeDir, identifierValue)
                identifierExists = identifierId IsNot Nothing
            End If

            ' A new record is made unless the identifier is already in results or city, section
            ' and provty are all "0". Example: city "0", section "0", provty "5" is kept, while
            ' all three at "0" is skipped.
            If Not trsAlreadyExistsInResults AndAlso (Not (cityValue.Trim.Equals("0") AndAlso identifierValue.Trim.Equals("0")) OrElse Not provtyValue.Trim.Equals("0")) Then
                Dim createIdentifier As New DataIntegrationWizardImportedTRS(finalIdentifier, identifierExists)

                ' In the CreateTownship step, a record not found in the database is flagged for
                ' adding. Other steps leave the flag as the constructor set it.
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateTownship Then
                    If Not identifierExists Then createIdentifier.WasOrWillBeAdded = True
                End If

                ' Update with the Township Id corresponding to the CityMRC
                createIdentifier.TRSId = If(identifierId IsNot Nothing, identifierId.Value.ToString(), String.Empty)
                createIdentifier.Township = cityValue
                createIdentifier.TownshipDirection = identifierDir
                createIdentifier.Range = provtyValue
                createIdentifier.RangeDirection = rangeDir
                createIdentifier.Section = identifierValue

                results.TRSRecords.Add(createIdentifier)
                ' Only the line that created the record may save it below. Later lines with the
                ' same identifier are checked but never insert again.
                isNewTRSRecord = True
            End If

        End If

        ' The record is looked up again so that lines whose identifier an earlier line recorded
        ' are processed too. Nothing here, after a blank identifier or the all-zero skip with no
        ' earlier record, leaves just the identifier to return.
        Dim currentTRS As DataIntegrationWizardImportedTRS = results.TRSRecords.SingleOrDefault(Function(item) item.CityMRC.Equals(finalIdentifier))
        ' The entity starts from the stored record's values, and _IterateMappedTRSFields later
        ' overwrites the mapped properties with this line's values. A TRSId that is not numeric
        ' leaves the id at the entity's default.
        Dim currentTRSEntity As New TownshipRangeSectionEntity()
        If currentTRS IsNot Nothing Then
            If IsNumeric(currentTRS.TRSId) Then currentTRSEntity.TownshipRangeSectionID = CInt(currentTRS.TRSId)
            currentTRSEntity.Township = currentTRS.Township
            currentTRSEntity.TownshipDirection = currentTRS.TownshipDirection
            currentTRSEntity.Range = currentTRS.Range
            currentTRSEntity.RangeDirection = currentTRS.RangeDirection
            currentTRSEntity.Section = currentTRS.Section
            ' Second analysis step for trs data, make sure it has the corresponding # of fields in lineParts(). Or it's incorrect.
            If Not String.IsNullOrWhiteSpace(finalIdentifier) AndAlso _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeImportFile Then

                Dim skipTRSPropertyLine As Boolean
                ' minIndex is the column count of the first counted line. Example: if that line
                ' had 6 parts, a line with 7 is listed as extra and one with 5 as missing, and
                ' neither is value-checked. A short line reaches this point only when all its
                ' mapped columns exist.
                If Not lineParts.Length = minIndex Then
                    ' not equal, we want to keep track of the count greater or less than we expected from the first line
                    currentTRS.WasOrWillBeAdded = False
                    If lineParts.Length > minIndex Then
                        results.LinesWithExtraFields.Add(currentLine)
                        skipTRSPropertyLine = True
                    Else
                        results.LinesWithMissingFields.Add(currentLine)
                        skipTRSPropertyLine = True
                    End If

                End If

                If Not skipTRSPropertyLine Then
                    ' _ValidateTRSImportFieldValues collects over-long varchar and bad int values
                    ' for the report, and the call below sets the record's flags.
                    _ValidateTRSImportFieldValues(results, lineParts, cityValue)
                    ' Please note the Analyze step does not update the result object's InvalidFields because we don't verify valid field values in that step.
                    _AnalyzeOrValidateTRSImportData(results, lineParts, finalIdentifier, currentTRSEntity)
                End If

            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateTownship AndAlso Not isValidating Then

                ' A save happens only when every value passes _IterateMappedTRSFields, the record
                ' is flagged for adding and this line created it. The saved entity holds the
                ' shortened varchar values.
                _ValidateTRSImportFieldValues(results, lineParts, cityValue)
                Dim hasInvalidData As Boolean = _AnalyzeOrValidateTRSImportData(results, lineParts, finalIdentifier, currentTRSEntity)

                ' Create the record if no invalid data was found and the record is to be added.
                If hasInvalidData Then
                    ' Do nothing further than the validation process.
                Else
                    If currentTRS.WasOrWillBeAdded AndAlso isNewTRSRecord Then
                        ' useProvIdColumn is handed to the data layer, which decides how it
                        ' affects the insert.
                        _legalsDal.Value.AddTRSEntity(currentTRSEntity, useProvIdColumn)

                        ' Log event
                        Dim currentEntity As EventLogArgs = New EventLogArgs() With {
                            .Title = "TRS Created",
                            .UserId = 1,
                            .Details = $"TRS {currentTRSEntity.TownshipRangeSectionID} was created via DIW utility.",
                            .ItemType = EventItemTypes.TRS,
                            .Workstation = _GetMachineName()
                        }
                        ' One event log entry is written per saved record, after the insert call
                        ' returns.
                        _utilitiesDal.Value.AddEventLog(currentEntity)
                    End If
                End If

            Else

                ' This branch covers validation runs of CreateTownship and any other step choice.
                ' Values are checked and flags set, but nothing is saved.
                _ValidateTRSImportFieldValues(results, lineParts, cityValue)
                _AnalyzeOrValidateTRSImportData(results, lineParts, finalIdentifier, currentTRSEntity)

            End If

        End If

        Return finalIdentifier

    End Function

    ''' <summary>
    ''' Fills trsEntity from the line and updates the imported record's report flags, returning True
    ''' when a mapped int or date value is invalid. cityIdentifier holds the line's full identifier,
    ''' and the record must already be in results.TRSRecords, as every caller ensures.
    ''' </summary>
    Private Function _AnalyzeOrValidateTRSImportData(results As DataIntegrationWorkerImportTRSResults, lineParts As String(), cityIdentifier As String,
                                                     trsEntity As TownshipRangeSectionEntity) As Boolean

        Dim currentTRSRecord As DataIntegrationWizardImportedTRS = results.TRSRecords.SingleOrDefault(Function(item) item.CityMRC.Equals(cityIdentifier))

        Dim hasInvalidData As Boolean = _IterateMappedTRSFields(lineParts, trsEntity)

        ' When trs data is invalid, whether we're just validating the data or actually creating a new trs record, we don't add the new trs record
        If hasInvalidData Then
            currentTRSRecord.WasOrWillBeAdded = False
            currentTRSRecord.DataTypeValidationError = True
        End If

        ' DataTypeValidationError is never reset here, so once any line for an identifier has a
        ' bad value, later lines with that identifier cannot flag it for adding again.
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateTownship AndAlso Not currentTRSRecord.WasFoundInSystemOrSource AndAlso Not currentTRSRecord.DataTypeValidationError Then
            ' Everything checks out, push forward to saving!
            currentTRSRecord.WasOrWillBeAdded = True         ' This just indicates in the report it was successfully added... or to be successfully added.
        End If

        Return hasInvalidData

    End Function

    ''' <summary>
    ''' Reports value problems without changing any entity, tagging each entry with townshipName,
    ''' the line's city value. Over-long varchar values go to TruncatedFields, and int values that
    ''' are not whole numbers within SQL Server's int range go to InvalidFields. Blank values,
    ''' fields with no data type and date fields are not checked here.
    ''' </summary>
    Private Sub _ValidateTRSImportFieldValues(results As DataIntegrationWorkerImportTRSResults, lineParts As String(), townshipName As String)

        For Each field As DataIntegrationWizardMappedField In _wizardData.MappedFieldSettings.MappedFields.Where(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field <> DataIntegrationWizardMelriBexFields.NONE)
            Dim propValue As String = lineParts(field.FieldIndex).Trim()
            ' Check field value... maybe length or other datatype and value
            If Not String.IsNullOrWhiteSpace(propValue) Then
                If field.MappedMelriBexField.DataType IsNot Nothing Then

                    If field.MappedMelriBexField.DataType.Equals("varchar", StringComparison.OrdinalIgnoreCase) AndAlso IsNumeric(field.MappedMelriBexField.MaxLength) Then
                        ' Example: with MaxLength "3", the value "ABCDE" is reported in full, and
                        ' the shortening happens in _IterateMappedTRSFields. A MaxLength that is
                        ' not numeric skips this check.
                        If propValue.Length > CInt(field.MappedMelriBexField.MaxLength) Then
                            results.TruncatedFields.Add(New DataIntegrationWizardTruncatedField() With {
                                                .MelriBexField = field.MappedMelriBexField.Field,
                                                .Indentifier = townshipName,
                                                .FieldValue = propValue,
                                                .MaxLength = CInt(field.MappedMelriBexField.MaxLength)
                                                })
                        End If
                    ElseIf Not String.IsNullOrWhiteSpace(propValue) AndAlso field.MappedMelriBexField.DataType.Equals("int", StringComparison.OrdinalIgnoreCase) AndAlso Not _IsSqlServerInt(propValue) Then
                        ' Text that is not a number, a number outside the SQL Server int range and
                        ' text such as "3.6" are recorded as invalid.
                        results.InvalidFields.Add(New DataIntegrationWizardInvalidField() With {
                                                    .MelriBexField = field.MappedMelriBexField.Field,
                                                    .Identifier = townshipName,
                                                    .FieldValue = propValue,
                                                    .DataType = field.MappedMelriBexField.DataType
                                                    })
                    End If

                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Copies each mapped value from the line onto trsEntity by reflection, after type checks, and
    ''' returns True at the first invalid int or date. Properties for fields before the bad one are
    ''' already set, while later ones keep their earlier values.
    ''' </summary>
    Private Function _IterateMappedTRSFields(lineParts As String(), ByRef trsEntity As TownshipRangeSectionEntity) As Boolean

        Dim hasInvalidData As Boolean

        For Each field As DataIntegrationWizardMappedField In _wizardData.MappedFieldSettings.MappedFields.Where(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field <> DataIntegrationWizardMelriBexFields.NONE)

            Dim propValue As String = lineParts(field.FieldIndex).Trim()

            ' Example: MaxLength "3" turns "ABCDE" into "ABC" before it is assigned. Blank values
            ' go straight to the setter without checks.
            If field.MappedMelriBexField.DataType IsNot Nothing AndAlso field.MappedMelriBexField.DataType.Equals("varchar", StringComparison.OrdinalIgnoreCase) AndAlso IsNumeric(field.MappedMelriBexField.MaxLength) Then
                If propValue.Length > CInt(field.MappedMelriBexField.MaxLength) Then
                    propValue = propValue.Substring(0, CInt(field.MappedMelriBexField.MaxLength))
                End If
            ElseIf Not String.IsNullOrWhiteSpace(propValue) AndAlso field.MappedMelriBexField.DataType IsNot Nothing AndAlso field.MappedMelriBexField.DataType.Equals("int", StringComparison.OrdinalIgnoreCase) Then
                ' A value is invalid when it is not numeric, below the minimum or above the
                ' maximum, or not whole.
                If Not _IsSqlServerInt(propValue) Then
                    ' OK Invalid data type. Note it for system user's review
                    hasInvalidData = True
                    Exit For
                End If
            ElseIf Not String.IsNullOrWhiteSpace(propValue) AndAlso field.MappedMelriBexField.DataType IsNot Nothing AndAlso field.MappedMelriBexField.DataType.ToLower().Contains("date") Then
                ' The value must parse as a date and fall within the SqlDateTime range, so a date
                ' earlier than SqlDateTime.MinValue is invalid even though it parses.
                If Not IsDate(propValue) OrElse CDate(propValue) < SqlDateTime.MinValue OrElse CDate(propValue) > SqlDateTime.MaxValue Then
                    hasInvalidData = True
                    Exit For
                End If
            End If

            If Not hasInvalidData Then

                Dim propertyValues As Type = trsEntity.GetType()
                If propertyValues IsNot Nothing Then
                    ' The target property is found by the mapped field's PropertyFieldName, which
                    ' must match a property of TownshipRangeSectionEntity. Converting the text is
                    ' left to _SetPropertyValueFromString.
                    Dim propertyInfo As PropertyInfo = propertyValues.GetProperty(field.MappedMelriBexField.PropertyFieldName)
                    _SetPropertyValueFromString(trsEntity, field, propValue, propertyInfo)
                End If

            End If

        Next

        Return hasInvalidData

    End Function

    ''' <summary>
    ''' Runs once after all lines are processed. It ensures the output folder exists and then writes
    ''' each report from the collected results. The field-count report is written only in the
    ''' analyze step and only when some line had a wrong count, while the other writers decide for
    ''' themselves.
    ''' </summary>
    Private Sub _WriteTRSImportResultsToFiles(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerImportTRSResults)

        ' Write all the result files
        If Not Directory.Exists(_wizardData.SharedSettingsPage1.OutputFileFolder) Then
            Directory.CreateDirectory(_wizardData.SharedSettingsPage1.OutputFileFolder)
        End If

        _WriteImportTRSMainResults(args, results)

        _WriteImportTRSFoundTRSResults(args, results)
        _WriteImportTRSNotFoundTRSResults(args, results)

        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeImportFile Then

            ' Only write the file if lines were found to be incorrect.
            If results.LinesWithMissingFields.Any() OrElse results.LinesWithExtraFields.Any() Then
                ' Lines with missing or extra fields produce this file.
                _WriteAnalyzeImportTRSIncorrectFieldCountResults(args, results)
            End If

        End If


        ' Write lines skipped because identical lines were found in input file.
        _WriteImportTRSDuplicateLineResults(args, results)

        ' Write lines skipped because of truncated data, when trimmed to largest allowed size based on property table property design
        _WriteImportTRSTruncatedFieldsResults(args, results)

        ' Write lines skipped because of invalid data types for properties in the import file.
        _WriteImportTRSInvalidFieldValuesResults(args, results)
    End Sub

    ''' <summary>
    ''' Writes one text report listing every invalid value, or nothing when there are none. The file
    ''' name depends on the step and on whether this was a validation run, and it carries StartTime
    ''' as a 14-digit yyyyMMddHHmmss stamp so each run gets its own file.
    ''' </summary>
    Private Sub _WriteImportTRSInvalidFieldValuesResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerImportTRSResults)

        If _wizardData Is Nothing OrElse results Is Nothing Then
            Exit Sub
        End If

        If results.InvalidFields.Any() Then


            ' Write invalid field values to file
            Dim fileName As String = Nothing
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeImportFile Then
                fileName = $"trs_import_analyze_invalid_data_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateTownship Then
                If args.IsValidating Then
                    fileName = $"trs_import_create_validate_invalid_data_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                Else
                    fileName = $"trs_import_create_invalid_data_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                End If
            End If

            Dim resultsFilePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)

            ' Report the invalid field values in case they want to add it to the source data
            ' and rerun the utility.
            Dim invalidFieldResultsData As StringBuilder = New StringBuilder()
            ' Strips anything shaped like a tag from the review text, matching lazily from each
            ' "<" to the next ">", so "<b>Title</b>" becomes "Title" in the plain-text file.
            Dim reviewText As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
            invalidFieldResultsData.AppendLine(reviewText)

            ' "N0" adds group separators for the current culture, so 1234 prints as "1,234" in
            ' en-US.
            invalidFieldResultsData.AppendLine($"Number of fields with invalid data: {results.InvalidFields.Count.ToString("N0")}")
            invalidFieldResultsData.AppendLine()

            For Each field As DataIntegrationWizardInvalidField In results.InvalidFields
                invalidFieldResultsData.AppendLine($"Identifier: {field.Identifier}")
                invalidFieldResultsData.AppendLine($"    Field: {EnumHelpers.GetEnumDescription(field.MelriBexField)}")
                invalidFieldResultsData.AppendLine($"    Data Type Expected: {field.DataType}")
                ' Each entry shows the accepted range for its type so the source value can be
                ' corrected. Int uses the sql_server min and max constants, date types use the
                ' SqlDateTime bounds, and other types show no range.
                If field.DataType.Equals("int", StringComparison.OrdinalIgnoreCase) Then
                    invalidFieldResultsData.AppendLine($"    Valid Range: {sql_server_min_int_value.ToString()} through {sql_server_max_int_value.ToString()}")
                ElseIf field.DataType.ToLower().Contains("date") Then
                    invalidFieldResultsData.AppendLine($"    Valid Range: {SqlDateTime.MinValue.ToString()} through {SqlDateTime.MaxValue.ToString()}")
                End If
                invalidFieldResultsData.AppendLine($"    Field Value: {field.FieldValue}")
                invalidFieldResultsData.AppendLine()
            Next

            _WriteAllTextToFile(invalidFieldResultsData.ToString(), resultsFilePath)

        End If

    End Sub

#End Region

End Class
