' Turns a free-text address field into a customer's city, state and zip, and writes the customer
' analyze or import report files. The parser logs each shortened or rejected value in
' results.TruncatedFields, and the truncated-fields report later reads that list.
' _WriteCustomerImportResultsToFiles makes sure the output folder exists, then calls each report
' writer in a fixed order. Some reports are only written in analyze mode. The summary file's name
' and contents depend on _wizardData.Step2Choice and args.IsValidating, and its timestamp comes
' from StartTime.
#If Not IS_REVOLUTION_PROJECT Then
#Region " IMPORTS "

Imports BrateNo.Common
Imports BrateNo.Common.POCO.DataIntegration
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Helpers
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.Common.Security
Imports BrateNo.Common.Utils
Imports BrateNo.Common.Validation
Imports BrateNo.DataAccess.DAL
Imports NameParser
Imports System.IO
Imports System.Text.RegularExpressions
Imports Renci.SshNet
Imports System.Windows.Forms

#End Region

Partial Public Class DataIntegrationProcessor

#Region " VARIABLES "


#End Region

#Region " CUSTOMERS "

#Region " SHARED "

    ''' <summary>
    ''' Splits on single spaces and drops empty pieces. The last token is read as the zip, the one
    ''' before it as the state, and everything earlier as the city. For example, "Spring Valley, NY
    ''' 10977" gives the tokens Spring, "Valley,", NY and 10977, which become city "Spring Valley",
    ''' state NY and zip 10977.
    ''' </summary>
    Private Sub _ParseCustomerImportCustomerAddress(mappedField As DataIntegrationWizardMappedField,
                                                    fieldValue As String,
                                                    customer As CustomerEntity,
                                                    results As DataIntegrationWorkerImportCustomerResults)
        'Parse out address components
        Dim addressFields = fieldValue.Split(" ").ToList().Where(Function(p) Not String.IsNullOrWhiteSpace(p)).ToArray
        ' With fewer than three tokens the customer's city, state and zip are left untouched.
        If addressFields.Length >= 3 Then
            Dim zip As String = addressFields(addressFields.Count - 1).Trim
            ' "10977-1234" counts as numeric once the hyphen is removed. A token such as "10977A"
            ' is kept as the zip because it starts with five digits. Any other last token is
            ' treated as part of the state: an empty token is appended so that index Count-2 still
            ' points at it. For example, "Round Rock TX" gives state TX and an empty zip.
            If Not IsNumeric(zip.Replace("-", String.Empty)) Then
                If zip.Length >= 5 AndAlso IsNumeric(zip.Substring(0, 5)) Then
                Else
                    addressFields = addressFields.ToList.Append(String.Empty).ToArray
                    zip = String.Empty
                End If
            End If

            Dim state As String = addressFields(addressFields.Count - 2).TrimEnd(",").Trim

            Dim i = 0
            Dim city As String = String.Empty
            ' A direction word that is not the first token is moved in front of the state instead
            ' of into the city. For example, "Fargo North Dakota 58102" gives state "North Dakota"
            ' and city "Fargo".
            While i < addressFields.Count - 2
                If i <> 0 AndAlso
                        (addressFields(i).Trim.Equals("north", StringComparison.OrdinalIgnoreCase) OrElse
                         addressFields(i).Trim.Equals("south", StringComparison.OrdinalIgnoreCase) OrElse
                         addressFields(i).Trim.Equals("east", StringComparison.OrdinalIgnoreCase) OrElse
                         addressFields(i).Trim.Equals("west", StringComparison.OrdinalIgnoreCase)) Then
                    state = $"{addressFields(i).Trim} {state}"
                Else
                    ' Each token adds a leading space, and the trailing comma comes off
                    ' afterwards; both are stripped on the next line after the loop.
                    city = city & " " & addressFields(i).Trim
                End If
                i = i + 1
            End While
            city = city.TrimEnd(",").Trim

            ' The untruncated city is logged before it is cut to 50 characters.
            If city.Length > 50 Then
                results.TruncatedFields.Add(New DataIntegrationWizardTruncatedField With {.MelriBexField = mappedField.MappedMelriBexField.Field, .FieldValue = city, .Indentifier = $"Return to Address (City) for Customer {customer.Name}", .MaxLength = 50, .DocumentNumber = "N/A"})
                city = city.Substring(0, 50)
            End If

            state = state.Trim
            ' A state longer than two characters is looked up by name and replaced with its
            ' abbreviation. If no match is found, it is logged and cut to its first two
            ' characters. States of two characters or fewer pass through unchanged.
            If state.Length > 2 Then
                Dim stateEntity = _utilitiesDal.Value.GetStateEntity(New StateCriteria With {.StateName = state})
                If stateEntity IsNot Nothing Then
                    state = stateEntity.Abbreviation
                Else
                    results.TruncatedFields.Add(New DataIntegrationWizardTruncatedField With {.MelriBexField = mappedField.MappedMelriBexField.Field, .FieldValue = state, .Indentifier = $"Return to Address (State) for Customer {customer.Name}", .MaxLength = 2, .DocumentNumber = "N/A"})
                    state = state.Substring(0, 2)
                End If
            End If

            zip = zip.Trim
            ' A zip over 10 characters is logged with the whole original field value and cut to
            ' 10. A 5-to-9 or 11+ character zip that starts with five digits but is not fully
            ' numeric, such as "10977A", is cut to "10977". "10977-1234" is exactly 10 characters
            ' and is kept as it is.
            If zip.Length > 10 Then
                results.TruncatedFields.Add(New DataIntegrationWizardTruncatedField With {.MelriBexField = mappedField.MappedMelriBexField.Field, .FieldValue = fieldValue, .Indentifier = $"Return to Address (Zip Code) for Customer {customer.Name}", .MaxLength = 10, .DocumentNumber = "N/A"})
                zip = zip.Substring(0, 10)
            ElseIf zip.Length >= 5 AndAlso zip.Length <> 10 AndAlso Not IsNumeric(zip) AndAlso
                IsNumeric(zip.Substring(0, 5)) Then
                results.TruncatedFields.Add(New DataIntegrationWizardTruncatedField With {.MelriBexField = mappedField.MappedMelriBexField.Field, .FieldValue = zip, .Indentifier = $"Return to Address (Zip Code) for Customer {customer.Name}", .MaxLength = 10, .DocumentNumber = "N/A"})
                zip = zip.Substring(0, 5)
            End If

            ' The AllCaps setting uppercases only the city and state; the zip is stored as parsed.
            customer.City = If(_wizardData.SharedSettingsPage1.AllCaps, city.Trim.ToUpper, city.Trim)
            customer.State = If(_wizardData.SharedSettingsPage1.AllCaps, state.Trim.ToUpper, state.Trim)
            customer.Zip = zip.Trim
        End If
    End Sub

    ''' <summary>
    ''' The folder is created first because every writer below writes into it.
    ''' </summary>
    Private Sub _WriteCustomerImportResultsToFiles(args As DataIntegrationWizardDataArgs,
                                                    results As DataIntegrationWorkerImportCustomerResults)
        If Not Directory.Exists(_wizardData.SharedSettingsPage1.OutputFileFolder) Then
            Directory.CreateDirectory(_wizardData.SharedSettingsPage1.OutputFileFolder)
        End If

        _WriteImportCustomersMainResults(args, results)
        _WriteImportCustomersFoundCustomersResults(args, results)
        _WriteImportCustomersNotFoundCustomersResults(args, results)

        ' These two reports are written only when analyzing. The field-count report is
        ' triggered by missing or extra fields.
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCustomers Then
            ' The field-count report is only written when some line had a different field count
            ' from the first row.
            If results.LinesWithMissingFields.Any OrElse results.LinesWithExtraFields.Any Then
                _WriteAnalyzeImportCustomersIncorrectFieldCountResults(args, results)
            End If
            ' The missing-name report needs both conditions: a mapped field must target
            ' CustomerName, and at least one customer must be flagged MissingCustomerName.
            If _wizardData.MappedFieldSettings.MappedFields.Where(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CustomerName).Any AndAlso results.Customers.Any(Function(s) s.MissingCustomerName) Then
                _WriteAnalyzeImportCustomersMissingCustomerNameResults(args, results)
            End If
        End If

        _WriteImportCustomersDuplicateLineResults(args, results)
        _WriteImportCustomersTruncatedFieldsResults(args, results)
        _WriteImportCustomersInvalidFieldValuesResults(args, results)
    End Sub

    ''' <summary>
    ''' Does nothing if results or _wizardData is Nothing. The file name is timestamped from
    ''' StartTime to the second. Validation runs on import add "validate_" to the name so they sit
    ''' apart from real runs.
    ''' </summary>
    Private Sub _WriteImportCustomersMainResults(args As DataIntegrationWizardDataArgs,
                                                    results As DataIntegrationWorkerImportCustomerResults)
        If results IsNot Nothing AndAlso _wizardData IsNot Nothing Then
            Dim fileName As String = String.Empty
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCustomers Then
                fileName = $"customer_import_analyze_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCustomers Then
                fileName = $"customer_import_create_{If(args.IsValidating, "validate_", String.Empty)}summary_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            End If

            Dim outputFilePath As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)

            Dim s As New Text.StringBuilder
            ' The non-greedy pattern removes each tag-like "<...>" span one at a time, so the
            ' plain-text file gets the review text without markup.
            Dim reviewText As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
            s.AppendLine(reviewText)
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCustomers Then
                s.AppendLine($"Number of records in source file: {results.RecordCount:N0}")
                s.AppendLine($"Number of customers found in source files: {results.Customers.Count:N0}")
                ' WasFoundInSystemOrSource splits the customers into the found and not-found
                ' lines, so those two counts add up to the customer total.
                s.AppendLine($"Number of customers found in MelriBex  (Customer ID or Code depending on mapping): {results.Customers.Where(Function(item) item.WasFoundInSystemOrSource).Count:N0}")
                s.AppendLine($"Number of customers not found in MelriBex (Customer ID or Code depending on mapping): {results.Customers.Where(Function(item) Not item.WasFoundInSystemOrSource).Count:N0}")
                s.AppendLine($"Number of lines duplicated in the source file: {results.DuplicateLines.Count:N0}")
                ' Lines with extra fields and lines with missing fields are reported together as
                ' one count.
                s.AppendLine($"Number of lines with incorrect field counts (does not match 1st row): {results.LinesWithExtraFields.Count + results.LinesWithMissingFields.Count:N0}")
                s.AppendLine($"Number of customers where data {If(args.IsValidating, "would be", "was")} truncated: {results.TruncatedFields.Count:N0}")
                ' The missing-name line appears only when some mapped field targets CustomerName,
                ' matching the condition used for the separate report.
                If _wizardData.MappedFieldSettings.MappedFields.Where(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CustomerName).Any Then
                    s.AppendLine($"Number of customers with a missing Customer Name: {results.Customers.Where(Function(item) item.MissingCustomerName).Count:N0}")
                End If
            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCustomers Then
                s.AppendLine($"Number of records in source file: {results.RecordCount:N0}")
                s.AppendLine($"Number of customers found in source files: {results.Customers.Count:N0}")
                s.AppendLine($"Number of lines duplicated in the source file: {results.DuplicateLines.Count:N0}")
                s.AppendLine($"Number of lines with incorrect field counts (does not match 1st row): {results.LinesWithExtraFields.Count + results.LinesWithMissingFields.Count:N0}")
                s.AppendLine($"Number of customers where data {If(args.IsValidating, "would be", "was")} truncated: {results.TruncatedFields.Count:N0}")
                ' IsValidating only changes the wording. The created and not-created counts both
                ' come from WasOrWillBeAdded, so together they equal the customer total.
                s.AppendLine($"Number of customers {If(args.IsValidating, "that would be ", String.Empty)}created: {results.Customers.Where(Function(item) item.WasOrWillBeAdded).Count:N0}")
                s.AppendLine($"Number of customers {If(args.IsValidating, "that would not be ", "not ")}created: {results.Customers.Where(Function(item) Not item.WasOrWillBeAdded).Count:N0}")
                ' These indented lines break the totals down. Conversion errors are only counted
                ' among customers not found, so a customer already in the system is not counted
                ' twice.
                s.AppendLine($"     Number of customers with data conversion errors: {results.Customers.Where(Function(item) Not item.WasFoundInSystemOrSource AndAlso item.DataTypeValidationError).Count:N0}")
                s.AppendLine($"     Number of customers already in system: {results.Customers.Where(Function(item) item.WasFoundInSystemOrSource).Count:N0}")
                If _wizardData.MappedFieldSettings.MappedFields.Where(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CustomerName).Any Then
                    s.AppendLine($"     Number of customers with a missing Customer Name: {results.Customers.Where(Function(item) item.MissingCustomerName).Count:N0}")
                End If
            End If

            ' Writes the whole summary to the folder created by
            ' _WriteCustomerImportResultsToFiles.
            _WriteAllTextToFile(s.ToString, outputFilePath)
        End If
    End Sub

#End Region

#End Region

End Class
#End If
