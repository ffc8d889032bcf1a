' Reads a delimited subdivision data file line by line, builds one result item per distinct
' subdivision identifier, checks each one against the database, and in import mode writes each new
' subdivision along with an event log record. It also writes a plain-text summary of city import
' results. _ReadSubdivisionImportFile drives the loop and hands each data line to
' _ProcessSubdivisionAndDataFromDataFile. That method splits the line, derives the identifier,
' records duplicates and bad field counts, and calls _AnalyzeOrValidateSubdivisionImportData to
' set the item's add and error flags. The shared _expectedFieldCount is reset at the start of each
' read and then fixed by the first line that has every mapped column. When the read runs as
' validation, every check still runs but nothing is written to the database.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Atalasoft.dotImage.Lib
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Core.Components
Imports BrateNo.Common.Core.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Events
Imports BrateNo.Common.ISO
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.DataAccess.DAL
Imports BrateNoSecUtil

Partial Public Class DataIntegrationProcessor

#Region "Properties"




#End Region 'Properties

#Region "Private Methods"

#Region "Worker"

    ''' <summary>
    ''' Builds a plain-text summary of a city import run and saves it in the configured output
    ''' folder; nothing is written when the results or the wizard data are missing. The file name
    ''' and the set of counts depend on whether step 2 chose analysis or import, and a validation
    ''' run changes both the name and the wording.
    ''' </summary>
    Private Sub _WriteImportCitiesMainResults(ByVal args As DataIntegrationWizardDataArgs, ByVal results As DataIntegrationWorkerImportCityResults)
        If results Is Nothing OrElse _wizardData Is Nothing Then
            Return
        End If
        Dim resultsFileName As String = String.Empty
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCityData Then
            ' The 14-digit yyyyMMddHHmmss start stamp keeps each run's file name distinct down to
            ' the second.
            resultsFileName = String.Format("city_import_analyze_{0}.txt", Me.StartTime.ToString("yyyyMMddHHmmss"))
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCityData Then
            ' A validation run inserts "validate_" into the name, so its summary never shares a
            ' name with a real import's summary from the same second.
            resultsFileName = String.Format("city_import_create_{0}summary_{1}.txt", If(args.IsValidating, "validate_", String.Empty), Me.StartTime.ToString("yyyyMMddHHmmss"))
        End If
        Dim resultsFilePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, resultsFileName)
        Dim resultsText As New StringBuilder
        ' The review text may carry markup. The non-greedy pattern strips each tag on its own, so
        ' "<b>City</b> Import" becomes "City Import" rather than losing everything between the
        ' first < and the last >.
        Dim headerBaseTitle As String = Regex.Replace(Me.GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>",
                                                      String.Empty)
        resultsText.AppendLine(headerBaseTitle)
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCityData Then
            ' The N0 format adds group separators and no decimals, so 12345 prints as 12,345 under
            ' a culture that groups with commas.
            resultsText.AppendLine(String.Format("Number of records in source file: {0}", results.RecordCount.ToString("N0")))
            resultsText.AppendLine(String.Format("Number of cities found in source files: {0}", results.Cities.Count.ToString("N0")))
            resultsText.AppendLine(String.Format("Number of cities found in MelriBex  (City ID or Name & CityId depending on mapping): {0}", results.Cities.Where(Function(item) item.WasFoundInSystemOrSource).Count.ToString("N0")))
            resultsText.AppendLine(String.Format("Number of cities not found in MelriBex (City ID or Name & CityId depending on mapping): {0}", results.Cities.Where(Function(item) Not item.WasFoundInSystemOrSource).Count.ToString("N0")))
            resultsText.AppendLine(String.Format("Number of lines duplicated in the source file: {0}", results.DuplicateLines.Count.ToString("N0")))
            ' Lines with too many fields and lines with too few are reported as one combined
            ' count.
            resultsText.AppendLine(String.Format("Number of lines with incorrect field counts (does not match 1st row): {0}", (results.LinesWithExtraFields.Count + results.LinesWithMissingFields.Count).ToString("N0")))
            resultsText.AppendLine(String.Format("Number of cities where data {0} truncated: {1}", If(args.IsValidating, "would be", "was"), results.TruncatedFields.Count.ToString("N0")))
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCityData Then
            resultsText.AppendLine(String.Format("Number of records in source file: {0}", results.RecordCount.ToString("N0")))
            resultsText.AppendLine(String.Format("Number of cities found in source files: {0}", results.Cities.Count.ToString("N0")))
            resultsText.AppendLine(String.Format("Number of lines duplicated in the source file: {0}", results.DuplicateLines.Count.ToString("N0")))
            resultsText.AppendLine(String.Format("Number of lines with incorrect field counts (does not match 1st row): {0}", (results.LinesWithExtraFields.Count + results.LinesWithMissingFields.Count).ToString("N0")))
            resultsText.AppendLine(String.Format("Number of cities where data {0} truncated: {1}", If(args.IsValidating, "would be ", "was"), results.TruncatedFields.Count.ToString("N0")))
            ' These two counts split the cities by the add flag, so together they equal the number
            ' of cities found in the source.
            resultsText.AppendLine(String.Format("Number of cities {0}created: {1}", If(args.IsValidating, "that would be ", String.Empty), results.Cities.Where(Function(item) item.WasOrWillBeAdded).Count.ToString("N0")))
            resultsText.AppendLine(String.Format("Number of cities {0}created: {1}", If(args.IsValidating, "that would not be ", "not "), results.Cities.Where(Function(item) Not item.WasOrWillBeAdded).Count.ToString("N0")))
            ' The indented lines sit under the not-created count; conversion errors are counted
            ' only among cities that were not already found.
            resultsText.AppendLine(String.Format("     Number of cities with data conversion errors: {0}", results.Cities.Where(Function(item) Not item.WasFoundInSystemOrSource AndAlso item.DataTypeValidationError).Count.ToString("N0")))
            resultsText.AppendLine(String.Format("     Number of cities already in system: {0}", results.Cities.Where(Function(item) item.WasFoundInSystemOrSource).Count.ToString("N0")))
        End If
        ' The whole summary is built in memory first and written in a single call.
        _WriteAllTextToFile(resultsText.ToString, resultsFilePath)
    End Sub

    ''' <summary>
    ''' Streams the data file and returns the accumulated subdivision results; isValidating is
    ''' passed through so every line is checked without database writes. File.ReadLines reads
    ''' lazily, so the file is not loaded whole. A cancel request stops the loop between lines and
    ''' returns whatever was gathered so far.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ProbablyNotTestable)>
    Private Function _ReadSubdivisionImportFile(ByVal isValidating As Boolean) As DataIntegrationWorkerImportSubdivisionResults
        Dim results As New DataIntegrationWorkerImportSubdivisionResults
        Dim lineIndex As Integer
        ' Reset so that the first processed line of this run, not a line from an earlier run, sets
        ' the expected field count.
        _expectedFieldCount = 0
        For Each currentLine In File.ReadLines(_wizardData.SharedSettingsPage1.DataFile)
            If IsCancelling Then
                Exit For
            End If
            ' When the file has headers, index 0 is the header row and is skipped; every later
            ' line is processed, blank ones included.
            If Not _wizardData.SharedSettingsPage1.DataFileHasHeaders OrElse lineIndex > 0 Then
                Dim validLine As String = _ProcessSubdivisionAndDataFromDataFile(currentLine, results, isValidating)
                ' Only lines that yield a non-blank identifier count as records; blank lines and
                ' lines missing a mapped column do not.
                If Not String.IsNullOrWhiteSpace(validLine) Then
                    results.RecordCount += 1
                End If
                ' Progress carries the running record count, not a percentage. It is published
                ' once per data line, so a skipped line repeats the previous count.
                BrateNoEventAggregator.GetEvent(Of DataIntegrationWorkerBackgroundWorkerReportedProgress).Publish(results.RecordCount)
            End If
            lineIndex += 1
        Next
        Return results
    End Function

    ''' <summary>
    ''' Handles one data line and returns its identifier, or an empty string when none can be
    ''' formed. The results are updated in place: the line and duplicate lists, the missing or extra
    ''' field lists, and the subdivision list, which holds one item per identifier.
    ''' </summary>
    Private Function _ProcessSubdivisionAndDataFromDataFile(ByVal currentLine As String, ByVal results As DataIntegrationWorkerImportSubdivisionResults, ByVal isValidating As Boolean) As String
        Dim checkForUniqueness As String = String.Empty
        Dim lineIsEmpty As Boolean = String.IsNullOrWhiteSpace(currentLine)
        If Not lineIsEmpty Then
            ' Blank lines are kept out of the whole-line duplicate check, which is separate from
            ' the identifier-based duplicate test further down.
            _CheckForDuplicateLine(results.Lines, results.DuplicateLines, currentLine)
        End If
        ' The setting "vbtab", in any letter case, means a tab; any other setting is converted
        ' with CChar, which uses only its first character.
        Dim lineParts() As String = currentLine.Split(CChar(If(_wizardData.SharedSettingsPage1.DataFileDelimiter.Equals("vbtab", StringComparison.OrdinalIgnoreCase),
                                                          vbTab, _wizardData.SharedSettingsPage1.DataFileDelimiter)))
        ' A line that lacks a mapped column is listed as missing fields and goes no further.
        If _wizardData.MappedFieldSettings.MappedFields.Any(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field <> DataIntegrationWizardMelriBexFields.None AndAlso item.FieldIndex >= lineParts.Length) Then
            results.LinesWithMissingFields.Add(currentLine)
            Return checkForUniqueness
        End If
        ' The first line that passes the missing-column check fixes the field count that all later
        ' lines are compared with.
        If _expectedFieldCount = 0 Then
            _expectedFieldCount = lineParts.Length
        End If
        Dim expectedNumberOfFields As Integer = _expectedFieldCount
        Dim subdivisionIdProvided As Boolean
        ' SingleOrDefault throws if a field is mapped more than once, so each MelriBex
        ' field may be mapped at most once.
        Dim cityId As DataIntegrationWizardMappedField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Subdivision_CityId)
        Dim cityName As DataIntegrationWizardMappedField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Subdivision_Name)
        Dim subdivisionCode As DataIntegrationWizardMappedField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Subdivision_Code)
        Dim subdivisionId As DataIntegrationWizardMappedField = Nothing
        ' This flag later selects the identifier form, the existence lookup used, and the mode
        ' passed to AddSubdivisionEntity.
        If _wizardData.MappedFieldSettings.MappedFields.Where(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Subdivision_Id).Any Then
            subdivisionIdProvided = True
            subdivisionId = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Subdivision_Id)
        End If
        Dim cityIdValue As String = String.Empty
        Dim cityNameValue As String = String.Empty
        Dim subdivisionCodeValue As String = String.Empty
        Dim subdivisionIdValue As String = String.Empty
        ' Identifier priority is the subdivision id alone, else city id and name, else code and
        ' name, joined by a bar. For example, city id "12" and name " Oak Park " give "12|Oak
        ' Park". With none of these mapped, the identifier stays empty.
        If subdivisionIdProvided Then
            checkForUniqueness = lineParts(subdivisionId.FieldIndex).Trim()
        ElseIf cityId IsNot Nothing Then
            checkForUniqueness = String.Format("{0}|{1}", lineParts(cityId.FieldIndex).Trim(), lineParts(cityName.FieldIndex).Trim())
        ElseIf subdivisionCode IsNot Nothing Then
            checkForUniqueness = String.Format("{0}|{1}", lineParts(subdivisionCode.FieldIndex).Trim(), lineParts(cityName.FieldIndex).Trim())
        End If
        Dim isDuplicate As Boolean
        If Not String.IsNullOrWhiteSpace(checkForUniqueness) Then
            ' This is checked before the item is added, so only the first line with a given
            ' identifier creates an item and later lines are marked duplicates.
            isDuplicate = results.Subdivisions.Any(Function(item) item.SubdivisionIdentifier = checkForUniqueness)
            Dim validatedSubdivisionFound As Boolean
            If cityId IsNot Nothing Then
                cityIdValue = lineParts(cityId.FieldIndex).Trim()
            End If
            If subdivisionCode IsNot Nothing Then
                subdivisionCodeValue = lineParts(subdivisionCode.FieldIndex).Trim()
            End If
            If cityName IsNot Nothing Then
                cityNameValue = lineParts(cityName.FieldIndex).Trim()
            End If
            If subdivisionId IsNot Nothing Then
                subdivisionIdValue = lineParts(subdivisionId.FieldIndex).Trim()
            End If
            ' Existence is checked by id when the id is mapped and numeric. When the id is not
            ' mapped, it is checked by name and city, passing 0 as the city when the city id is
            ' missing or not numeric. A mapped but non-numeric id counts as not found.
            If subdivisionIdProvided AndAlso IsNumeric(subdivisionIdValue) Then
                validatedSubdivisionFound = _legalsDal.Value.DoesSubdivisionIdExist(CInt(subdivisionIdValue))
            Else
                If Not subdivisionIdProvided AndAlso Not String.IsNullOrWhiteSpace(cityNameValue) Then
                    Dim tempSubdivisionId As Integer?
                    tempSubdivisionId = _legalsDal.Value.GetSubdivisionIdByNameAndCity(cityNameValue, If(IsNumeric(cityIdValue), CInt(cityIdValue), 0))
                    validatedSubdivisionFound = tempSubdivisionId IsNot Nothing
                End If
            End If
            If Not isDuplicate Then
                Dim item As New DataIntegrationWizardImportedSubdivision(checkForUniqueness, validatedSubdivisionFound)
                ' In import mode, a subdivision not already in the database starts out marked for
                ' adding; later checks can clear the mark.
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCityData AndAlso Not validatedSubdivisionFound Then
                    item.WasOrWillBeAdded = True
                End If
                ' The item keeps the trimmed strings as read; conversion to numbers happens only
                ' when the entity is built below.
                item.SubdivisionId = subdivisionIdValue
                item.CityId = cityIdValue
                item.SubdivisionName = cityNameValue
                item.SubdivisionCode = subdivisionCodeValue
                results.Subdivisions.Add(item)
            End If
        End If
        ' Items are unique per identifier, so this finds the item created by this line or by the
        ' first earlier line with the same identifier.
        Dim currentSubdivision As DataIntegrationWizardImportedSubdivision = results.Subdivisions.SingleOrDefault(Function(item) item.SubdivisionIdentifier = checkForUniqueness)
        ' A line with a blank identifier has no stored item, and nothing more is done with it.
        If currentSubdivision Is Nothing Then Return checkForUniqueness
        Dim currentSubdivisionEntity As New SubdivisionEntity
        ' A non-numeric id string leaves that entity field unset instead of failing the
        ' conversion.
        If IsNumeric(currentSubdivision.SubdivisionId) Then
            currentSubdivisionEntity.SubdivisionId = CInt(currentSubdivision.SubdivisionId)
        End If
        If IsNumeric(currentSubdivision.CityId) Then
            currentSubdivisionEntity.CityId = CInt(currentSubdivision.CityId)
        End If
        currentSubdivisionEntity.Name = currentSubdivision.SubdivisionName
        currentSubdivisionEntity.Code = currentSubdivision.SubdivisionCode

        Dim lineContainsFields As Boolean
        ' In analysis mode, a line whose field count differs from the expected count is recorded
        ' as extra or missing and skips the value checks. Import mode does not compare field
        ' counts.
        If Not String.IsNullOrWhiteSpace(checkForUniqueness) AndAlso _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCityData Then
            If lineParts.Length <> expectedNumberOfFields Then
                currentSubdivision.WasOrWillBeAdded = False
                If lineParts.Length > expectedNumberOfFields Then
                    results.LinesWithExtraFields.Add(currentLine)
                    lineContainsFields = True
                Else
                    results.LinesWithMissingFields.Add(currentLine)
                    lineContainsFields = True
                End If
            End If
            If Not lineContainsFields Then
                _ValidateSubdivisionImportFieldValues(results, lineParts, cityNameValue)
                _AnalyzeOrValidateSubdivisionImportData(results, lineParts, checkForUniqueness)
            End If
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCityData Then
            ' For a repeated identifier these checks run again against the first line's item, so
            ' its flags can change, but the isDuplicate test below stops a second write.
            _ValidateSubdivisionImportFieldValues(results, lineParts, cityNameValue)
            Dim hasDataTypeValidationError As Boolean = _AnalyzeOrValidateSubdivisionImportData(results, lineParts, checkForUniqueness)
            ' A row is written only when conversion succeeded, it is still marked for adding,
            ' it is not a repeat of an earlier row, and this is not a validation run. A
            ' validation run performs every check but writes nothing.
            If Not hasDataTypeValidationError AndAlso currentSubdivision.WasOrWillBeAdded AndAlso Not isDuplicate AndAlso Not isValidating Then
                ' write the subdivision to the database
                _legalsDal.Value.AddSubdivisionEntity(currentSubdivisionEntity, subdivisionIdProvided)

                ' add an event log record
                _utilitiesDal.Value.AddEventLog(New EventLogArgs With {
                                          .Title = "Subdivision Created",
                                          .UserId = 1,
                                          .Details = String.Format("Subdivision {0} was created via DIW utility.", currentSubdivision.SubdivisionName),
                                          .ItemType = EventItemTypes.Subdivision,
                                          .Workstation = _GetMachineName()
                                      })
            End If
        End If
        Return checkForUniqueness
    End Function

    ''' <summary>
    ''' Sets the add and error flags on the stored item for an identifier and returns whether any
    ''' mapped field failed type conversion. The entity filled here serves only as a target for the
    ''' conversion checks; the entity that gets written is built by the caller.
    ''' </summary>
    Private Function _AnalyzeOrValidateSubdivisionImportData(ByVal results As DataIntegrationWorkerImportSubdivisionResults, ByVal lineParts() As String, ByVal subdivisionIdentifier As String) As Boolean
        Dim currentSubdivisionEntity As New SubdivisionEntity
        Dim currentSubdivision As DataIntegrationWizardImportedSubdivision = results.Subdivisions.SingleOrDefault(Function(item) item.SubdivisionIdentifier = subdivisionIdentifier)
        ' A conversion failure clears the add mark and is remembered on the item, which blocks the
        ' re-marking at the end.
        Dim dataTypeValidationError As Boolean = _IterateMappedSubdivisionFields(lineParts, currentSubdivisionEntity)
        If dataTypeValidationError Then
            currentSubdivision.WasOrWillBeAdded = False
            currentSubdivision.DataTypeValidationError = True
        End If
        ' The city check runs only when a city id column is mapped and the stored value is
        ' numeric; a city that does not exist blocks adding.
        If _wizardData.MappedFieldSettings.MappedFields.Where(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Subdivision_CityId).Any AndAlso IsNumeric(currentSubdivision.CityId) Then
            Dim cityExists As Boolean = _legalsDal.Value.DoesCityIdExist(CInt(currentSubdivision.CityId))
            If Not cityExists Then
                currentSubdivision.WasOrWillBeAdded = False
                currentSubdivision.CityDoesNotExist = True
            End If
        End If
        ' Import mode re-marks the item for adding only when it was not found, converted cleanly,
        ' and its city exists. Neither error flag is ever cleared once set, so a later line with
        ' the same identifier cannot re-mark a failed item.
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCityData AndAlso Not currentSubdivision.WasFoundInSystemOrSource AndAlso Not currentSubdivision.DataTypeValidationError AndAlso Not currentSubdivision.CityDoesNotExist Then
            ' If actually adding set WasAdded to True
            currentSubdivision.WasOrWillBeAdded = True
            currentSubdivision.DataTypeValidationError = False
        End If
        ' The caller uses this return value, together with the add flag, to decide whether to
        ' write the row.
        Return dataTypeValidationError
    End Function

#End Region 'Worker

#End Region 'Private Methods

End Class
