' Maps the values of one import-file line onto entity objects and validates those values before
' they are stored. _SetPropertyValue sends each mapped value to a branch chosen by its target
' table name. Each branch creates the needed object on args the first time, resolves city,
' subdivision and instrument ids through the DAL, and records instrument problems in results and
' on the document. _SetPropertyValueFromString writes the value by reflection, converting it
' according to the field's DataType text. _ValidateDataFieldValues is separate and sets nothing:
' it scans a whole line and only records truncated, invalid and future-dated values in results.
Imports BrateNo.Common
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.DataIntegrationWizardInvalidInstrumentOptions
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.DataAccess.DAL
Imports System.Data.SqlTypes
Imports System.Text

Partial Public Class DataIntegrationProcessor


  ''' <summary>
  ''' Routes one mapped field value to the object for its target table. The table name is compared
  ''' without regard to case, and a name matching no branch is ignored. propertyInfo is looked up on
  ''' the caller-supplied objectType, so that type must be the type of the object the chosen branch
  ''' writes to, or the reflection set fails. results and document collect instrument outcomes
  ''' across calls. When isValidating is True, the only database write (adding an instrument) is
  ''' skipped.
  ''' </summary>
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresIntegrationTest)>
  Private Sub _SetPropertyValue(args As IterateMappedFieldArgs, mappedField As DataIntegrationWizardMappedField, fieldValue As String, objectType As Type, ByRef results As DataIntegrationWorkerReadFileResults, ByRef document As DataIntegrationWizardDocument, isValidating As Boolean, cityNameMapped As Boolean, subdivisionNameMapped As Boolean, subdivisionCodeMapped As Boolean)

    Dim propertyInfo As Reflection.PropertyInfo = objectType.GetProperty(mappedField.MappedMelriBexField.PropertyFieldName)
    If mappedField.MappedMelriBexField.TableName.Equals("documents", StringComparison.OrdinalIgnoreCase) Then
      _SetPropertyValueFromString(args.Document, mappedField, fieldValue, propertyInfo)
    ElseIf mappedField.MappedMelriBexField.TableName.Equals("docinstruments", StringComparison.OrdinalIgnoreCase) Then
      ' The InstrumentId field is the only docinstruments field that gets a lookup; every other
      ' field in that table goes through the generic setter at the end of this branch.
      If mappedField.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.InstrumentId Then
        If Not String.IsNullOrWhiteSpace(fieldValue) AndAlso IsNumeric(fieldValue) Then
          ' A numeric value is treated as an existing instrument id. When the lookup finds it, the
          ' instrument is valid and the raw value is kept as both the mapped and the final
          ' instrument.
          Dim inst As InstrumentEntity = _instrumentDal.Value.GetInstrumentEntity(CInt(fieldValue), False)
          If inst IsNot Nothing Then
            args.DocInstrument.InstrumentId = inst.InstrumentId
            document.HasValidInstrument = True
            document.MappedInstrument = fieldValue
            document.FinalInstrument = fieldValue
          Else
            ' Unknown id: UseDefaultAndLog puts the default instrument from settings page 1 on the
            ' record and shows its name as final. Any other option leaves the id unchanged and
            ' shows the raw value.
            If _wizardData.SharedSettingsPage2.InvalidMappedInstrumentOption = DataIntegrationWizardInvalidInstrumentOptions.UseDefaultAndLog Then
              args.DocInstrument.InstrumentId = _wizardData.SharedSettingsPage1.InstrumentId
              document.HasValidInstrument = False
              document.MappedInstrument = fieldValue
              document.FinalInstrument = _wizardData.SharedSettingsPage1.InstrumentName
            Else
              document.HasValidInstrument = False
              document.MappedInstrument = fieldValue
              document.FinalInstrument = fieldValue
            End If
          End If
        Else
          ' Blank or non-numeric value. Under UseDefaultAndLog the default is applied, and the
          ' instrument counts as valid only when the value was blank.
          If _wizardData.SharedSettingsPage2.InvalidMappedInstrumentOption = DataIntegrationWizardInvalidInstrumentOptions.UseDefaultAndLog Then
            args.DocInstrument.InstrumentId = _wizardData.SharedSettingsPage1.InstrumentId
            document.HasValidInstrument = String.IsNullOrWhiteSpace(fieldValue)
            document.MappedInstrument = fieldValue
            document.FinalInstrument = _wizardData.SharedSettingsPage1.InstrumentName
          Else
            ' Under the other options a blank value changes nothing on the document, so
            ' HasValidInstrument keeps whatever it already held.
            If Not String.IsNullOrWhiteSpace(fieldValue) Then
              document.HasValidInstrument = False
              document.MappedInstrument = fieldValue
              document.FinalInstrument = fieldValue
            End If
          End If
        End If
        If (Not document.HasValidInstrument) Then
          ' Each invalid value is listed once, and blank values are never listed. For example,
          ' "ABC" seen on three lines adds a single entry.
          If Not results.InvalidInstruments.Contains(fieldValue) AndAlso Not String.IsNullOrWhiteSpace(fieldValue) Then
            results.InvalidInstruments.Add(fieldValue)
          End If
        End If
      Else
        _SetPropertyValueFromString(args.DocInstrument, mappedField, fieldValue, propertyInfo)
      End If

    ElseIf mappedField.MappedMelriBexField.TableName.Equals("legals", StringComparison.OrdinalIgnoreCase) Then
      If args.Legal Is Nothing Then
        args.Legal = New Legal()
      End If
      ' The city lookup runs only while CityId is unset or 0. The first name that resolves wins,
      ' and a name not found leaves CityId unset.
      If cityNameMapped AndAlso mappedField.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CityName Then
        If Not args.Legal.CityId.HasValue OrElse args.Legal.CityId.Value = 0 Then
          If Not String.IsNullOrWhiteSpace(fieldValue) Then
            Dim mayHaveValue As Integer? = _legalsDal.Value.GetCityId(fieldValue)
            If mayHaveValue.HasValue Then
              args.Legal.CityId = mayHaveValue.Value
            End If
          End If
        End If
      End If
      If subdivisionNameMapped AndAlso mappedField.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.SubdivisionName Then
        ' SubdivisionId is resolved either by name or by code, again only while it is unset or 0,
        ' so whichever mapped column resolves first sets it.
        If Not args.Legal.SubdivisionId.HasValue OrElse args.Legal.SubdivisionId.Value = 0 Then
          If Not String.IsNullOrWhiteSpace(fieldValue) Then
            Dim mayHaveValue As Integer? = _legalsDal.Value.GetSubdivisionId(fieldValue, False)
            If mayHaveValue.HasValue Then
              args.Legal.SubdivisionId = mayHaveValue.Value
            End If
          End If
        End If
      ElseIf subdivisionCodeMapped AndAlso mappedField.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.SubdivisionCode Then
        If Not args.Legal.SubdivisionId.HasValue OrElse args.Legal.SubdivisionId.Value = 0 Then
          If Not String.IsNullOrWhiteSpace(fieldValue) Then
            Dim subdivisionId As Integer? = _legalsDal.Value.GetSubdivisionIdByCode(fieldValue)
            If subdivisionId.HasValue Then
              args.Legal.SubdivisionId = subdivisionId.Value
            End If
          End If
        End If
      End If
      ' The lookups above only fill ids. The raw value is still written to its own Legal property
      ' afterwards.
      _SetPropertyValueFromString(args.Legal, mappedField, fieldValue, propertyInfo)
      ' MappedSubdivision keeps the source text whether the column was mapped to the subdivision
      ' name or to the id.
      If propertyInfo.Name.Equals(NameOf(Legal.SubdivisionName), StringComparison.OrdinalIgnoreCase) OrElse propertyInfo.Name.Equals(NameOf(Legal.SubdivisionId), StringComparison.OrdinalIgnoreCase) Then
        args.Legal.MappedSubdivision = fieldValue
      End If

    ElseIf mappedField.MappedMelriBexField.TableName.Equals("parties", StringComparison.OrdinalIgnoreCase) Then
      ' Only the two full-name fields are handled in the parties table, and any other parties
      ' field is ignored. Each party object is created once with its PartyType set, and later
      ' fields add to the same object.
      If mappedField.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.FullNameGrantor Then
        If args.Grantor Is Nothing Then
          args.Grantor = New PartyEntity With {.PartyType = 1}
        End If
        _SetPropertyValueFromString(args.Grantor, mappedField, fieldValue, propertyInfo)

      ElseIf mappedField.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.FullNameGrantee Then
        If args.Grantee Is Nothing Then
          args.Grantee = New PartyEntity With {.PartyType = 2}
        End If
        _SetPropertyValueFromString(args.Grantee, mappedField, fieldValue, propertyInfo)

      End If

    ElseIf mappedField.MappedMelriBexField.TableName.Equals("partyaddresses", StringComparison.OrdinalIgnoreCase) Then
      ' Any field whose enum name contains "grantor" goes to the grantor address. Every other
      ' partyaddresses field goes to the grantee address.
      If mappedField.MappedMelriBexField.Field.ToString.ToLower.Contains("grantor") Then
        If args.GrantorAddress Is Nothing Then
          args.GrantorAddress = New PartyAddressEntity
        End If
        ' The first AddressLine1 value is assigned directly, in capitals when AllCaps is on. Once
        ' the line is filled, later values go through the generic setter, which may append or
        ' overwrite depending on the field's settings.
        If mappedField.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.AddressLine1Grantor AndAlso String.IsNullOrWhiteSpace(args.GrantorAddress.AddressLine1) Then
          args.GrantorAddress.AddressLine1 = If(_wizardData.SharedSettingsPage1.AllCaps, fieldValue.ToUpper, fieldValue)
        Else
          _SetPropertyValueFromString(args.GrantorAddress, mappedField, fieldValue, propertyInfo)
        End If
      Else
        If args.GranteeAddress Is Nothing Then
          args.GranteeAddress = New PartyAddressEntity
        End If
        If mappedField.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.AddressLine1Grantee AndAlso String.IsNullOrWhiteSpace(args.GranteeAddress.AddressLine1) Then
          args.GranteeAddress.AddressLine1 = If(_wizardData.SharedSettingsPage1.AllCaps, fieldValue.ToUpper, fieldValue)
        Else
          _SetPropertyValueFromString(args.GranteeAddress, mappedField, fieldValue, propertyInfo)
        End If
      End If

    ElseIf mappedField.MappedMelriBexField.TableName.Equals("cities", StringComparison.OrdinalIgnoreCase) Then
      ' Blank city values are ignored. A non-blank value sets both the Legal's city name and the
      ' document's MappedCity, in capitals when AllCaps is on.
      If Not String.IsNullOrWhiteSpace(fieldValue) Then
        If args.Legal Is Nothing Then
          args.Legal = New Legal()
        End If
        args.Legal.CityName = If(_wizardData.SharedSettingsPage1.AllCaps, fieldValue.ToUpper, fieldValue)
        document.MappedCity = If(_wizardData.SharedSettingsPage1.AllCaps, fieldValue.ToUpper, fieldValue)
      End If

    ElseIf mappedField.MappedMelriBexField.TableName.Equals("subdivisions", StringComparison.OrdinalIgnoreCase) Then
      If Not String.IsNullOrWhiteSpace(fieldValue) Then
        If args.Legal Is Nothing Then
          args.Legal = New Legal()
        End If
        args.Legal.SubdivisionName = If(_wizardData.SharedSettingsPage1.AllCaps, fieldValue.ToUpper, fieldValue)
        ' The document keeps the subdivision in its original case, even when AllCaps capitalises
        ' the Legal's name.
        document.MappedSubdivision = fieldValue
      End If

    ElseIf mappedField.MappedMelriBexField.TableName.Equals("assessorNumbers", StringComparison.OrdinalIgnoreCase) Then
      If Not String.IsNullOrWhiteSpace(fieldValue) Then
        If args.AssessorNumber Is Nothing Then
          args.AssessorNumber = New AssessorNumberEntity()
        End If
        ' Stored as given, with no AllCaps handling. A later non-blank value overwrites an earlier
        ' one.
        args.AssessorNumber.AssessorNumber1 = fieldValue
      End If

    ElseIf mappedField.MappedMelriBexField.TableName.Equals("relateddocs", StringComparison.OrdinalIgnoreCase) Then
      If args.RelatedDoc Is Nothing Then
        args.RelatedDoc = New RelatedDocumentEntity()
      End If
      _SetPropertyValueFromString(args.RelatedDoc, mappedField, fieldValue, propertyInfo)

    ElseIf mappedField.MappedMelriBexField.TableName.Equals("birthanddeath", StringComparison.OrdinalIgnoreCase) Then
      If args.BirthDeathEntity Is Nothing Then
        args.BirthDeathEntity = New BirthAndDeathEntity()
      End If
      _SetPropertyValueFromString(args.BirthDeathEntity, mappedField, fieldValue, propertyInfo)

    ElseIf mappedField.MappedMelriBexField.TableName.Equals("pt55", StringComparison.OrdinalIgnoreCase) Then
      If args.PT55Entity Is Nothing Then
        args.PT55Entity = New Pt55Entity()
      End If
      _SetPropertyValueFromString(args.PT55Entity, mappedField, fieldValue, propertyInfo)

    ElseIf mappedField.MappedMelriBexField.TableName.Equals("instruments", StringComparison.OrdinalIgnoreCase) Then
      If args.DocInstrument Is Nothing Then
        args.DocInstrument = New DocumentInstrumentEntity()
      End If
      Dim mayHaveValue As Integer? = Nothing
      ' The instrument is resolved by name or by code. A blank value, or any other instruments
      ' field, leaves mayHaveValue empty, and the instrument stays unchanged.
      If Not String.IsNullOrWhiteSpace(fieldValue) AndAlso mappedField.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.InstrumentName Then
        mayHaveValue = _instrumentDal.Value.GetInstrumentId(fieldValue)
      ElseIf Not String.IsNullOrWhiteSpace(fieldValue) AndAlso mappedField.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.InstrumentCode Then
        mayHaveValue = _instrumentDal.Value.GetInstrumentIdByCode(fieldValue)
      End If
      ' A resolved instrument sets the id and the display values but does not touch
      ' HasValidInstrument.
      If mayHaveValue.HasValue Then
        args.DocInstrument.InstrumentId = mayHaveValue.Value
        document.MappedInstrument = fieldValue
        document.FinalInstrument = fieldValue
      Else
        If Not String.IsNullOrWhiteSpace(fieldValue) Then
          document.HasValidInstrument = False
          document.MappedInstrument = fieldValue
          document.FinalInstrument = fieldValue
          ' Every unresolved non-blank value is logged once as invalid. What happens next depends
          ' on Step2Choice and the configured option. When Step2Choice is IsDoc, no option applies
          ' and the instrument id is left as it was.
          If Not results.InvalidInstruments.Contains(fieldValue) Then
            results.InvalidInstruments.Add(fieldValue)
          End If

          If _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.IsDoc AndAlso
           _wizardData.SharedSettingsPage2.InvalidMappedInstrumentOption = DataIntegrationWizardInvalidInstrumentOptions.AddAndLog Then
            ' The value is listed as added even during validation, so the report shows what a real
            ' run would create.
            If Not results.AddedInstruments.Contains(fieldValue) Then
              results.AddedInstruments.Add(fieldValue)
            End If
            If Not isValidating Then
              Dim instEntity As New InstrumentEntity
              ' Only the column that was mapped supplies text. For example, code "wd" with AllCaps
              ' gives Code "WD", an empty Name, and then Name "CONVERTED - WD". Name "Deed"
              ' without AllCaps gives an empty Code and Name "CONVERTED - Deed".
              instEntity.Code = If(mappedField.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.InstrumentCode, If(_wizardData.SharedSettingsPage1.AllCaps, fieldValue.ToUpper, fieldValue), String.Empty)
              instEntity.Name = If(mappedField.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.InstrumentName, If(_wizardData.SharedSettingsPage1.AllCaps, String.Format("CONVERTED - {0}", fieldValue.ToUpper), String.Format("CONVERTED - {0}", fieldValue)), String.Empty)
              If String.IsNullOrWhiteSpace(instEntity.Name) Then
                instEntity.Name = If(_wizardData.SharedSettingsPage1.AllCaps, String.Format("CONVERTED - {0}", instEntity.Code.ToUpper), String.Format("CONVERTED - {0}", instEntity.Code))
              End If
              _instrumentDal.Value.AddInstrument(instEntity, False)
              ' The new id is read from the entity after AddInstrument returns.
              args.DocInstrument.InstrumentId = instEntity.InstrumentId
            End If
          ElseIf _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.IsDoc AndAlso _wizardData.SharedSettingsPage2.InvalidMappedInstrumentOption = DataIntegrationWizardInvalidInstrumentOptions.UseDefaultAndLog Then
            ' The default instrument's id is assigned, and its name is looked up so the document
            ' shows the instrument actually used.
            args.DocInstrument.InstrumentId = _wizardData.SharedSettingsPage1.InstrumentId
            Dim instEntity As InstrumentEntity = _instrumentDal.Value.GetInstrumentEntity(args.DocInstrument.InstrumentId, False)
            document.FinalInstrument = instEntity.Name
            If Not results.InstrumentsNotAdded.Contains(fieldValue) Then
              results.InstrumentsNotAdded.Add(fieldValue)
            End If
          ElseIf _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.IsDoc AndAlso _wizardData.SharedSettingsPage2.InvalidMappedInstrumentOption = DataIntegrationWizardInvalidInstrumentOptions.LeaveBlank Then
            ' LeaveBlank stores 0 as the instrument id, and the value is reported as not added.
            args.DocInstrument.InstrumentId = 0
            If Not results.InstrumentsNotAdded.Contains(fieldValue) Then
              results.InstrumentsNotAdded.Add(fieldValue)
            End If
          End If
        End If
      End If
    End If

  End Sub

  ''' <summary>
  ''' Writes fieldValue to propertyInfo on entity, converting it by the field's DataType text.
  ''' DataType is matched in this order: contains "char" (so varchar and nvarchar), contains "date",
  ''' then exactly int, money or bit. A value that cannot be converted leaves the property
  ''' unchanged, and so does any other DataType.
  ''' </summary>
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresIntegrationTest)>
  Private Sub _SetPropertyValueFromString(entity As Object, mappedField As DataIntegrationWizardMappedField, fieldValue As String, propertyInfo As Reflection.PropertyInfo)

    If mappedField.MappedMelriBexField.DataType IsNot Nothing AndAlso mappedField.MappedMelriBexField.DataType.ToLower.Contains("char") Then
      ' Several source columns can feed one text field. Each value is appended on its own line as
      ' "FileFieldName: value". For example, existing "A" plus column Zip with "123" becomes "A",
      ' newline, "Zip: 123", newline.
      If mappedField.MappedMelriBexField.AllowMappingFromMultipleSourceFields Then
        Dim value As String = If(propertyInfo.GetValue(entity) IsNot Nothing, propertyInfo.GetValue(entity).ToString, String.Empty)
        Dim sb As New System.Text.StringBuilder
        If Not String.IsNullOrWhiteSpace(value) Then
          sb.AppendLine(value)
          sb.AppendLine(String.Format("{0}: {1}", mappedField.FileFieldName, fieldValue))
          fieldValue = sb.ToString()
        Else
          sb.AppendLine(String.Format("{0}: {1}", mappedField.FileFieldName, fieldValue))
          fieldValue = sb.ToString()
        End If
        ' AllCaps uppercases the whole combined text, including earlier lines and the column
        ' labels.
        propertyInfo.SetValue(entity, If(_wizardData.SharedSettingsPage1.AllCaps, fieldValue.ToString.ToUpper, fieldValue.ToString))
      Else
        propertyInfo.SetValue(entity, If(_wizardData.SharedSettingsPage1.AllCaps, fieldValue.ToString.ToUpper, fieldValue.ToString))
      End If

    ElseIf mappedField.MappedMelriBexField.DataType IsNot Nothing AndAlso mappedField.MappedMelriBexField.DataType.ToLower.Contains("date") Then

      ' The date must lie strictly between the SQL datetime bounds. A non-date, non-blank value
      ' leaves the property unchanged, while a blank value clears it to Nothing.
      If IsDate(fieldValue) AndAlso CDate(fieldValue) > SqlDateTime.MinValue AndAlso
        CDate(fieldValue) < SqlDateTime.MaxValue Then
        propertyInfo.SetValue(entity, CDate(fieldValue))
      Else
        If String.IsNullOrWhiteSpace(fieldValue) Then
          propertyInfo.SetValue(entity, Nothing)
        End If
      End If

    ElseIf mappedField.MappedMelriBexField.DataType IsNot Nothing AndAlso mappedField.MappedMelriBexField.DataType.ToLower.Equals("int", StringComparison.OrdinalIgnoreCase) Then
      ' Values outside the class's SQL int bounds are skipped, and CInt overflow is swallowed.
      ' Either way the property keeps its previous value.
      If IsNumeric(fieldValue) AndAlso CLng(fieldValue) >= sql_server_min_int_value AndAlso CLng(fieldValue) <= sql_server_max_int_value Then
        Try
          propertyInfo.SetValue(entity, CInt(fieldValue))
        Catch ex As OverflowException
        End Try
      End If

    ElseIf mappedField.MappedMelriBexField.DataType IsNot Nothing AndAlso mappedField.MappedMelriBexField.DataType.ToLower.Equals("money", StringComparison.OrdinalIgnoreCase) Then
      ' Any numeric text is converted to Decimal, and a value too large for Decimal is skipped
      ' silently.
      If IsNumeric(fieldValue) Then
        Try
          propertyInfo.SetValue(entity, CDec(fieldValue))
        Catch ex As OverflowException
        End Try
      End If

    ElseIf mappedField.MappedMelriBexField.DataType IsNot Nothing AndAlso mappedField.MappedMelriBexField.DataType.ToLower.Equals("bit", StringComparison.OrdinalIgnoreCase) Then
      Try
        ' After trimming, only "true" (in any case) or "1" gives True. For example, " TRUE " gives
        ' True, while "yes" or "0" gives False.
        Dim bitValue As Boolean = fieldValue.Trim.Equals("true", StringComparison.OrdinalIgnoreCase) OrElse fieldValue.Trim.Equals("1", StringComparison.OrdinalIgnoreCase)
        propertyInfo.SetValue(entity, bitValue)
      Catch ex As OverflowException
      End Try
    End If

  End Sub

  ''' <summary>
  ''' Checks every mapped field of one split line without setting any values. It adds entries to
  ''' results.TruncatedFields for varchar values longer than MaxLength, to InvalidFields for
  ''' out-of-range ints and unparsable dates or times, and to FutureDateFields for dates later than
  ''' now. documentIdentifier labels each entry. Each mapped FieldIndex must be a valid index into
  ''' lineParts.
  ''' </summary>
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresIntegrationTest)>
  Private Sub _ValidateDataFieldValues(results As DataIntegrationWorkerReadFileResults, lineParts() As String, documentIdentifier As String)
    ''SAMPLE 1: Parties.FullNameGrantor, Will be too many characters.  Document would not process.
    ''SAMPLE 2: Documents.DataEntryNotes:  Not the same field for every user.  First field might be Grantor, second might be adress, next might be Zip Code.  They are being org into just a generic notes field.  currently truncating, I need a list that show what they are sending over and what is truncating, so I can then put field back in to dataentry notes and add to mapping file
    For Each mappedField As DataIntegrationWizardMappedField In _wizardData.MappedFieldSettings.MappedFields.Where(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field <> DataIntegrationWizardMelriBexFields.Null)
      Dim fieldValue As String = lineParts(mappedField.FieldIndex).Trim()
      ' Blank values and fields with no DataType are skipped, so only present values are judged.
      If String.IsNullOrWhiteSpace(fieldValue) OrElse mappedField.MappedMelriBexField.DataType Is Nothing Then Continue For
      If mappedField.MappedMelriBexField.DataType.Equals("varchar", StringComparison.OrdinalIgnoreCase) AndAlso IsNumeric(mappedField.MappedMelriBexField.MaxLength) Then
        ' Notes from settings page 1 are appended to DataEntryNotes before the length check,
        ' because they are stored together. For example, "abc" with MaxLength 5 and notes "x"
        ' becomes "abc", a two-character newline, then "x": 6 characters, which is reported as
        ' truncated.
        If mappedField.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.DataEntryNotes AndAlso
         Not String.IsNullOrWhiteSpace(_wizardData.SharedSettingsPage1.Notes) Then
          fieldValue = $"{fieldValue}{Environment.NewLine}{_wizardData.SharedSettingsPage1.Notes.Trim}"
          fieldValue = fieldValue.TrimStart(Environment.NewLine)
        End If
        ' Only exact "varchar" fields with a numeric MaxLength are length-checked, and the value
        ' is reported, not cut.
        If fieldValue.Length > CInt(mappedField.MappedMelriBexField.MaxLength) Then
          Dim truncateFieldsEntry As New DataIntegrationWizardTruncatedField
          truncateFieldsEntry.MelriBexField = mappedField.MappedMelriBexField.Field
          truncateFieldsEntry.Indentifier = documentIdentifier
          truncateFieldsEntry.FieldValue = fieldValue
          truncateFieldsEntry.MaxLength = CInt(mappedField.MappedMelriBexField.MaxLength)
          results.TruncatedFields.Add(truncateFieldsEntry)
        End If
      ElseIf Not String.IsNullOrWhiteSpace(fieldValue) AndAlso mappedField.MappedMelriBexField.DataType.Equals("int", StringComparison.OrdinalIgnoreCase) Then
        ' Text that CLng cannot parse, such as "12a", goes to the Catch and is recorded. Parsable
        ' values outside the int bounds are recorded the same way.
        Try
          Dim numVal As Int64 = CLng(fieldValue)
          If numVal < sql_server_min_int_value OrElse numVal > sql_server_max_int_value Then
            results.InvalidFields.Add(
                   New DataIntegrationWizardInvalidField With {
                   .MelriBexField = mappedField.MappedMelriBexField.Field,
                   .Identifier = documentIdentifier,
                   .FieldValue = fieldValue,
                   .DataType = mappedField.MappedMelriBexField.DataType})
          End If
        Catch ex As Exception
          results.InvalidFields.Add(
                  New DataIntegrationWizardInvalidField With {
                  .MelriBexField = mappedField.MappedMelriBexField.Field,
                  .Identifier = documentIdentifier,
                  .FieldValue = fieldValue,
                  .DataType = mappedField.MappedMelriBexField.DataType})
        End Try
      ElseIf Not String.IsNullOrWhiteSpace(fieldValue) AndAlso mappedField.MappedMelriBexField.DataType.ToLower.Contains("date") Then
        Try
          ' CreatedTime holds only a time, so it is checked separately. Every other date field
          ' must parse as a date and fall within the SQL datetime range.
          If Not mappedField.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CreatedTime AndAlso IsDate(fieldValue) Then
            Dim dateValue As Date = CDate(fieldValue)
            If dateValue < SqlDateTime.MinValue OrElse dateValue > SqlDateTime.MaxValue Then
              results.InvalidFields.Add(
                      New DataIntegrationWizardInvalidField With {
                      .MelriBexField = mappedField.MappedMelriBexField.Field,
                      .Identifier = documentIdentifier,
                      .FieldValue = fieldValue,
                      .DataType = mappedField.MappedMelriBexField.DataType})
            End If

            ' A future date is recorded separately, in addition to any range entry.
            If dateValue > Now Then
              results.FutureDateFields.Add(New DataIntegrationWizardFutureDateField With {.MelriBexField = mappedField.MappedMelriBexField.Field, .Identifier = documentIdentifier, .FieldValue = fieldValue})
            End If
          ElseIf mappedField.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CreatedTime Then
            ' The SQL minimum date is put in front of the value so that a bare time such as
            ' "14:30" can be tested with IsDate as a full date and time.
            Dim sqlMinimumDate As Date = CDate(SqlDateTime.MinValue)
            Dim dateValue As String = String.Format("{0} {1}", sqlMinimumDate.ToShortDateString(), fieldValue)
            If Not IsDate(dateValue) Then
              Throw New Exception("Value is not a time.")
            End If
          Else
            ' The thrown exceptions send control to the Catch below, which records the field as
            ' invalid.
            Throw New Exception("Value is not a date.")
          End If
        Catch ex As Exception
          results.InvalidFields.Add(
                  New DataIntegrationWizardInvalidField With {
                  .MelriBexField = mappedField.MappedMelriBexField.Field,
                  .Identifier = documentIdentifier,
                  .FieldValue = fieldValue,
                  .DataType = mappedField.MappedMelriBexField.DataType})
        End Try
      End If
    Next
  End Sub

End Class
