Imports BrateNo.Common.ConfigurationSettings
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess
Imports BrateNo.DataAccess.DAL
Imports BrateNo.Common.POCO.Logging
Imports System.IO
Imports System.Security

Partial Public Class DataIntegrationProcessor

#Region "Constants"

#End Region

#Region "Private Variables - Member Variables"

#End Region
    Private Function _AnalyzeOrValidateInstrumentImportData(ByVal results As DataIntegrationWorkerImportInstrumentResults, lineParts As String(), instrumentIdentifier As String, instrumentEntity As InstrumentEntity) As Boolean

        ' SingleOrDefault throws if two result entries share this instrument number, so results
        ' must hold at most one entry per number.
        Dim instrument = results.Instruments.SingleOrDefault(Function(s) s.Identifier = instrumentIdentifier)

        'import validation
        'check that while iterating, the data matches the mapped data types/max lengths
        Dim hasInvalidDataType = _IterateMappedInstrumentFields(lineParts, instrumentEntity)

        ' A bad int or date keeps the instrument out of the import, and so does a book type or
        ' code failure below.
        If hasInvalidDataType Then
            instrument.WasOrWillBeAdded = False
            instrument.DataTypeValidationError = True
        End If

        ' Book types are checked only when the BookTypeID field is mapped and the value is
        ' numeric; non-numeric values are not looked up here.
        If _wizardData.MappedFieldSettings.MappedFields.Where(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.BookTypeID).Any AndAlso IsNumeric(instrument.BookTypeId) Then
            Dim bookTypeDal As New BookTypeDal(_connectionString)
            Dim returnedType = bookTypeDal.GetBookType(CInt(instrument.BookTypeId))
            If returnedType Is Nothing Then
                instrument.WasOrWillBeAdded = False
                instrument.HasNonExistentBookTypeId = True
            End If
        End If

        If _wizardData.MappedFieldSettings.MappedFields.Where(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.LocalCode).Any AndAlso String.IsNullOrWhiteSpace(instrument.InstrumentCode) Then
            instrument.WasOrWillBeAdded = False
            instrument.MissingInstrumentCode = True
        End If
        'completed in step 3, if wizard configured that far.  Doing it here to clean the lists shown to the user in Step 2 also
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateInstruments Then
            ' This can set the instrument back to added only when none of the flags above is set,
            ' so any failure wins. An instrument already found in the system or source is never
            ' marked added here.
            If Not instrument.WasFoundInSystemOrSource AndAlso Not instrument.DataTypeValidationError AndAlso Not instrument.HasNonExistentBookTypeId AndAlso Not instrument.MissingInstrumentCode Then
                instrument.WasOrWillBeAdded = True
                instrument.DataTypeValidationError = False
            End If
        End If

        ' Only the data type result is returned; book type and missing code failures are carried
        ' on the instrument's own flags.
        Return hasInvalidDataType
    End Function

    ''' <summary>
    ''' Reports problems without changing the instrument. Unlike _IterateMappedInstrumentFields it
    ''' does not stop at the first bad field, so every bad int in the line is listed. Dates are not
    ''' checked here.
    ''' </summary>
    Private Sub _ValidateInstrumentImportFieldValues(ByVal results As DataIntegrationWorkerImportInstrumentResults, lineParts As String(), instrumentName As String)
        For Each mappedField In _wizardData.MappedFieldSettings.MappedFields.Where(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field <> DataIntegrationWizardMelriBexFields.None)
            ' FieldIndex must be inside lineParts, or this line throws.
            Dim val As String = lineParts(mappedField.FieldIndex).Trim()
            If Not String.IsNullOrWhiteSpace(val) AndAlso mappedField.MappedMelriBexField.DataType IsNot Nothing Then
                ' Over-long varchar values are only reported here; the actual cut is made in
                ' _IterateMappedInstrumentFields.
                If mappedField.MappedMelriBexField.DataType.Equals("varchar", StringComparison.OrdinalIgnoreCase) AndAlso IsNumeric(mappedField.MappedMelriBexField.MaxLength) Then
                    If val.Length > CInt(mappedField.MappedMelriBexField.MaxLength) Then
                        'this may not actually be "invalid" but will be reported to the user to let them know the data is longer than it normally should be coming in.
                        'if we enforce the max length this is how this would be dealt with.
                        'created a new list that is distinct from the other
                        results.TruncatedFields.Add(
                        New DataIntegrationWizardTruncatedField() With {
                            .MelriBexField = mappedField.MappedMelriBexField.Field,
                            .Indentifier = instrumentName,
                            .FieldValue = val,
                            .MaxLength = CInt(mappedField.MappedMelriBexField.MaxLength)
                        })
                    End If
                ElseIf Not String.IsNullOrWhiteSpace(val) AndAlso mappedField.MappedMelriBexField.DataType.Equals("int", StringComparison.OrdinalIgnoreCase) AndAlso Not _IsSqlServerInt(val) Then
                    'these are the sql_server int/Integer max sizes: text that is not a number,
                    '"3000000000" (above 2147483647) and a decimal are reported as invalid
                    results.InvalidFields.Add(
                        New DataIntegrationWizardInvalidField() With {
                            .MelriBexField = mappedField.MappedMelriBexField.Field,
                            .Identifier = instrumentName,
                            .FieldValue = val,
                            .DataType = mappedField.MappedMelriBexField.DataType
                        })
                End If
            End If
        Next

    End Sub

#Region "Import, all types - shared functions"

    ''' <summary>
    ''' Sets the mapped field values on the instrument; returns True when an int or date value is invalid.
    ''' </summary>
    Private Function _IterateMappedInstrumentFields(lineParts As String(), ByRef instrumentEntity As InstrumentEntity) As Boolean

        Dim hasInvalidDataType As Boolean = False

        For Each mappedField In _wizardData.MappedFieldSettings.MappedFields.Where(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field <> DataIntegrationWizardMelriBexFields.None)
            ' FieldIndex must be inside lineParts, or this line throws.
            Dim val As String = lineParts(mappedField.FieldIndex).Trim()

            If mappedField.MappedMelriBexField.DataType IsNot Nothing AndAlso mappedField.MappedMelriBexField.DataType.Equals("varchar", StringComparison.OrdinalIgnoreCase) AndAlso IsNumeric(mappedField.MappedMelriBexField.MaxLength) Then
                ' With a MaxLength of 10, a 15-character value keeps its first 10 characters.
                ' Empty and whitespace values still pass through this branch.
                If val.Length > CInt(mappedField.MappedMelriBexField.MaxLength) Then
                    'this may not actually be "invalid" but will be reported to the user to let them know the data is longer than normal and will be filtered at display and import
                    'just truncate
                    val = val.Substring(0, CInt(mappedField.MappedMelriBexField.MaxLength))
                End If
            ElseIf Not String.IsNullOrWhiteSpace(val) AndAlso mappedField.MappedMelriBexField.DataType IsNot Nothing AndAlso mappedField.MappedMelriBexField.DataType.Equals("int", StringComparison.OrdinalIgnoreCase) Then
                'these are the sql_server int/Integer max sizes
                If Not _IsSqlServerInt(val) Then
                    'not a valid int
                    'this will be reported to the user to let them know the data is invalid (too large an integer, decimal in the data, etc)
                    'and will be filtered at display and import
                    hasInvalidDataType = True
                    ' Stops at the first bad field, so that field and any later mapped fields are
                    ' left unset on the entity.
                    Exit For
                End If
            ElseIf Not String.IsNullOrWhiteSpace(val) AndAlso mappedField.MappedMelriBexField.DataType IsNot Nothing AndAlso mappedField.MappedMelriBexField.DataType.ToLower().Contains("date") Then
                ' IsDate and CDate parse with the current culture, and the result must fit the SQL
                ' Server datetime range.
                If Not IsDate(val) OrElse CDate(val) < SqlTypes.SqlDateTime.MinValue.Value OrElse CDate(val) > SqlTypes.SqlDateTime.MaxValue.Value Then
                    'not a valid date
                    'this will be reported to the user to let them know the data is invalid
                    'and will be filtered at display and import
                    hasInvalidDataType = True
                    Exit For
                End If
            End If

            ' Fields are set in mapping order, and only until a bad value is found.
            If Not hasInvalidDataType Then
                Dim typeInstrument = instrumentEntity.GetType()
                If typeInstrument IsNot Nothing Then
                    ' GetProperty returns Nothing when no property has this name, and that Nothing
                    ' is passed on as it is.
                    Dim propertyInfo = typeInstrument.GetProperty(mappedField.MappedMelriBexField.PropertyFieldName)
                    _SetPropertyValueFromString(instrumentEntity, mappedField, val, propertyInfo)
                End If
            End If
        Next

        Return hasInvalidDataType

    End Function

    Private Sub _WriteInstrumentImportResultsToFiles(ByVal args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerImportInstrumentResults)

        ' Every report writer below writes into this folder.
        If Not Directory.Exists(_wizardData.SharedSettingsPage1.OutputFileFolder) Then
            Directory.CreateDirectory(_wizardData.SharedSettingsPage1.OutputFileFolder)
        End If

        _WriteImportInstrumentsMainResults(args, results)

        _WriteImportInstrumentsFoundInstrumentsResults(args, results)
        _WriteImportInstrumentsNotFoundInstrumentsResults(args, results)
        ' Field count, book type and missing code reports are written only in analyze-only mode.
        ' The last two also need their field mapped and at least one flagged instrument.
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeInstrumentImport Then
            If results.LinesWithMissingFields.Any() OrElse results.LinesWithExtraFields.Any() Then
                _WriteAnalyzeImportInstrumentsIncorrectFieldCountResults(args, results)
            End If
            If _wizardData.MappedFieldSettings.MappedFields.Where(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.BookTypeID).Any AndAlso results.Instruments.Any(Function(s) s.HasNonExistentBookTypeId) Then
                _WriteAnalyzeImportInstrumentsBookTypeDoesNotExistResults(args, results)
            End If
            If _wizardData.MappedFieldSettings.MappedFields.Where(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.LocalCode).Any AndAlso results.Instruments.Any(Function(s) s.MissingInstrumentCode) Then
                _WriteAnalyzeImportInstrumentsMissingInstrumentCodeResults(args, results)
            End If
        End If
        ' These reports are written in every mode.
        _WriteImportInstrumentsDuplicateLineResults(args, results)
        _WriteImportInstrumentsTruncatedFieldsResults(args, results)
        _WriteImportInstrumentsModifiedFieldsResults(args, results)
        _WriteImportInstrumentsInvalidFieldValuesResults(args, results)

    End Sub

#End Region

End Class
