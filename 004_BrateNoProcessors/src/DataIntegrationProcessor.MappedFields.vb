' Turns one split input line into values for the records being built. Each mapped column is
' visited in source column order, and its value is trimmed, checked and normalized. Missing or
' unknown cities, subdivisions, related documents and gender values are recorded on the shared
' document and results objects, which build up across lines. Each value is then written into the
' entities held in args, either through _SetPropertyValue or directly. The method returns flags
' that tell the caller which entities the line filled. The order matters in places: a subdivision
' found by code fills args.Legal before the city/subdivision check reads it, and a time column
' seen before the record date column is held until that date exists.
Imports System.Net.Mail
Imports System.Transactions
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.ImageProcessing
Imports Atalasoft.Imaging.ImageProcessing.Document
Imports BrateNo.Common
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.Helpers
Imports BrateNo.Common.Models
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.DataAccess
Imports BrateNo.Processors.Core.ImageRenaming.Models
Imports BrateNo.Processors.Core.Validation.Models
Imports BrateNoSecUtil
Imports Ionic.Zip
Imports NTPClient
Imports IxroliaAtalasoftSecure
Imports Renci.SshNet

Partial Public Class DataIntegrationProcessor
    ''' <summary>
    ''' args holds the entities for the current record and is changed in place. document keeps
    ''' counters and lists across calls. results collects invalid fields. isValidating is only
    ''' passed on to _SetPropertyValue.
    ''' </summary>
    Private Function _IterateMappedFields(ByVal lineParts As String(), ByRef args As IterateMappedFieldArgs, ByRef results As DataIntegrationWorkerReadFileResults, ByRef document As DataIntegrationWizardDocument, ByVal isValidating As Boolean) As IterateMappedFieldsResults
        ' These five flags are worked out once from the whole mapping, not from the current
        ' column. A branch can therefore know that, for example, a city ID column exists somewhere
        ' even while it handles the city name column.
        Dim hasCityNameField = False
        Dim hasCityIdField = False
        Dim hasSubdivisionNameField = False
        Dim hasSubdivisionCodeField = False
        Dim hasSubdivisionIdField = False

        ' Each Any skips mappings with no MappedMelriBexField, so an unmapped column never sets a
        ' flag.
        If _
            _wizardData.MappedFieldSettings.MappedFields.Any(
                Function(item) _
                    item.MappedMelriBexField IsNot Nothing AndAlso
                    item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Legal_City_Name) Then
            hasCityNameField = True
        End If

        If _
            _wizardData.MappedFieldSettings.MappedFields.Any(
                Function(item) _
                    item.MappedMelriBexField IsNot Nothing AndAlso
                    item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Legal_City_Id) Then
            hasCityIdField = True
        End If

        If _
            _wizardData.MappedFieldSettings.MappedFields.Any(
                Function(item) _
                    item.MappedMelriBexField IsNot Nothing AndAlso
                    item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Legal_Subdivision_Name) Then
            hasSubdivisionNameField = True
        End If

        If _
            _wizardData.MappedFieldSettings.MappedFields.Any(
                Function(item) _
                    item.MappedMelriBexField IsNot Nothing AndAlso
                    item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Legal_Subdivision_Code) _
            Then
            hasSubdivisionCodeField = True
        End If

        If _
            _wizardData.MappedFieldSettings.MappedFields.Any(
                Function(item) _
                    item.MappedMelriBexField IsNot Nothing AndAlso
                    item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Legal_Subdivision_ID) _
            Then
            hasSubdivisionIdField = True
        End If

        ' Assignments in this loop only ever set flags in result to True; none is reset to False.
        Dim result As New IterateMappedFieldsResults()
        ' Holds the text of a 602 column when it comes before the 601 column, so the 601 branch
        ' can apply it afterward. It stays Nothing when no 602 column has been seen yet.
        Dim pendingRecordTime As String = Nothing
        ' A mapping is used only if it has a non-blank FieldName, a target field and a nonzero
        ' field code. Mappings run in ascending FieldIndex, which is the order the 601/602 and
        ' subdivision-code logic below depends on.
        For Each field In _wizardData.MappedFieldSettings.MappedFields.Where(
                 Function(item) Not String.IsNullOrWhiteSpace(item.FieldName) AndAlso
                                item.MappedMelriBexField IsNot Nothing AndAlso
                                item.MappedMelriBexField.Field <> 0).OrderBy(
                Function(res) res.FieldIndex)

            ' lineParts must have an element at every FieldIndex used. The value is trimmed once
            ' here, so every later check sees trimmed text.
            Dim fieldValue = lineParts(field.FieldIndex).Trim()

            ' With a city ID column mapped, a blank value counts as one missing city. A numeric
            ' value above zero that DoesCityIdExist rejects is listed once in
            ' LegalsWithInvalidCities. Non-numeric text and values of zero or less are neither
            ' counted nor listed. For example, "0" and "abc" are ignored, while an unknown "12" is
            ' added.
            If hasCityIdField AndAlso field.MappedMelriBexField.Field = 36 Then
                If String.IsNullOrWhiteSpace(fieldValue) Then
                    document.LegalsWithMissingCities += 1
                Else
                    If IsNumeric(fieldValue) Then
                        If CDbl(fieldValue) > 0 Then
                            If Not _legalsDal.Value.DoesCityIdExist(CInt(fieldValue)) Then
                                If Not document.LegalsWithInvalidCities.Contains(fieldValue) Then
                                    document.LegalsWithInvalidCities.Add(fieldValue)
                                End If
                            End If
                        End If
                    End If
                End If
            ElseIf hasCityNameField AndAlso field.MappedMelriBexField.Field = 37 AndAlso
                (args.Legal Is Nothing OrElse Not args.Legal.CityId.HasValue OrElse args.Legal.CityId.Value = 0) Then
                ' The name lookup runs only while args.Legal has no nonzero CityId. A blank name
                ' adds to the same missing counter as a blank ID, so one line can add two when
                ' both columns are blank and no CityId has been set. Names GetCityId cannot
                ' resolve are listed once.
                If String.IsNullOrWhiteSpace(fieldValue) Then
                    document.LegalsWithMissingCities += 1
                Else
                    Dim cityID = _legalsDal.Value.GetCityId(fieldValue)
                    If Not cityID.HasValue Then
                        If Not document.LegalsWithInvalidCities.Contains(fieldValue) Then
                            document.LegalsWithInvalidCities.Add(fieldValue)
                        End If
                    End If
                End If
            End If

            ' Follows the same rules as the city ID check, applied to field code 38 and the
            ' subdivision lists and counter.
            If hasSubdivisionIdField AndAlso field.MappedMelriBexField.Field = 38 Then
                If String.IsNullOrWhiteSpace(fieldValue) Then
                    document.LegalsWithMissingSubdivisions += 1
                Else
                    If IsNumeric(fieldValue) Then
                        If CInt(fieldValue) > 0 Then
                            If Not _legalsDal.Value.DoesSubdivisionIdExist(CInt(fieldValue)) Then
                                If Not document.LegalsWithInvalidSubdivisions.Contains(fieldValue) Then
                                    document.LegalsWithInvalidSubdivisions.Add(fieldValue)
                                End If
                            End If
                        End If
                    End If
                End If
            ElseIf hasSubdivisionNameField AndAlso field.MappedMelriBexField.Field = 13 AndAlso
                (args.Legal Is Nothing OrElse Not args.Legal.SubdivisionId.HasValue OrElse args.Legal.SubdivisionId.Value = 0) Then
                ' Runs only while args.Legal has no nonzero SubdivisionId. A blank name counts as
                ' missing; a name GetSubdivisionId cannot resolve is listed once.
                If String.IsNullOrWhiteSpace(fieldValue) Then
                    document.LegalsWithMissingSubdivisions += 1
                Else
                    Dim subdivisionID = _legalsDal.Value.GetSubdivisionId(fieldValue, False)
                    If Not subdivisionID.HasValue Then
                        If Not document.LegalsWithInvalidSubdivisions.Contains(fieldValue) Then
                            document.LegalsWithInvalidSubdivisions.Add(fieldValue)
                        End If
                    End If
                End If
            ElseIf hasSubdivisionCodeField AndAlso field.MappedMelriBexField.Field = 39 AndAlso
                (args.Legal Is Nothing OrElse Not args.Legal.SubdivisionId.HasValue OrElse args.Legal.SubdivisionId.Value = 0) Then
                ' For the code column, "0" counts as missing in the same way as blank. A code that
                ' resolves writes its ID into args.Legal.SubdivisionId. The combination check
                ' below then reads that ID, and later subdivision name or code columns on the same
                ' line skip their lookups because an ID is now present.
                If String.IsNullOrWhiteSpace(fieldValue) OrElse fieldValue.Trim().Equals("0") Then
                    document.LegalsWithMissingSubdivisions += 1
                Else
                    Dim subdivisionId = _legalsDal.Value.GetSubdivisionIdByCode(fieldValue)
                    If Not subdivisionId.HasValue Then
                        If Not document.LegalsWithInvalidSubdivisions.Contains(fieldValue) Then
                            document.LegalsWithInvalidSubdivisions.Add(fieldValue)
                        End If
                    ElseIf args.Legal IsNot Nothing Then
                        args.Legal.SubdivisionId = subdivisionId.Value
                    End If
                End If
            End If

            ' The check runs only with CityAndSubdivision indexing, only when args.Legal holds
            ' both IDs above zero, and only while one of the five city/subdivision columns is
            ' being processed. It therefore fires once both IDs are known, whichever of those
            ' columns comes last.
            If _wizardData.SharedSettingsPage1.LegalIndexing =
                LegalIndexingOptions.CityAndSubdivision AndAlso
                args.Legal IsNot Nothing AndAlso args.Legal.CityId.HasValue AndAlso args.Legal.CityId > 0 AndAlso
                args.Legal.SubdivisionId.HasValue AndAlso args.Legal.SubdivisionId > 0 AndAlso
                (field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Legal_Subdivision_ID OrElse
                 field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Legal_City_Id OrElse
                 field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Legal_City_Name OrElse
                 field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Legal_Subdivision_Name OrElse
                 field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Legal_Subdivision_Code) Then

                ' CitySubdivisionValidityChecked is set only when a pair is invalid. An invalid
                ' pair is therefore added once per legal, while a valid pair is tested again on
                ' each qualifying column. For example, city 5 with subdivision 9 judged invalid is
                ' added on the first qualifying column, and later columns skip it.
                If Not _legalsDal.Value.IsCitySubdivisionValid(args.Legal.SubdivisionId.Value, args.Legal.CityId.Value) AndAlso
                    Not args.Legal.CitySubdivisionValidityChecked Then

                    document.LegalsWithInvalidCitySubdivisionCombinations.Add(New InvalidCitySubdivisionCombination() _
                    With {
                        .City = args.Legal.CityId.Value,
                        .Subdivision = args.Legal.SubdivisionId.Value})

                    args.Legal.CitySubdivisionValidityChecked = True
                    args.Legal.HasInvalidCitySubdivisionCombination = True
                End If
            End If

            ' Length limits apply only to varchar targets whose MaxLength is numeric; values for
            ' other types pass through unchanged.
            If field.MappedMelriBexField.DataType IsNot Nothing AndAlso
                field.MappedMelriBexField.DataType.Equals("varchar", StringComparison.OrdinalIgnoreCase) AndAlso
                IsNumeric(field.MappedMelriBexField.MaxLength) Then

                ' The wizard-level Notes are appended on a new line after the column value.
                ' TrimStart then removes the leading line break left when the column value was
                ' blank, so "" plus Notes "X" becomes "X". The combined text is then subject to
                ' the length limit below.
                If field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Document_Notes AndAlso
                    Not String.IsNullOrWhiteSpace(_wizardData.SharedSettingsPage1.Notes) Then
                    fieldValue = $"{fieldValue}{Environment.NewLine}{_wizardData.SharedSettingsPage1.Notes.Trim()}"
                    fieldValue = fieldValue.TrimStart(Environment.NewLine.ToCharArray())
                End If

                ' A value longer than MaxLength is cut to MaxLength characters; with MaxLength 10,
                ' "abcdefghijkl" becomes "abcdefghij". A Party_Note that contains a comma is left
                ' whole even when too long.
                If fieldValue.Length > CInt(field.MappedMelriBexField.MaxLength) Then
                    If field.MappedMelriBexField.Field <> DataIntegrationWizardMelriBexFields.Party_Note Then
                        fieldValue = fieldValue.Substring(0, CInt(field.MappedMelriBexField.MaxLength))
                    Else
                        If Not fieldValue.Contains(",") Then
                            fieldValue = fieldValue.Substring(0, CInt(field.MappedMelriBexField.MaxLength))
                        End If
                    End If
                End If
            End If

            ' Party_Note values lose leading and trailing double quotes. This happens after the
            ' length cut, so the final text can be shorter than MaxLength.
            If field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Party_Note Then
                fieldValue = fieldValue.TrimStart(
                                New Char() {""""c, String.Empty}).TrimEnd(
                                                                New Char() {""""c, String.Empty})
            End If

            ' Township and range values are left-padded with zeros when the minimum digit count is
            ' above zero. With a minimum of 3, "5" becomes "005". PadLeft never shortens, so
            ' longer values stay as they are.
            If field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Legal_Township AndAlso _
                MinimumTownshipDigits > 0 AndAlso Not String.IsNullOrWhiteSpace(fieldValue) Then
                fieldValue = fieldValue.PadLeft(MinimumTownshipDigits, "0"c)
            End If

            If field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Legal_Range AndAlso _
                MinimumRangeDigits > 0 AndAlso Not String.IsNullOrWhiteSpace(fieldValue) Then
                fieldValue = fieldValue.PadLeft(MinimumRangeDigits, "0"c)
            End If

            ' Section values are always padded to at least two characters, so "7" becomes "07".
            If field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Legal_Section AndAlso
                Not String.IsNullOrWhiteSpace(fieldValue) Then
                fieldValue = fieldValue.PadLeft(2, "0"c)
            End If

            ' Leading zeros are removed, so "0042" becomes "42" and "000" becomes empty.
            If field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Legal_Description_Id Then
                fieldValue = fieldValue.TrimStart("0"c)
            End If

            ' The path is kept on the document and the value is cleared, so it reaches no entity
            ' setter and sets no flag below.
            If field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Document_Mapped_Image_Path _
                Then
                document.MappedImagePath = fieldValue
                fieldValue = String.Empty
            End If

            ' The whole address text is handed to _ParsePartyAddress together with the grantor's
            ' address and party from args. The value is then cleared so the type-based flag logic
            ' below treats it as empty.
            If field.MappedMelriBexField.Field = 903 AndAlso Not String.IsNullOrWhiteSpace(fieldValue) Then
                _ParsePartyAddress(field,
                                   fieldValue,
                                   document,
                                   results,
                                   args.GrantorAddress,
                                   args.Grantor,
                                   result.ShouldAddGrantorAddress,
                                   "Grantor")
                fieldValue = String.Empty
            End If

            ' Handled the same way as field 903, but with the grantee's address, party and flag.
            If field.MappedMelriBexField.Field = 906 AndAlso Not String.IsNullOrWhiteSpace(fieldValue) Then
                _ParsePartyAddress(field,
                                   fieldValue,
                                   document,
                                   results,
                                   args.GranteeAddress,
                                   args.Grantee,
                                   result.ShouldAddGranteeAddress,
                                   "Grantee")
                fieldValue = String.Empty
            End If

            ' The return-to address text is parsed into args.Document and then cleared, for the
            ' same reason as the party addresses.
            If field.MappedMelriBexField.Field = 409 AndAlso Not String.IsNullOrWhiteSpace(fieldValue) Then
                _ParseDocumentReturnToAddress(field, fieldValue, args.Document, results)
                fieldValue = String.Empty
            End If

            ' Unless the wizard was told there is no date column, text that is not a date is
            ' replaced by _GetRecordDate(). A date whose hour and minute are both zero gets the
            ' default record time instead; for example, 00:00 becomes 14:30:00 when that is the
            ' default. The new value is text in the current culture's format.
            If field.MappedMelriBexField.Field = _
                DataIntegrationWizardMelriBexFields.Document_Document_Date AndAlso
                Not IsDate(fieldValue) AndAlso
                _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.IDoNotHaveADateColumn Then
                fieldValue = _GetRecordDate().ToString()
            ElseIf field.MappedMelriBexField.Field = _
                DataIntegrationWizardMelriBexFields.Document_Document_Date AndAlso
                IsDate(fieldValue) AndAlso CDate(fieldValue).Hour = 0 AndAlso CDate(fieldValue).Minute = 0 _
                AndAlso
                _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.IDoNotHaveADateColumn Then
                Dim fieldDate = CDate(fieldValue)
                fieldValue =
                    New Date(
                        fieldDate.Year,
                        fieldDate.Month,
                        fieldDate.Day,
                        _wizardData.SharedSettingsPage1.DefaultRecordTime.Hour,
                        _wizardData.SharedSettingsPage1.DefaultRecordTime.Minute,
                        _wizardData.SharedSettingsPage1.DefaultRecordTime.Second,
                        _wizardData.SharedSettingsPage1.DefaultRecordTime.Millisecond).ToString()
            End If

            ' A blank 602 value becomes the default record time as text. The 602 branch below
            ' therefore always has a time to apply.
            If field.MappedMelriBexField.Field = 602 _
                AndAlso
                String.IsNullOrWhiteSpace(
                    fieldValue) Then
                fieldValue = _wizardData.SharedSettingsPage1.DefaultRecordTime.ToLongTimeString()
            End If

            ' Recording date text that is not a date becomes the current moment under the
            ' CurrentDate option, and empty under any other option.
            If field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Document_Recording_Date _
                AndAlso Not IsDate(fieldValue) Then
                Select Case _wizardData.SharedSettingsPage1.DefaultDocumentDateOption
                    Case DocumentDateDefaultOptions.CurrentDate
                        fieldValue = Now.ToString()
                    Case Else
                        fieldValue = String.Empty
                End Select
            End If

            ' For field codes 802 and 803, "0" is treated as no value.
            If field.MappedMelriBexField.Field = 802 AndAlso fieldValue.Trim() = "0" Then
                fieldValue = String.Empty
            End If

            If field.MappedMelriBexField.Field = 803 AndAlso fieldValue.Trim() = "0" Then
                fieldValue = String.Empty
            End If

            ' Only f, female, m and male are accepted, in any case. Anything else, including a
            ' blank value, is reported in results.InvalidFields under the document number and then
            ' cleared. Accepted short forms are expanded, so "F" becomes "female".
            If field.MappedMelriBexField.Field = 1107 OrElse
                field.MappedMelriBexField.Field = 1205 Then
                If Not fieldValue.Equals("f", StringComparison.OrdinalIgnoreCase) AndAlso
                    Not fieldValue.Equals("female", StringComparison.OrdinalIgnoreCase) AndAlso
                    Not fieldValue.Equals("m", StringComparison.OrdinalIgnoreCase) AndAlso
                    Not fieldValue.Equals("male", StringComparison.OrdinalIgnoreCase) Then
                    results.InvalidFields.Add(New DataIntegrationWizardInvalidField() With {
                                                  .MelriBexField = field.MappedMelriBexField.Field,
                                                  .Identifier = document.DocumentNumber,
                                                  .FieldValue = fieldValue,
                                                  .DataType = field.MappedMelriBexField.DataType})
                    fieldValue = String.Empty
                End If

                If fieldValue.Trim().Equals("f", StringComparison.OrdinalIgnoreCase) Then
                    fieldValue = "female"
                ElseIf fieldValue.Trim.Equals("m", StringComparison.OrdinalIgnoreCase) Then
                    fieldValue = "male"
                End If
            End If

            ' _GetObjectType decides which entity the field belongs to. Nothing means no entity
            ' type; such fields are handled in the Else branch at the end.
            Dim fieldType = _GetObjectType(field)
            If fieldType IsNot Nothing Then
                ' The related document is looked up by number within the wizard's department. When
                ' found, its ID goes onto args.RelatedDoc and the text is cleared;
                ' ShouldAddRelated still becomes True below through RelatedDocumentId. When not
                ' found, the number is listed as missing and the text is kept.
                If field.MappedMelriBexField.Field = 801 _
                    AndAlso Not String.IsNullOrWhiteSpace(fieldValue) Then
                    Dim relatedDoc = _documentDal.Value.GetDocument(fieldValue,
                                                                  _wizardData.SharedSettingsPage1.
                                                                             DepartmentId)
                    If relatedDoc IsNot Nothing Then
                        args.RelatedDoc.RelatedDocumentId = relatedDoc.DocumentId
                        fieldValue = String.Empty
                    Else
                        document.MissingRelatedDocNumbers.Add(fieldValue)
                    End If
                End If

                ' DateRecorded is set here directly, not through _SetPropertyValue. Text that does
                ' not parse falls back to the DefaultRecordDate day at midnight.
                If field.MappedMelriBexField.Field = 601 Then
                    If args.Document IsNot Nothing Then
                        Dim dateRecordedValue As Date

                        Dim isDateValid = Date.TryParse(fieldValue, dateRecordedValue)

                        If isDateValid Then
                            args.Document.DateRecorded = dateRecordedValue
                        Else
                            args.Document.DateRecorded = New Date(_wizardData.SharedSettingsPage1.DefaultRecordDate.Value.Year, _wizardData.SharedSettingsPage1.DefaultRecordDate.Value.Month, _wizardData.SharedSettingsPage1.DefaultRecordDate.Value.Day)
                        End If

                        ' The time of day depends on the 602 column. With no 602 column mapped,
                        ' the default record time is used. If a 602 column came earlier, its held
                        ' text is applied. If it comes later, its own branch applies the time
                        ' then.
                        If _wizardData.MappedFieldSettings.MappedFields.Any(Function(f) f.MappedMelriBexField IsNot Nothing AndAlso f.MappedMelriBexField.Field = 602) = False Then
                            args.Document.DateRecorded = New Date(args.Document.DateRecorded.Value.Year, args.Document.DateRecorded.Value.Month, args.Document.DateRecorded.Value.Day, _wizardData.SharedSettingsPage1.DefaultRecordTime.Hour, _wizardData.SharedSettingsPage1.DefaultRecordTime.Minute, _wizardData.SharedSettingsPage1.DefaultRecordTime.Second, _wizardData.SharedSettingsPage1.DefaultRecordTime.Millisecond)
                        ElseIf pendingRecordTime IsNot Nothing Then
                            _SetRecordTime(args.Document, pendingRecordTime)
                        End If
                    End If
                ElseIf field.MappedMelriBexField.Field = 602 Then
                    ' The time column only changes DateRecorded once it has a value; it is also
                    ' held for a 601 column that comes later to apply.
                    pendingRecordTime = fieldValue
                    If args.Document IsNot Nothing AndAlso args.Document.DateRecorded.HasValue Then
                        _SetRecordTime(args.Document, fieldValue)
                    End If
                Else
                    ' All other typed fields are written by _SetPropertyValue, which also gets the
                    ' name and code flags computed at the top.
                    _SetPropertyValue(args, field, fieldValue, fieldType, results, document, isValidating, hasCityNameField, hasSubdivisionNameField, hasSubdivisionCodeField)
                End If

                ' Only the first matching branch sets a flag. Each needs the final value to be
                ' non-blank, so values cleared above (addresses, image path, found related
                ' document) set nothing here except through the related-document ID test.
                If fieldType Is GetType(PartyEntity) AndAlso Not String.IsNullOrWhiteSpace(fieldValue) Then
                    If field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.FullNameGrantee Then
                        result.ShouldAddGrantee = True
                    ElseIf field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.FullNameGrantor Then
                        result.ShouldAddGrantor = True
                    End If
                ElseIf fieldType Is GetType(BirthAndDeathEntity) AndAlso Not String.IsNullOrWhiteSpace(fieldValue) Then
                    ' Birth or death is chosen by whether the field's enum name contains "birth".
                    ' Every other field of this type counts as a death.
                    If field.MappedMelriBexField.Field.ToString().ToLower().Contains("birth") Then
                        args.BirthDeathEntity.RecordType = "Birth"
                        result.ShouldAddBirth = True
                    Else
                        args.BirthDeathEntity.RecordType = "Death"
                        result.ShouldAddDeath = True
                    End If
                ElseIf fieldType Is GetType(DataIntegrationWizard.Legal) AndAlso Not String.IsNullOrWhiteSpace(fieldValue) Then
                    result.ShouldAddLegal = True
                ElseIf fieldType Is GetType(Pt55Entity) AndAlso Not String.IsNullOrWhiteSpace(fieldValue) AndAlso fieldValue.Trim() <> "0" Then
                    result.ShouldAddPT55 = True
                ElseIf fieldType Is GetType(AssessorNumberEntity) AndAlso Not String.IsNullOrWhiteSpace(fieldValue) Then
                    result.ShouldAddAssessorNumber = True
                ElseIf fieldType Is GetType(PartyAddressEntity) AndAlso Not String.IsNullOrWhiteSpace(fieldValue) AndAlso field.MappedMelriBexField.Field.ToString().ToLower().Contains("grantoraddress") Then
                    result.ShouldAddGrantorAddress = True
                ElseIf fieldType Is GetType(PartyAddressEntity) AndAlso Not String.IsNullOrWhiteSpace(fieldValue) AndAlso field.MappedMelriBexField.Field.ToString().ToLower().Contains("granteeaddress") Then
                    result.ShouldAddGranteeAddress = True
                ElseIf fieldType Is GetType(RelatedDocumentEntity) AndAlso (Not String.IsNullOrWhiteSpace(fieldValue) OrElse args.RelatedDoc.RelatedDocumentId > 0) Then
                    result.ShouldAddRelated = True
                ElseIf Not String.IsNullOrWhiteSpace(fieldValue) AndAlso (field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Legal_Quarter_Section OrElse field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Legal_Sixteenth_Section) Then
                    result.ShouldAddLegal = True
                ElseIf fieldType Is GetType(DocumentEntity) AndAlso
                        (_wizardData.Step2Choice = 3 OrElse _wizardData.Step2Choice = 3) AndAlso
                        (field.MappedMelriBexField.Field <> 600 AndAlso field.MappedMelriBexField.Field <> DataIntegrationWizardMelriBexFields.DOCUMENTDB_Document_Date) AndAlso
                        Not String.IsNullOrWhiteSpace(fieldValue) Then
                    ' Requires Step2Choice 3, a non-blank value, and a field other than 600 and
                    ' DOCUMENTDB_Document_Date.
                    result.ShouldUpdateDocument = True
                End If
            Else
                ' Fields with no entity type are written straight onto args. args.Legal is created
                ' first so the assignments below always have a target.
                If args.Legal Is Nothing Then
                    args.Legal = New DataIntegrationWizard.Legal
                End If

                ' A numeric sort order is copied to the legal, grantor and grantee. A missing
                ' grantor or grantee is created first with PartyType 1 or 2, so all three share
                ' one sort order.
                If IsNumeric(fieldValue) AndAlso field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Index_Sort_Order Then
                    If args.Grantor Is Nothing Then
                        args.Grantor = New PartyEntity
                        args.Grantor.PartyType = 1
                    End If

                    If args.Grantee Is Nothing Then
                        args.Grantee = New PartyEntity
                        args.Grantee.PartyType = 2
                    End If

                    args.Legal.SortOrder = CInt(fieldValue)
                    args.Grantor.SortOrder = CInt(fieldValue)
                    args.Grantee.SortOrder = CInt(fieldValue)
                ElseIf Not String.IsNullOrWhiteSpace(fieldValue) AndAlso field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Legal_Quarter_Section Then
                    args.Legal.QuarterSection = fieldValue
                ElseIf Not String.IsNullOrWhiteSpace(fieldValue) AndAlso field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Legal_Sixteenth_Section Then
                    args.Legal.SixteenthSection = fieldValue
                End If
            End If
        Next

        ' Entity values are left in args; only the flags are returned.
        Return result
    End Function

    ''' <summary>
    ''' Keeps the date of DateRecorded and sets its time from the text, or from the default record
    ''' time when the text is not a time.
    ''' </summary>
    Private Sub _SetRecordTime(document As DocumentEntity, timeText As String)
        Dim timeValue As DateTime
        If Not DateTime.TryParse(timeText, timeValue) Then timeValue = _wizardData.SharedSettingsPage1.DefaultRecordTime
        ' DateRecorded must already have a value, and both callers make sure of that first. Only
        ' the time parts of the parsed text are used. For example, "9:15 PM" keeps the stored day
        ' and sets 21:15:00.000.
        document.DateRecorded = New DateTime(document.DateRecorded.Value.Year, document.DateRecorded.Value.Month, document.DateRecorded.Value.Day, timeValue.Hour, timeValue.Minute, timeValue.Second, timeValue.Millisecond)
    End Sub

End Class
