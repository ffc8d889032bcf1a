' Reads a delimited customer data file line by line and builds a result entry for each customer.
' In import mode, when not validating, it also fills a CustomerEntity and writes it through the
' customer data-access layer. _ReadCustomerImportFile drives the loop and progress reporting and
' hands each line to _ProcessCustomerAndDataFromDataFile, which builds the customer identifier,
' looks the customer up, then runs _ValidateCustomerImportFieldValues for reporting and
' _AnalyzeOrValidateCustomerImportData, which calls _IterateMappedCustomerFields to fill the
' entity by reflection. All of them read the mapped-field settings in _wizardData and share
' _expectedFieldCount, which the reader resets before the first line. _LoadLegalCityAndSubdivision
' separately resolves a legal's city and subdivision, possibly creating a city or a placeholder
' subdivision.
Imports System.IO
Imports System.Reflection
Imports System.Data.SqlTypes
Imports BrateNo.Common
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Events
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.DataAccess.DAL

Partial Public Class DataIntegrationProcessor

#Region "Properties and Variables"

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Resolves the city and subdivision of one legal item against the wizard's invalid-city and
    ''' invalid-subdivision options, recording names in the results lists and, outside validation,
    ''' creating database rows. It ends with both ids non-null.
    ''' </summary>
    Private Sub _LoadLegalCityAndSubdivision(ByVal results As DataIntegrationWorkerReadFileResults, ByVal legalItem As DataIntegrationWizard.Legal, ByVal document As DataIntegrationWizardDocument, ByVal isValidating As Boolean)

        ' True when any column feeds a city name or subdivision name field, so the city handling
        ' below only runs when the file could have supplied a city.
        Dim cityOrSubdivisionMapped As Boolean = _wizardData.MappedFieldSettings.MappedFields.Any(Function(item) Not item.MappedMelriBexField Is Nothing AndAlso (item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.LegalCity OrElse item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.LegalCityName OrElse item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.LegalSubdivision))

        ' True when any column feeds a subdivision id, lot, block or city id. This gates the
        ' subdivision handling below.
        Dim cityIdOrSubdivisionIdMapped As Boolean = _wizardData.MappedFieldSettings.MappedFields.Any(Function(item) Not item.MappedMelriBexField Is Nothing AndAlso (item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.LegalSubdivisionId OrElse item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.LegalLot OrElse item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.LegalBlock OrElse item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.LegalCityId))

        ' An unresolved city shows up either as no CityId or as CityId 0, so both count as not
        ' found.
        If cityOrSubdivisionMapped AndAlso (Not legalItem.CityId.HasValue OrElse legalItem.CityId.Value = 0) Then
            ' City was not found or resolved from mapped fields
            If _wizardData.SharedSettingsPage2.InvalidMappedCityOption = DataIntegrationWizardInvalidCityOptions.AddCity AndAlso Not String.IsNullOrWhiteSpace(legalItem.CityName) Then
                ' Add city from mapped field value
                If _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.DoNotAddOnly AndAlso Not isValidating Then

                    ' A city is only created when the wizard is not in DoNotAddOnly mode and this
                    ' is not a validation pass. The name is still listed in AddedCities below in
                    ' either case, so validation reports what an import would add.
                    Dim city = New CityEditItem() With {
                        .Name = legalItem.CityName
                    }
                    ' AddCity is expected to fill CityId on the passed item, which the next step
                    ' copies onto the legal.
                    _legalsDal.Value.AddCity(city, False)

                    ' Assign city id to the legal object
                    legalItem.CityId = city.CityId
                End If

                ' Add this city name to the list of cities added
                If Not results.AddedCities.Contains(legalItem.CityName) Then results.AddedCities.Add(legalItem.CityName)

            ElseIf _wizardData.SharedSettingsPage2.InvalidMappedCityOption <> DataIntegrationWizardInvalidCityOptions.AddCity AndAlso Not String.IsNullOrWhiteSpace(legalItem.CityName) Then
                ' Do not add city from mapped field value
                If Not results.CitiesNotAdded.Contains(legalItem.CityName) Then results.CitiesNotAdded.Add(legalItem.CityName)

            ElseIf _wizardData.SharedSettingsPage2.InvalidMappedCityOption = DataIntegrationWizardInvalidCityOptions.UseDefaultCity AndAlso Not String.IsNullOrWhiteSpace(legalItem.CityName) Then
                ' Use default value for city
                If Not results.CitiesNotAdded.Contains(legalItem.CityName) Then results.CitiesNotAdded.Add(legalItem.CityName)
            End If
        End If

        ' Runs only when the legal's city and subdivision do not match as a pair, not when the
        ' city itself was unresolved above.
        If cityIdOrSubdivisionIdMapped AndAlso legalItem.HasInvalidCitySubdivisionCombination Then

            ' City was found, but the subdivision was not found within the specified city
            If cityIdOrSubdivisionIdMapped AndAlso _wizardData.SharedSettingsPage2.InvalidMappedSubdivisionOption = DataIntegrationWizardInvalidSubdivisionOptions.AddSubdivision Then
                ' Add subdivision from mapped field value

                If _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.DoNotAddOnly AndAlso Not isValidating Then
                    ' Reuses a single placeholder subdivision per city, so repeated invalid rows
                    ' in the same city share one id rather than each creating a new row.
                    Dim subdivisionId = _legalsDal.Value.GetSubdivisionIdByNameAndCity("INVALID FROM DATA FILE", legalItem.CityId)

                    ' Found: the existing placeholder id is assigned. Not found: the placeholder
                    ' is created in that city and its new id is used.
                    If subdivisionId.HasValue Then
                        legalItem.SubdivisionId = subdivisionId.Value
                    Else
                        ' Subdivision "INVALID FROM DATA FILE" was not found

                        Dim subdivision = New SubdivisionEditItem() With {
                            .Name = "INVALID FROM DATA FILE",
                            .CityId = legalItem.CityId
                        }

                        ' AddSubdivision is expected to set SubdivisionID on the item; that id is
                        ' then copied to the legal.
                        _legalsDal.Value.AddSubdivision(subdivision)

                        ' Assign subdivision id to the legal object
                        legalItem.SubdivisionId = subdivision.SubdivisionID
                    End If

                End If

                ' Add this subdivision name to the list of subdivisions added
                If Not results.AddedSubdivisions.Contains(legalItem.SubdivisionName) Then results.AddedSubdivisions.Add(legalItem.SubdivisionName)

            ElseIf _wizardData.SharedSettingsPage2.InvalidMappedSubdivisionOption <> DataIntegrationWizardInvalidSubdivisionOptions.AddSubdivision AndAlso Not String.IsNullOrWhiteSpace(legalItem.SubdivisionName) Then
                ' Do not add subdivision
                If Not results.SubdivisionsNotAdded.Contains(legalItem.SubdivisionName) Then results.SubdivisionsNotAdded.Add(legalItem.SubdivisionName)

            ElseIf _wizardData.SharedSettingsPage2.InvalidMappedCityOption = DataIntegrationWizardInvalidCityOptions.UseDefaultCity AndAlso Not String.IsNullOrWhiteSpace(legalItem.SubdivisionName) Then
                ' Use default value for subdivision
                If Not results.SubdivisionsNotAdded.Contains(legalItem.SubdivisionName) Then results.SubdivisionsNotAdded.Add(legalItem.SubdivisionName)
            End If

        End If

        ' Do not leave legal city and subdivision set to null.
        ' The default city and subdivision values for most datasets should be Common/0.

        If Not legalItem.SubdivisionId.HasValue Then
            ' Zero is the default id used when nothing was resolved.
            legalItem.SubdivisionId = 0
        End If

        If Not legalItem.CityId.HasValue Then
            legalItem.CityId = 0
        End If

    End Sub

    ''' <summary>
    ''' Walks the whole data file and returns the accumulated customer results. It is also used for
    ''' validation passes, where isValidating stops database writes further down.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.GuiUtilityMethod)>
    Private Function _ReadCustomerImportFile(ByVal isValidating As Boolean) As DataIntegrationWorkerImportCustomerResults
        Dim results As DataIntegrationWorkerImportCustomerResults = New DataIntegrationWorkerImportCustomerResults()
        Dim lineNumber As Integer

        ' Reset so the first data line processed sets the expected column count for this run. A
        ' value left from an earlier run would make every line look mismatched.
        _expectedFieldCount = 0

        ' File.ReadLines streams the file lazily, so large files are not loaded whole.
        ' Cancellation is checked once per line.
        For Each line In File.ReadLines(_wizardData.SharedSettingsPage1.DataFile)
            If IsCancelling Then Exit For

            If Not _wizardData.SharedSettingsPage1.DataFileHasHeaders OrElse lineNumber > 0 Then
                Dim customerIdentifier = _ProcessCustomerAndDataFromDataFile(line, results, isValidating)

                ' Lines that yield an empty identifier, such as blank lines or lines missing
                ' mapped columns, are not counted.
                If Not String.IsNullOrWhiteSpace(customerIdentifier) Then results.RecordCount += 1

                ' Progress is published after every data line, even uncounted ones, which then
                ' repeat the previous count.
                AlbeTecModule.BrateNoEventAggregator.GetEvent(Of DataIntegrationWorkerBackgroundWorkerReportedProgress)().Publish(results.RecordCount)
            End If

            lineNumber += 1

        Next

        Return results
    End Function

    ''' <summary>
    ''' Handles one data line. It splits the line, derives the customer identifier, registers the
    ''' customer once in results.Customers, then reports, analyzes or imports depending on
    ''' Step2Choice. It returns the identifier, or an empty string for a skipped line.
    ''' </summary>
    Private Function _ProcessCustomerAndDataFromDataFile(ByVal currentLine As String, ByVal results As DataIntegrationWorkerImportCustomerResults, ByVal isValidating As Boolean) As String
        Dim customerIdentifier As String
        Dim lineParts As String()
        Dim expectedPartsCount As Integer
        Dim customerNameField As DataIntegrationWizardMappedField
        Dim customerIdField As DataIntegrationWizardMappedField
        Dim customerIdIsMapped As Boolean
        Dim customerNameFieldFromCustomerIdField As DataIntegrationWizardMappedField
        Dim customerExists As Boolean
        Dim customerName As String
        Dim customerId As String

        ' Blank lines are not tracked as duplicates, but they still go through the split and
        ' checks below.
        If Not String.IsNullOrWhiteSpace(currentLine) Then _CheckForDuplicateLine(results.Lines, results.DuplicateLines, currentLine)

        ' The delimiter setting may hold the literal text "vbtab" (any case), which stands for a
        ' tab character; any other value is passed to Split as is.
        lineParts = currentLine.Split(If(_wizardData.SharedSettingsPage1.DataFileDelimiter.Equals("vbtab", StringComparison.OrdinalIgnoreCase), vbTab, _wizardData.SharedSettingsPage1.DataFileDelimiter))

        ' A line that lacks a mapped column is listed as missing fields and goes no further.
        If _wizardData.MappedFieldSettings.MappedFields.Any(Function(item) Not item.MappedMelriBexField Is Nothing AndAlso item.MappedMelriBexField.Field <> DataIntegrationWizardMelriBexFields.None AndAlso item.FieldIndex >= lineParts.Length) Then
            ' Example: a field mapped to index 5 on a line that splits into 4 parts (indices 0 to
            ' 3) lands here. Returning empty keeps the line out of the record count.
            results.LinesWithMissingFields.Add(currentLine)
            Return String.Empty
        End If

        ' The first line that passes the mapped-column check fixes the expected count for the rest
        ' of the file; only AnalyzeCustomers mode compares against it.
        If _expectedFieldCount = 0 Then
            _expectedFieldCount = lineParts.Length
        End If

        expectedPartsCount = _expectedFieldCount

        ' SingleOrDefault throws if the same MelriBex field is mapped to more than one column.
        customerNameField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) Not item.MappedMelriBexField Is Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CustomerName)

        ' Mapped to CustomerMasterFileId. When CustomerID is not mapped, its value is appended to
        ' the name to form the identifier.
        customerNameFieldFromCustomerIdField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) Not item.MappedMelriBexField Is Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CustomerMasterFileId)

        If _wizardData.MappedFieldSettings.MappedFields.Where(Function(item) Not item.MappedMelriBexField Is Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CustomerID).Any() Then
            customerIdIsMapped = True

            customerIdField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) Not item.MappedMelriBexField Is Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CustomerID)
        End If

        customerName = String.Empty
        customerId = String.Empty

        If customerIdIsMapped Then
            ' The identifier logic needs CustomerID or CustomerName to be mapped. Without
            ' CustomerID, the name field is read unguarded.
            customerIdentifier = lineParts(customerIdField.FieldIndex).Trim()

        Else
            ' Customer is identified by its name, combined with the master file id when that is mapped

            customerIdentifier = lineParts(customerNameField.FieldIndex).Trim()

            ' Example: name "Smith" and master file id "42" give the identifier "Smith-42", so two
            ' customers sharing a name stay apart.
            If customerNameFieldFromCustomerIdField IsNot Nothing Then
                customerIdentifier = String.Format("{0}-{1}", customerIdentifier, lineParts(customerNameFieldFromCustomerIdField.FieldIndex).Trim())
            End If
        End If

        If Not String.IsNullOrWhiteSpace(customerIdentifier) Then

            ' Check if the customer was added previously and add it to the results if it is not present

            Dim foundCustomer = results.Customers.Any(Function(customer) customer.CustomerIdOrName = customerIdentifier)

            Dim customerEntityId As Integer?


            If customerNameField IsNot Nothing Then customerName = lineParts(customerNameField.FieldIndex).Trim()

            If customerIdField IsNot Nothing Then customerId = lineParts(customerIdField.FieldIndex).Trim()

            ' Range is checked as Double before CInt so a numeric id beyond Int32 skips the lookup
            ' instead of overflowing. Existence then means GetById returned an entity.
            If customerIdIsMapped AndAlso IsNumeric(customerId) AndAlso CDbl(customerId) >= Integer.MinValue AndAlso CDbl(customerId) <= Integer.MaxValue Then

                customerEntityId = CInt(customerId)

                Dim customerEntityTest = _customerDal.Value.GetById(customerEntityId.Value)

                customerExists = customerEntityTest IsNot Nothing

            ElseIf Not customerIdIsMapped AndAlso Not String.IsNullOrWhiteSpace(customerName) Then
                ' Name lookup only applies when identifying by name. A null or non-positive id
                ' means the customer is not in the system.
                customerEntityId = _customerDal.Value.GetCustomerIdByName(customerName)

                customerExists = customerEntityId.HasValue AndAlso customerEntityId.Value > 0
            End If


            ' A customer spread over several lines gets one entry, built from its first line.
            ' Later lines reuse it and do not update its id, name or existence flag.
            If Not foundCustomer Then

                Dim customerImportResults As New DataIntegrationWizardImportedCustomer(customerIdentifier, customerExists)


                ' Only new customers are marked for adding, and only in ImportCustomers mode.
                ' Analysis modes leave the flag false.
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCustomers AndAlso Not customerExists Then
                    customerImportResults.WasOrWillBeAdded = True
                End If

                customerImportResults.CustomerId = customerId

                customerImportResults.CustomerName = customerName

                results.Customers.Add(customerImportResults)
            End If


            ' The entry always exists at this point because it was just added when missing; it is
            ' looked up again so repeated lines act on the shared entry.
            Dim customerNameOrId As DataIntegrationWizardImportedCustomer = results.Customers.SingleOrDefault(Function(customer) customer.CustomerIdOrName = customerIdentifier)

            Dim customerRecord = New CustomerEntity

            Dim skipImportLine As Boolean

            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCustomers Then
                ' Example: with an expected count of 10, an 11-part line is listed as having extra
                ' fields and a 9-part line as missing fields. Either way the customer is unmarked
                ' and the line is not analyzed.
                If lineParts.Length <> expectedPartsCount Then

                    customerNameOrId.WasOrWillBeAdded = False

                    If lineParts.Length > expectedPartsCount Then
                        results.LinesWithExtraFields.Add(currentLine)

                        skipImportLine = True
                    Else
                        results.LinesWithMissingFields.Add(currentLine)

                        skipImportLine = True
                    End If
                End If

                If Not skipImportLine Then
                    ' Reporting pass for truncated and invalid values; the analysis call then
                    ' fills customerRecord and updates the entry's flags.
                    _ValidateCustomerImportFieldValues(results, lineParts, customerName)


                    _AnalyzeOrValidateCustomerImportData(results, lineParts, customerIdentifier, customerRecord)

                End If

            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCustomers AndAlso Not isValidating Then

                ' Loop through all of the mapped field data types.
                ' If there is a data type error within the field value, remove the line from being imported
                ' Add items to the data integration results class that list the name of unique identifiers
                ' that were truncated.

                _ValidateCustomerImportFieldValues(results, lineParts, customerName)

                ' Also refills the entity from this line. A data-type error leaves the entity
                ' partially filled, so it must not be written.
                Dim hasDataTypeError = _AnalyzeOrValidateCustomerImportData(results, lineParts, customerIdentifier, customerRecord)


                If Not hasDataTypeError Then
                    ' This flag also carries the missing-name result from the analysis call, which
                    ' is not part of the returned error flag.
                    If customerNameOrId.WasOrWillBeAdded Then

                        ' Add the entity data to the database.

                        _customerDal.Value.AddCustomerEntity(customerRecord, customerIdIsMapped)

                        ' Each created customer gets an event log entry with a fixed user id of 1
                        ' and the current machine name.
                        Dim customerEvenLogArgs As New EventLogArgs() With {
                               .Title = "Customer Created",
                               .UserId = 1,
                               .Details = String.Format("Customer {0} was created via DIW utility.", customerNameOrId.CustomerName),
                               .ItemType = EventItemTypes.Customers,
                               .Workstation = _GetMachineName()
                        }

                        _utilitiesDal.Value.AddEventLog(customerEvenLogArgs)
                    End If

                End If

            Else
                ' Covers validation passes and any other Step2Choice: values are checked and flags
                ' updated, but nothing is written.
                _ValidateCustomerImportFieldValues(results, lineParts, customerName)

                _AnalyzeOrValidateCustomerImportData(results, lineParts, customerIdentifier, customerRecord)
            End If

        End If

        Return customerIdentifier
    End Function

    ''' <summary>
    ''' Fills customerRecord from the line and updates the customer's result flags. It returns only
    ''' whether a value failed its data type.
    ''' </summary>
    Private Function _AnalyzeOrValidateCustomerImportData(ByVal results As DataIntegrationWorkerImportCustomerResults, ByVal lineParts() As String, ByVal customerIdentifier As String, ByVal customerRecord As CustomerEntity) As Boolean
        Dim customerNameOrId = results.Customers.SingleOrDefault(Function(customer) customer.CustomerIdOrName = customerIdentifier)
        ' Errors are flagged before the re-enable check below, so a customer with an error is
        ' never switched back to being added. Nothing here clears these flags, so an error from an
        ' earlier line of the same identifier keeps the customer excluded.
        Dim hasInvalidDataType As Boolean = _IterateMappedCustomerFields(lineParts, customerRecord, results)

        If hasInvalidDataType Then
            customerNameOrId.WasOrWillBeAdded = False
            customerNameOrId.DataTypeValidationError = True
        End If

        ' A customer whose mapped name is empty is not added

        Dim customerNameIsMapped As Boolean = _wizardData.MappedFieldSettings.MappedFields.Where(Function(item) Not item.MappedMelriBexField Is Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CustomerName).Any()

        ' Checks the name stored on the shared entry, taken from the customer's first line, not
        ' the current line's value.
        If customerNameIsMapped AndAlso String.IsNullOrWhiteSpace(customerNameOrId.CustomerName) Then
            customerNameOrId.WasOrWillBeAdded = False
            customerNameOrId.MissingCustomerName = True
        End If

        ' In ImportCustomers mode a customer not found in the system or source, with no recorded
        ' errors, is marked to be added, even if an earlier step unmarked it.
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCustomers AndAlso Not customerNameOrId.WasFoundInSystemOrSource AndAlso Not customerNameOrId.DataTypeValidationError AndAlso Not customerNameOrId.MissingCustomerName Then
            customerNameOrId.WasOrWillBeAdded = True
            customerNameOrId.DataTypeValidationError = False
        End If


        ' A missing name does not make this return True; callers learn of it only through
        ' WasOrWillBeAdded.
        Return hasInvalidDataType
    End Function

    ''' <summary>
    ''' Only reports problems and changes no values. Long varchar values are listed as truncated,
    ''' and int values that fail _IsSqlServerInt are listed as invalid, each tagged with the
    ''' customer name. Date values are not checked here.
    ''' </summary>
    Private Sub _ValidateCustomerImportFieldValues(ByVal results As DataIntegrationWorkerImportCustomerResults, ByVal lineParts() As String, ByVal customerName As String)
        ' Fields with a Field value of 0 are skipped. Every remaining FieldIndex is already known
        ' to be within the line, because of the earlier missing-column check.
        For Each field In _wizardData.MappedFieldSettings.MappedFields.Where(Function(item) Not item.MappedMelriBexField Is Nothing AndAlso item.MappedMelriBexField.Field <> 0)
            Dim currentValue = lineParts(field.FieldIndex).Trim()

            If Not String.IsNullOrWhiteSpace(currentValue) AndAlso field.MappedMelriBexField.DataType IsNot Nothing Then
                If field.MappedMelriBexField.DataType.Equals("varchar", StringComparison.OrdinalIgnoreCase) AndAlso IsNumeric(field.MappedMelriBexField.MaxLength) Then
                    ' Example: MaxLength "10" with a 14-character value adds one entry. The actual
                    ' cut happens in _IterateMappedCustomerFields, and a customer spread over
                    ' several lines can be reported once per line.
                    If currentValue.Length > CInt(field.MappedMelriBexField.MaxLength) Then
                        results.TruncatedFields.Add(New DataIntegrationWizardTruncatedField With {.MelriBexField = field.MappedMelriBexField.Field,
                                .Indentifier = customerName,
                                .FieldValue = currentValue,
                                .MaxLength = CInt(field.MappedMelriBexField.MaxLength)})
                    End If
                ElseIf Not String.IsNullOrWhiteSpace(currentValue) AndAlso field.MappedMelriBexField.DataType.Equals("int", StringComparison.OrdinalIgnoreCase) AndAlso Not _IsSqlServerInt(currentValue) Then
                    ' Non-numeric text, a number outside the SQL Server int range or a decimal is
                    ' reported as invalid.
                    results.InvalidFields.Add(New DataIntegrationWizardInvalidField With {.MelriBexField = field.MappedMelriBexField.Field,
                        .Identifier = customerName,
                        .FieldValue = currentValue,
                        .DataType = field.MappedMelriBexField.DataType})
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies each mapped value onto customerRecord through reflection, truncating varchars and
    ''' checking int and date values. The first invalid value stops the loop and returns True,
    ''' leaving later fields unset.
    ''' </summary>
    Private Function _IterateMappedCustomerFields(ByVal lineParts() As String, ByRef customerRecord As CustomerEntity, ByVal results As DataIntegrationWorkerImportCustomerResults) As Boolean
        Dim hasInvalidDataType As Boolean

        For Each field In _wizardData.MappedFieldSettings.MappedFields.Where(Function(item) Not item.MappedMelriBexField Is Nothing AndAlso item.MappedMelriBexField.Field <> 0)
            Dim currentValue = lineParts(field.FieldIndex).Trim()

            ' Example: MaxLength 5 turns "Springfield" into "Sprin" before it is stored. A
            ' non-numeric MaxLength skips truncation.
            If field.MappedMelriBexField.DataType IsNot Nothing AndAlso field.MappedMelriBexField.DataType.Equals("varchar", StringComparison.OrdinalIgnoreCase) AndAlso IsNumeric(field.MappedMelriBexField.MaxLength) Then
                If currentValue.Length > CInt(field.MappedMelriBexField.MaxLength) Then
                    currentValue = currentValue.Substring(0, CInt(field.MappedMelriBexField.MaxLength))
                End If
            ElseIf Not String.IsNullOrWhiteSpace(currentValue) AndAlso field.MappedMelriBexField.DataType IsNot Nothing AndAlso field.MappedMelriBexField.DataType.Equals("int", StringComparison.OrdinalIgnoreCase) Then
                ' Example: "3000000000" is numeric but above 2147483647, so it is invalid, and so
                ' is a decimal such as "12.5".
                If Not _IsSqlServerInt(currentValue) Then
                    ' Exiting here leaves fields after this one unset, so the caller must not save
                    ' the entity.
                    hasInvalidDataType = True

                    Exit For
                End If
            ElseIf Not String.IsNullOrWhiteSpace(currentValue) AndAlso field.MappedMelriBexField.DataType IsNot Nothing AndAlso field.MappedMelriBexField.DataType.ToLower().Contains("date") Then


                ' A value must parse as a date and fall within the SqlDateTime range; a parseable
                ' date outside that range is rejected even though IsDate accepts it.
                If Not IsDate(currentValue) OrElse CDate(currentValue) < SqlDateTime.MinValue OrElse CDate(currentValue) > SqlDateTime.MaxValue Then
                    hasInvalidDataType = True

                    Exit For
                End If
            End If


            ' The address text, already truncated if its varchar limit applies, is split into the
            ' entity's address fields. The raw value is then cleared, so the generic property set
            ' below receives an empty string.
            If field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CustomerAddress AndAlso Not String.IsNullOrWhiteSpace(currentValue) Then
                _ParseCustomerImportCustomerAddress(field, currentValue, customerRecord, results)

                currentValue = String.Empty
            End If


            If Not hasInvalidDataType Then
                ' SelectionName gets the name with slashes replaced, e.g. "A/B Farms" becomes "A-B
                ' Farms". The mapped name property itself is still set unchanged below.
                If field.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CustomerName AndAlso Not String.IsNullOrWhiteSpace(currentValue) Then customerRecord.SelectionName = currentValue.Replace("/"c, "-"c)

                Dim entityClassType = customerRecord.GetType()

                If entityClassType IsNot Nothing Then
                    ' The property is found by the mapped field's PropertyFieldName on the entity
                    ' type. The value is converted and assigned by _SetPropertyValueFromString.
                    Dim entityProperty As PropertyInfo = entityClassType.GetProperty(field.MappedMelriBexField.PropertyFieldName)

                    _SetPropertyValueFromString(customerRecord, field, currentValue, entityProperty)
                End If
            End If
        Next

        Return hasInvalidDataType
    End Function

#End Region

End Class
