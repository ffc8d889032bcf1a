' Checks and applies the mapped column values of each subdivision source line, then writes the
' outcome as plain text reports into the configured output folder.
' _ValidateSubdivisionImportFieldValues only records problems in the results object: over-long
' varchar values as truncated, and bad int or date values as invalid.
' _IterateMappedSubdivisionFields truncates values, copies them onto a SubdivisionEntity by
' reflection, and signals when a bad int or date means the whole line must be skipped.
' _WriteSubdivisionImportResultsToFiles then turns the collected results into reports; each report
' method here builds a StringBuilder with a tag-stripped title, a count line and a detail list.
' Both field passes read the mapping from _wizardData and index the split line by each field's
' FieldIndex.
Imports System.Data.SqlTypes
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports BrateNo.Common
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.ExtensionMethods
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.DataAccess
Imports BrateNo.Processors.Interfaces
Imports System.Data
Imports System.Data.Entity
Imports System.Reflection

Partial Public Class DataIntegrationProcessor


    ''' <summary>
    ''' Records each mapped value that would be truncated or is invalid for its declared type,
    ''' without changing anything, and tags every entry with subdivisionName. Only fields whose
    ''' mapping points at a real field (not None) are checked. Blank values and fields with no
    ''' DataType are ignored. lineParts must hold an element at every mapped FieldIndex, since
    ''' indexing past its end throws.
    ''' </summary>
    Private Sub _ValidateSubdivisionImportFieldValues(ByVal results As DataIntegrationWorkerImportSubdivisionResults, ByVal lineParts() As String,
                                                      ByVal subdivisionName As String)
        For Each mappedField In _wizardData.MappedFieldSettings.MappedFields.Where(
                 Function(item) item.MappedMelriBexField IsNot Nothing AndAlso
                                item.MappedMelriBexField.Field <> DataIntegrationWizardMelriBexFields.None)
            Dim fieldValue As String = lineParts(mappedField.FieldIndex).Trim

            If Not String.IsNullOrWhiteSpace(fieldValue) AndAlso mappedField.MappedMelriBexField.DataType IsNot Nothing Then

                ' For varchar, the limit comes from MaxLength and is used only when IsNumeric
                ' accepts it. With MaxLength "50", a trimmed 60-character value is logged as
                ' truncated with MaxLength 50 and its full text. A varchar with a non-numeric
                ' MaxLength falls to the ElseIf below but matches neither int nor a type
                ' containing "date", so it is never reported.
                If mappedField.MappedMelriBexField.DataType.Equals("varchar", StringComparison.OrdinalIgnoreCase) AndAlso
                        IsNumeric(mappedField.MappedMelriBexField.MaxLength) Then

                    If fieldValue.Length > CInt(mappedField.MappedMelriBexField.MaxLength) Then
                        results.TruncatedFields.Add(New DataIntegrationWizardTruncatedField With {
                            .MelriBexField = mappedField.MappedMelriBexField.Field,
                            .Indentifier = subdivisionName,
                            .FieldValue = fieldValue,
                            .MaxLength = CInt(mappedField.MappedMelriBexField.MaxLength)
                        })
                    End If
                ElseIf (Not String.IsNullOrWhiteSpace(fieldValue) AndAlso mappedField.MappedMelriBexField.DataType.Equals("int", StringComparison.OrdinalIgnoreCase) AndAlso Not _IsSqlServerInt(fieldValue)) OrElse
                        (mappedField.MappedMelriBexField.DataType.ToLower.Contains("date") AndAlso
                         (Not IsDate(fieldValue) OrElse CDate(fieldValue) < SqlTypes.SqlDateTime.MinValue.Value OrElse CDate(fieldValue) > SqlTypes.SqlDateTime.MaxValue.Value)) Then
                    ' An int that is not a whole number within the SQL Server int range, e.g.
                    ' 3000000000 or "12.5", or a date outside the SqlDateTime range, is reported as
                    ' invalid.
                    results.InvalidFields.Add(New DataIntegrationWizardInvalidField With {
                                .MelriBexField = mappedField.MappedMelriBexField.Field,
                                .Identifier = subdivisionName,
                                .FieldValue = fieldValue,
                                .DataType = mappedField.MappedMelriBexField.DataType
                            })
                End If


            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies the mapped values of one split line onto subdivisionEntity. Returns True when the
    ''' line must be skipped because an int value fails _IsSqlServerInt, or a date value does not
    ''' parse or falls outside the SqlDateTime range. Despite its name, foundSubdivisionEntityMatch
    ''' is that skip flag. Fields are handled in mapping order, so when True comes back, properties
    ''' for fields before the failing one have already been set.
    ''' </summary>
    Private Function _IterateMappedSubdivisionFields(ByVal lineParts() As String, ByRef subdivisionEntity As SubdivisionEntity) As Boolean
        Dim foundSubdivisionEntityMatch As Boolean = False

        For Each mappedField In _wizardData.MappedFieldSettings.MappedFields.Where(
            Function(item) item.MappedMelriBexField IsNot Nothing AndAlso
                           item.MappedMelriBexField.Field <> DataIntegrationWizardMelriBexFields.None)
            Dim fieldValue As String = lineParts(mappedField.FieldIndex).Trim
            ' Unlike the validation pass, over-long varchar values are cut here rather than
            ' reported: with MaxLength "50", a 60-character value keeps its first 50 characters.
            ' Blank values skip the int and date checks and still reach the property setter below.
            If mappedField.MappedMelriBexField.DataType IsNot Nothing AndAlso
               mappedField.MappedMelriBexField.DataType.Equals("varchar", StringComparison.OrdinalIgnoreCase) AndAlso
               IsNumeric(mappedField.MappedMelriBexField.MaxLength) Then

                If fieldValue.Length > CInt(mappedField.MappedMelriBexField.MaxLength) Then
                    fieldValue = fieldValue.Substring(0, CInt(mappedField.MappedMelriBexField.MaxLength))
                End If
            ElseIf Not String.IsNullOrWhiteSpace(fieldValue) AndAlso
                   mappedField.MappedMelriBexField.DataType IsNot Nothing AndAlso
                   mappedField.MappedMelriBexField.DataType.Equals("int", StringComparison.OrdinalIgnoreCase) Then
                'check to make sure value is within range of int value
                If Not _IsSqlServerInt(fieldValue) Then
                    'skip the entire record if the int value is out of range
                    foundSubdivisionEntityMatch = True
                    Exit For
                End If
            ElseIf Not String.IsNullOrWhiteSpace(fieldValue) AndAlso
                   mappedField.MappedMelriBexField.DataType IsNot Nothing AndAlso
                    mappedField.MappedMelriBexField.DataType.ToLower.Contains("date") Then
                ' IsDate runs first and OrElse short-circuits, so CDate is only reached for text
                ' that parses. A parsed value before SqlDateTime.MinValue or after
                ' SqlDateTime.MaxValue fails just like unparseable text.
                If Not IsDate(fieldValue) OrElse CDate(fieldValue) < SqlTypes.SqlDateTime.MinValue.Value OrElse CDate(fieldValue) > SqlTypes.SqlDateTime.MaxValue.Value Then
                    'skip the entire record if the date value is out of range
                    foundSubdivisionEntityMatch = True
                    Exit For
                End If
            End If

            ' Only reached while no field has failed, because both failing branches leave the loop
            ' before getting here.
            If Not foundSubdivisionEntityMatch Then
                Dim entityType As Type = subdivisionEntity.GetType
                If entityType IsNot Nothing Then
                    ' The target property is looked up on the entity's runtime type by the mapped
                    ' PropertyFieldName, and _SetPropertyValueFromString takes the possibly
                    ' truncated string together with that property.
                    Dim propInfo As System.Reflection.PropertyInfo = entityType.GetProperty(mappedField.MappedMelriBexField.PropertyFieldName)
                    _SetPropertyValueFromString(subdivisionEntity, mappedField, fieldValue, propInfo)
                End If
            End If
        Next

        ' True means skip this line; False means every mapped field was passed to the setter.
        Return foundSubdivisionEntityMatch
    End Function

    ''' <summary>
    ''' Writes every report for one run. The output folder is created first, along with any missing
    ''' parent folders, because each writer combines its file name with that folder. The main, found
    ''' and not found reports are written in every mode. The field count and missing city reports
    ''' are written only when analysing city data. The duplicate, truncated and invalid writers each
    ''' check their own list and write nothing when it is empty.
    ''' </summary>
    Private Sub _WriteSubdivisionImportResultsToFiles(ByVal args As DataIntegrationWizardDataArgs, ByVal results As DataIntegrationWorkerImportSubdivisionResults)
        If Not Directory.Exists(_wizardData.SharedSettingsPage1.OutputFileFolder) Then
            Directory.CreateDirectory(_wizardData.SharedSettingsPage1.OutputFileFolder)
        End If

        _WriteImportSubdivisionsMainResults(args, results)
        _WriteImportSubdivisionsFoundSubdivisionsResults(args, results)
        _WriteImportSubdivisionsNotFoundSubdivisionsResults(args, results)

        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCityData Then
            ' The field count file is written only when some line has missing or extra fields.
            If results.LinesWithMissingFields.Any OrElse results.LinesWithExtraFields.Any Then
                _WriteAnalyzeImportSubdivisionsIncorrectFieldCountResults(args, results)
            End If

            ' Written only when some mapping targets Subdivision_CityId and at least one
            ' subdivision is flagged CityDoesNotExist. Both conditions are needed, so flagged
            ' subdivisions without a CityId mapping produce no file.
            If _wizardData.MappedFieldSettings.MappedFields.Any(
                Function(item) item.MappedMelriBexField IsNot Nothing AndAlso
                    item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Subdivision_CityId) AndAlso
                    results.Subdivisions.Any(Function(s) s.CityDoesNotExist) Then

                _WriteAnalyzeImportSubdivisionsCityDoesNotExistResults(args, results)
            End If
        End If

        _WriteImportSubdivisionsDuplicateLineResults(args, results)
        _WriteImportSubdivisionsTruncatedFieldsResults(args, results)
        _WriteImportSubdivisionsInvalidFieldValuesResults(args, results)
    End Sub

    ''' <summary>
    ''' Lists each subdivision flagged CityDoesNotExist by name, ID and CityId under a count line.
    ''' Unlike the other optional reports, it does not check for an empty list itself and relies on
    ''' the caller's check.
    ''' </summary>
    Private Sub _WriteAnalyzeImportSubdivisionsCityDoesNotExistResults(ByVal args As DataIntegrationWizardDataArgs, ByVal results As DataIntegrationWorkerImportSubdivisionResults)
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
            ' The file name ends with StartTime formatted as yyyyMMddHHmmss, fourteen digits from
            ' year to second, so a run with a different StartTime writes separate files.
            Dim fileName As String = String.Format("{0}_{1}.txt", "subdivision_import_analyze_cities_that_dont_exist", StartTime.ToString("yyyyMMddHHmmss"))
            Dim outputPath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)

            Dim sb As New StringBuilder

            ' The lazy pattern <.*?> removes each tag on its own, so "<b>Import</b> Run" becomes
            ' "Import Run". A greedy <.*> would remove everything from the first < to the last >.
            Dim title As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle,
                                                                                    args.ConnectionText, True),
                                                "<.*?>", String.Empty)
            sb.AppendLine(title)
            ' N0 formats the count with group separators and no decimals, e.g. 1234 as "1,234" in
            ' an English culture.
            sb.AppendLine(String.Format("Number of Subdivisions with a CityId that does not exist in MelriBex: {0}",
                                        results.Subdivisions.Where(Function(s) s.CityDoesNotExist) _
                                            .Count.ToString("N0")))
            sb.AppendLine()

            For Each subdivision In results.Subdivisions.Where(Function(s) s.CityDoesNotExist).ToList
                sb.AppendLine(String.Format("     {0} - ID: {1} CityId: {2}",
                                            subdivision.SubdivisionName, subdivision.SubdivisionId, subdivision.CityId))
            Next

            _WriteAllTextToFile(sb.ToString, outputPath)
        End If
    End Sub

    ''' <summary>
    ''' Reports each value that _ValidateSubdivisionImportFieldValues recorded as invalid. Each
    ''' entry shows the field's enum description, its expected type, the accepted range for int and
    ''' date types, and the rejected value. Nothing is written when the list is empty.
    ''' </summary>
    Private Sub _WriteImportSubdivisionsInvalidFieldValuesResults(ByVal args As DataIntegrationWizardDataArgs, ByVal results As DataIntegrationWorkerImportSubdivisionResults)
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
            If results.InvalidFields.Any Then
                Dim fileName As String

                ' The name depends on the wizard mode and, for an import, on whether this is a
                ' validation pass, so validation and real import reports with the same StartTime
                ' go to separate files.
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCityData Then
                    fileName = String.Format("subdivision_import_analyze_invalid_data_{0}.txt", StartTime.ToString("yyyyMMddHHmmss"))
                ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCityData Then
                    If args.IsValidating Then
                        fileName = String.Format("subdivision_import_create_validate_invalid_data_{0}.txt", StartTime.ToString("yyyyMMddHHmmss"))
                    Else
                        fileName = String.Format("subdivision_import_create_invalid_data_{0}.txt", StartTime.ToString("yyyyMMddHHmmss"))
                    End If
                End If

                Dim outputPath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)

                Dim sb As New StringBuilder

                Dim title As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle,
                                                                           args.ConnectionText, True),
                                                    "<.*?>", String.Empty)
                sb.AppendLine(title)
                sb.AppendLine(String.Format("Number of fields with invalid data: {0}", results.InvalidFields.Count.ToString("N0")))
                sb.AppendLine()

                For Each current In results.InvalidFields
                    sb.AppendLine(String.Format("Identifier: {0}", current.Identifier))
                    sb.AppendLine(String.Format("    Field: {0}", EnumHelpers.GetEnumDescription(current.MelriBexField)))
                    sb.AppendLine(String.Format("    Data Type Expected: {0}", current.DataType))

                    ' The range line mirrors the validation rules: int values are shown against
                    ' sql_server_min_int_value and sql_server_max_int_value, and any type
                    ' containing "date" against the SqlDateTime limits. Other types get no range
                    ' line.
                    If current.DataType.Equals("int", StringComparison.OrdinalIgnoreCase) Then
                        sb.AppendLine(String.Format("    Valid Range: {0} through {1}", sql_server_min_int_value.ToString,
                                                    sql_server_max_int_value.ToString))
                    ElseIf current.DataType.ToLower.Contains("date") Then
                        sb.AppendLine(String.Format("    Valid Range: {0} through {1}",
                                                    SqlTypes.SqlDateTime.MinValue.ToString,
                                                    SqlTypes.SqlDateTime.MaxValue.ToString))
                    End If
                    sb.AppendLine(String.Format("    Field Value: {0}", current.FieldValue))
                    sb.AppendLine()
                Next

                _WriteAllTextToFile(sb.ToString, outputPath)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reports values longer than their varchar MaxLength. FieldValue holds the untruncated text
    ''' from the validation pass, so Length of Value exceeds Max Length, e.g. 60 against 50.
    ''' </summary>
    Private Sub _WriteImportSubdivisionsTruncatedFieldsResults(ByVal args As DataIntegrationWizardDataArgs, ByVal results As DataIntegrationWorkerImportSubdivisionResults)
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
            If results.TruncatedFields.Any Then
                Dim fileName As String

                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCityData Then
                    fileName = String.Format("subdivision_import_analyze_truncated_fields_{0}.txt", StartTime.ToString("yyyyMMddHHmmss"))
                ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCityData Then
                    If args.IsValidating Then
                        fileName = String.Format("subdivision_import_create_validate_truncated_fields_{0}.txt", StartTime.ToString("yyyyMMddHHmmss"))
                    Else
                        fileName = String.Format("subdivision_import_create_truncated_fields_{0}.txt", StartTime.ToString("yyyyMMddHHmmss"))
                    End If
                End If

                Dim outputPath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)

                Dim sb As New StringBuilder

                Dim title As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle,
                                                                           args.ConnectionText, True),
                                                    "<.*?>", String.Empty)
                sb.AppendLine(title)
                ' The wording switches on IsValidating: a validation pass describes truncation
                ' that would happen, and a real import describes truncation that did happen.
                sb.AppendLine(String.Format("Number of fields {0} truncated: {1}", If(args.IsValidating, "that would be ", "that were"), results.TruncatedFields.Count.ToString("N0")))
                sb.AppendLine()

                For Each current In results.TruncatedFields
                    sb.AppendLine(String.Format("Name: {0}", current.Indentifier))
                    sb.AppendLine(String.Format("    Field: {0}", EnumHelpers.GetEnumDescription(current.MelriBexField)))
                    sb.AppendLine(String.Format("    Max Length: {0}", current.MaxLength))
                    sb.AppendLine(String.Format("    Field Value: {0}", current.FieldValue))
                    sb.AppendLine(String.Format("    Length of Value: {0}", current.FieldValue.Length.ToString))
                    sb.AppendLine()
                Next

                _WriteAllTextToFile(sb.ToString, outputPath)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists each duplicated source line with its IntegerValue as the duplicate count, under the
    ''' number of entries in DuplicateLines. Nothing is written when that list is empty.
    ''' </summary>
    Private Sub _WriteImportSubdivisionsDuplicateLineResults(ByVal args As DataIntegrationWizardDataArgs, ByVal results As DataIntegrationWorkerImportSubdivisionResults)
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
            If results.DuplicateLines.Any Then
                ' If Step2Choice is neither analyse nor import, actionStringName stays empty and
                ' the file name becomes "_" followed by the timestamp.
                Dim actionStringName As String = String.Empty

                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCityData Then
                    actionStringName = "subdivision_import_analyze_duplicated_lines"
                ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCityData Then
                    If args.IsValidating Then
                        actionStringName = "subdivision_import_create_validate_duplicated_lines"
                    Else
                        actionStringName = "subdivision_import_create_duplicated_lines_file_name"
                    End If
                End If

                Dim fileName As String = String.Format("{0}_{1}.txt", actionStringName, StartTime.ToString("yyyyMMddHHmmss"))
                Dim outputPath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)

                Dim sb As New StringBuilder

                Dim title As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle,
                                                                           args.ConnectionText, True),
                                                    "<.*?>", String.Empty)
                sb.AppendLine(title)
                sb.AppendLine(String.Format("Number of lines duplicated in source file: {0}", results.DuplicateLines.Count.ToString("N0")))
                sb.AppendLine()

                For Each duplicateLine In results.DuplicateLines
                    sb.AppendLine(String.Format("Line: {0} - Duplicates: {1}", duplicateLine.StringValue, duplicateLine.IntegerValue))
                Next

                _WriteAllTextToFile(sb.ToString, outputPath)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the lines whose field count differs from the first row's, extra fields first and then
    ''' missing ones. The header gives a total equal to the sum of both lists plus a count for each,
    ''' e.g. 3 extra and 2 missing give a total of 5. The caller only invokes it when at least one
    ''' list is non-empty.
    ''' </summary>
    Private Sub _WriteAnalyzeImportSubdivisionsIncorrectFieldCountResults(ByVal args As DataIntegrationWizardDataArgs, ByVal results As DataIntegrationWorkerImportSubdivisionResults)
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
            Dim fileName As String = String.Format("{0}_{1}.txt", "subdivision_import_analyze_lines_with_incorrect_field_count", StartTime.ToString("yyyyMMddHHmmss"))
            Dim outputPath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)

            Dim sb As New StringBuilder

            Dim title As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle,
                                                                                    args.ConnectionText, True),
                                                "<.*?>", String.Empty)
            sb.AppendLine(title)
            sb.AppendLine(String.Format("Number of lines with incorrect field counts (does not match 1st row): {0}",
                                        (results.LinesWithExtraFields.Count +
                                        results.LinesWithMissingFields.Count).ToString("N0")))
            sb.AppendLine(String.Format("     Number of lines with extra fields (does not match 1st row): {0}",
                                        results.LinesWithExtraFields.Count.ToString("N0")))
            sb.AppendLine(String.Format("     Number of lines missing fields (does not match 1st row): {0}",
                                        results.LinesWithMissingFields.Count.ToString("N0")))

            sb.AppendLine()
            sb.AppendLine("lines with extra fields (does not match 1st row):")
            ' Each line is written unchanged, indented by four spaces, so it can be matched
            ' against the source file.
            For Each line In results.LinesWithExtraFields
                sb.AppendLine(String.Format("    {0}", line))
            Next

            sb.AppendLine()
            sb.AppendLine("lines with missing fields (does not match 1st row):")
            For Each line In results.LinesWithMissingFields
                sb.AppendLine(String.Format("    {0}", line))
            Next

            _WriteAllTextToFile(sb.ToString, outputPath)
        End If
    End Sub

End Class
