' Processes a receipt import data file one delimited line at a time. Each line is split, recorded
' under a receipt number in the results object, and checked for field count, field values and
' database lookups. _ProcessReceiptAndDataFromDataFile drives each line: it calls
' _ValidateReceiptImportFieldValues for length, integer and date checks, then
' _AnalyzeOrValidateReceiptImportData, which fills the document, receipt and receipt item entities
' and sets flags deciding whether the receipt is added. Only the create choice, when not
' validating, deletes a document's existing receipts and writes a new receipt with two
' transactions and an event log entry. All three methods read the mapping and settings in
' _wizardData and append to lists in results.
Imports System.Linq.Expressions
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.CustomExceptions
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.ExtensionMethods
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.Common.Tools
Imports BrateNo.DataAccess.DAL
Imports BrateNo.Processors.Arguments
Imports EntityFramework.Extensions

Partial Public Class DataIntegrationProcessor

    ''' <summary>
    ''' Handles one data file line and returns the receipt number read from it, or an empty string
    ''' when none was found. If no field is mapped to ChargeAmount, nothing beyond the
    ''' duplicate-line check is done.
    ''' </summary>
    Private Function _ProcessReceiptAndDataFromDataFile(ByVal currentLine As String, ByVal results As DataIntegrationWorkerCreateReceiptResults, ByVal isValidating As Boolean, ByVal expectedFieldCount As Integer) As String

        ' Blank lines are kept out of the duplicate-line check, so several empty lines are not
        ' reported as duplicates of each other.
        If Not String.IsNullOrWhiteSpace(currentLine) Then
            _CheckForDuplicateLine(results.Lines, results.DuplicateLines, currentLine)
        End If

        ' Only the first character of the configured delimiter is used, and the setting "vbtab"
        ' (any case) means a tab. With delimiter "," the line "A,12.50,7" yields three parts.
        Dim lineParts As String() = currentLine.Split(CChar(If(_wizardData.SharedSettingsPage1.DataFileDelimiter.Equals("vbtab", StringComparison.OrdinalIgnoreCase), vbTab, _wizardData.SharedSettingsPage1.DataFileDelimiter)))
        Dim documentNumber As String = String.Empty

        Dim customerIdMappedField As DataIntegrationWizardMappedField = Nothing
        Dim chargeAmountMappedField As DataIntegrationWizardMappedField = Nothing
        ' SingleOrDefault throws if more than one mapped field targets CustomerId; Any only avoids
        ' the lookup when none does.
        If _wizardData.MappedFieldSettings.MappedFields.Any(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CustomerId) Then
            customerIdMappedField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CustomerId)
        End If

        If _wizardData.MappedFieldSettings.MappedFields.Any(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.ChargeAmount) Then
            chargeAmountMappedField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.ChargeAmount)
        End If

        If chargeAmountMappedField IsNot Nothing Then
            Dim customerId As String = String.Empty

            ' An index beyond the end of a short line leaves the value empty rather than throwing.
            If lineParts.Length > chargeAmountMappedField.FieldIndex Then
                documentNumber = lineParts(chargeAmountMappedField.FieldIndex).Trim()
            End If

            If customerIdMappedField IsNot Nothing AndAlso lineParts.Length > customerIdMappedField.FieldIndex Then
                customerId = lineParts(customerIdMappedField.FieldIndex).Trim()
            End If

            If Not String.IsNullOrWhiteSpace(documentNumber) Then

                Dim existing = results.Receipts.Any(Function(term) term.ReceiptNumber = documentNumber)
                Dim customerIdAsInt As Integer? = Nothing

                ' Non-numeric customer ids stay Nothing. A fractional value is rounded by CInt, so
                ' "12.6" becomes 13.
                If IsNumeric(customerId) Then
                    customerIdAsInt = CInt(customerId)
                End If

                ' A receipt number seen on an earlier line makes this line a duplicate document.
                ' The checks below then run against the entry created by that earlier line.
                If existing Then
                    results.DuplicateDocuments.Add(currentLine)
                Else
                    Dim docNumber As New DataIntegrationWizardImportedReceipt(documentNumber)
                    docNumber.DataLine = currentLine
                    docNumber.WasOrWillBeAdded = True
                    docNumber.CustomerId = customerIdAsInt
                    results.Receipts.Add(docNumber)
                End If

            End If

            ' At most one entry can match, because a repeated number is never added a second time
            ' above.
            Dim documentReceiptThing = results.Receipts.SingleOrDefault(Function(item) item.ReceiptNumber = documentNumber)
            ' A line with no document number has no receipt entry, and nothing more is done with it.
            If documentReceiptThing Is Nothing Then Return documentNumber

            Dim documentEntity As New DocumentEntity
            Dim receiptEntity As New ReceiptEntity
            Dim receiptItemEntity As New ReceiptItemEntity

            ' All three branches repeat the same field-count gate. Only the create branch, when
            ' not validating, writes to the database; creating while validating falls to the last
            ' branch, which only checks.
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeReceiptData Then
                Dim fieldCountMismatch As Boolean = False
                ' With expectedFieldCount 5, a line of 6 parts goes to LinesWithExtraFields and
                ' one of 4 to LinesWithMissingFields. Either way the receipt is marked not to be
                ' added, and its values are not checked, since the mapped indexes may not line up.
                If lineParts.Length <> expectedFieldCount Then
                    documentReceiptThing.WasOrWillBeAdded = False

                    If lineParts.Length > expectedFieldCount Then
                        results.LinesWithExtraFields.Add(currentLine)
                        fieldCountMismatch = True
                    Else
                        results.LinesWithMissingFields.Add(currentLine)
                        fieldCountMismatch = True
                    End If
                End If

                If Not fieldCountMismatch Then
                    _ValidateReceiptImportFieldValues(results, lineParts, documentNumber)
                    _AnalyzeOrValidateReceiptImportData(results, lineParts, documentNumber, documentEntity, receiptEntity, receiptItemEntity)
                End If
            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateReceiptData AndAlso Not isValidating Then
                Dim fieldCountMismatch As Boolean = False
                If lineParts.Length <> expectedFieldCount Then
                    documentReceiptThing.WasOrWillBeAdded = False

                    If lineParts.Length > expectedFieldCount Then
                        results.LinesWithExtraFields.Add(currentLine)
                        fieldCountMismatch = True
                    Else
                        results.LinesWithMissingFields.Add(currentLine)
                        fieldCountMismatch = True
                    End If
                End If

                If Not fieldCountMismatch Then
                    _ValidateReceiptImportFieldValues(results, lineParts, documentNumber)
                    Dim failedValidation As Boolean = _AnalyzeOrValidateReceiptImportData(results, lineParts, documentNumber, documentEntity, receiptEntity, receiptItemEntity)

                    ' A data type failure from the mapped fields stops creation even though the
                    ' receipt entry is already flagged.
                    If Not failedValidation Then

                        ' Reaching this point guarantees a non-zero ChargeTotal and a document
                        ' found by number. Any other outcome in
                        ' _AnalyzeOrValidateReceiptImportData clears this flag, so the .Value
                        ' reads of DocumentId and ChargeTotal below have values.
                        If documentReceiptThing.WasOrWillBeAdded Then

                            ' Remove any receipts already attached to the document before creating the new one
                            _documentDal.Value.DeleteDocumentReceipts(receiptItemEntity.DocumentId.Value)

                            ' Fixed values fill the receipt fields the data file does not supply.
                            receiptEntity.ReceiptDateTime = documentEntity.DateRecorded
                            receiptEntity.CashDrawerId = 1
                            receiptEntity.UserId = 1
                            receiptEntity.IsERecorded = False
                            receiptEntity.Type = "Receipt"
                            receiptEntity.Void = False
                            receiptEntity.Printed = False
                            receiptEntity.CreateDateTime = Now
                            receiptEntity.LastModDateTime = Now
                            ' A receipt whose customer id was not set from an existing customer is
                            ' stored with 0.
                            receiptEntity.CustomerId = If(receiptEntity.CustomerId Is Nothing, 0, receiptEntity.CustomerId)
                            receiptEntity.Changed = False
                            receiptEntity.EVendorId = 0
                            receiptEntity.EPackageId = 0
                            receiptEntity.CustomerEmail = String.Empty

                            receiptItemEntity.DepartmentId = _wizardData.SharedSettingsPage1.DepartmentId
                            receiptItemEntity.SortOrder = 1
                            receiptItemEntity.OverrideCharges = False
                            receiptItemEntity.NoCharges = False
                            receiptItemEntity.Description = "Document"

                            ' The two transactions cancel out. A charge of 25.00 gives a debit of
                            ' -25.00 and a credit of 25.00.
                            Dim debitTrans As New TransactionEntity
                            Dim creditTrans As New TransactionEntity

                            debitTrans.AccountId = 1
                            debitTrans.DocumentId = receiptItemEntity.DocumentId
                            debitTrans.Amount = receiptItemEntity.ChargeTotal.Value * -1
                            debitTrans.PaymentType = "Charge"
                            debitTrans.TransactionType = "Document"
                            debitTrans.Void = False
                            debitTrans.ReceiptVoid = False
                            debitTrans.CreatedDateStamp = Now
                            debitTrans.FeeItemId = 0
                            debitTrans.RefTransId = 0
                            debitTrans.POAReceiptId = 0

                            creditTrans.AccountId = 0
                            creditTrans.DocumentId = receiptItemEntity.DocumentId
                            creditTrans.Amount = receiptItemEntity.ChargeTotal.Value
                            creditTrans.PaymentType = "Cash"
                            creditTrans.TransactionType = "Document"
                            creditTrans.Void = False
                            creditTrans.ReceiptVoid = False
                            creditTrans.CreatedDateStamp = Now
                            creditTrans.FeeItemId = 0
                            creditTrans.RefTransId = 0
                            creditTrans.POAReceiptId = 0

                            Dim transactionForReceipt As New List(Of TransactionEntity)
                            transactionForReceipt.Add(debitTrans)
                            transactionForReceipt.Add(creditTrans)

                            ' The receipt, its single item and both transactions are passed
                            ' together with the document id they belong to.
                            _receiptDal.Value.AddReceipt(receiptEntity, receiptItemEntity, transactionForReceipt, documentEntity.DocumentId)

                            ' The log entry is written only after AddReceipt returns without
                            ' throwing.
                            Dim eventLogArgs = New EventLogArgs() With {
                                .Title = "Receipt Created",
                                .UserId = 1,
                                .Details = String.Format("Receipt {0} was created via DIW utility.", documentReceiptThing.ReceiptNumber),
                                .ItemType = EventItemTypes.Receipt,
                                .Workstation = _GetMachineName()
                            }
                            _utilitiesDal.Value.AddEventLog(eventLogArgs)

                        End If
                    End If

                End If
            Else
                Dim fieldCountMismatch As Boolean = False
                If lineParts.Length <> expectedFieldCount Then
                    documentReceiptThing.WasOrWillBeAdded = False

                    If lineParts.Length > expectedFieldCount Then
                        results.LinesWithExtraFields.Add(currentLine)
                        fieldCountMismatch = True
                    Else
                        results.LinesWithMissingFields.Add(currentLine)
                        fieldCountMismatch = True
                    End If
                End If

                If Not fieldCountMismatch Then
                    _ValidateReceiptImportFieldValues(results, lineParts, documentNumber)
                    _AnalyzeOrValidateReceiptImportData(results, lineParts, documentNumber, documentEntity, receiptEntity, receiptItemEntity)
                End If
            End If
        End If

        Return documentNumber
    End Function

    ''' <summary>
    ''' Fills the entities for one line and flags problems on the matching receipt entry. Returns
    ''' whether the mapped values failed data type validation. Callers only reach it after that
    ''' entry has been found, so mainDocumentObject is not Nothing. Several flags can be set for the
    ''' same receipt.
    ''' </summary>
    Private Function _AnalyzeOrValidateReceiptImportData(ByVal results As DataIntegrationWorkerCreateReceiptResults, ByVal lineParts As String(), ByVal documentNumber As String, ByVal documentEntity As DocumentEntity, ByVal receiptEntity As ReceiptEntity, ByVal receiptItemEntity As ReceiptItemEntity) As Boolean
        Dim mainDocumentObject = results.Receipts.SingleOrDefault(Function(pkItem) pkItem.ReceiptNumber = documentNumber)
        ' The returned flag is passed back unchanged to the caller, which uses it in the create
        ' branch to skip writing.
        Dim failedValidation As Boolean = _IterateMappedReceiptFields(lineParts, documentEntity, receiptEntity, receiptItemEntity, results)

        If failedValidation Then
            mainDocumentObject.WasOrWillBeAdded = False
            mainDocumentObject.DataTypeValidationError = True
        End If
        ' A positive charge with no document number cannot be tied to a document. In every other
        ' case the number is looked up, even when it is blank.
        If receiptItemEntity.ChargeTotal IsNot Nothing AndAlso CDec(receiptItemEntity.ChargeTotal) > 0 AndAlso String.IsNullOrWhiteSpace(documentEntity.DocumentNumber) Then
            mainDocumentObject.WasOrWillBeAdded = False
            mainDocumentObject.MissingDocumentNumber = True
        Else
            ' The receipt number is the document number with a fixed prefix.
            receiptEntity.ReceiptNumber = $"CO{documentEntity.DocumentNumber}"
            Dim lookedUpDocumentId = _documentDal.Value.GetDocumentIdByNumberAndDepartment(documentEntity.DocumentNumber, _wizardData.SharedSettingsPage1.DepartmentId)

            ' Only a positive id counts as found, and it links both the receipt item and the
            ' document entity.
            If lookedUpDocumentId > 0 Then
                receiptItemEntity.DocumentId = CInt(lookedUpDocumentId)
                documentEntity.DocumentId = CInt(lookedUpDocumentId)
            Else
                ' An unknown document is flagged only when there is a charge to record.
                If receiptItemEntity.ChargeTotal IsNot Nothing AndAlso CDec(receiptItemEntity.ChargeTotal) <> 0 Then
                    mainDocumentObject.WasOrWillBeAdded = False
                    mainDocumentObject.DocumentNumberNotFoundInMelriBex = True
                End If
            End If
        End If

        ' An instrument id from the file that does not exist is kept in FileInstrumentId for
        ' reporting and replaced by the configured instrument. This does not by itself stop the
        ' receipt being added.
        If receiptItemEntity.InstrumentId IsNot Nothing AndAlso CInt(receiptItemEntity.InstrumentId) > 0 Then
            Dim instrument = _instrumentDal.Value.GetInstrumentEntity(CInt(receiptItemEntity.InstrumentId), False)

            If instrument Is Nothing Then
                mainDocumentObject.FileInstrumentId = receiptItemEntity.InstrumentId.ToString
                receiptItemEntity.InstrumentId = _wizardData.SharedSettingsPage1.InstrumentId
                mainDocumentObject.InstrumentNotFoundInMelriBex = True
            End If
        Else
            ' Missing, zero or negative instrument ids fall back to the configured instrument
            ' without a flag.
            receiptItemEntity.InstrumentId = _wizardData.SharedSettingsPage1.InstrumentId
        End If

        ' This check runs regardless of the outcome above, so a zero or missing charge always
        ' blocks the add.
        If receiptItemEntity.ChargeTotal Is Nothing OrElse receiptItemEntity.ChargeTotal = 0 Then
            mainDocumentObject.WasOrWillBeAdded = False
            mainDocumentObject.NoChargesInDataFile = True
        End If

        ' An existing customer supplies only its id, and the receipt's name and address fields are
        ' blanked. A missing customer leaves CustomerId unset, so the create step stores 0, and
        ' the name records the id from the file.
        If documentEntity.CustomerId IsNot Nothing AndAlso CInt(documentEntity.CustomerId) > 0 Then
            Dim customerInfo = _customerDal.Value.GetById(CInt(documentEntity.CustomerId))

            If customerInfo IsNot Nothing Then
                receiptEntity.CustomerId = customerInfo.CustomerId
                receiptEntity.CustomerName = String.Empty
                receiptEntity.CustomerAddressLine1 = String.Empty
                receiptEntity.CustomerAddressLine2 = String.Empty
                receiptEntity.CustomerCity = String.Empty
                receiptEntity.CustomerState = String.Empty
                receiptEntity.CustomerZip = String.Empty
            Else
                receiptEntity.CustomerName = $"Converted from id {documentEntity.CustomerId} which does not exist."
            End If
        Else
            ' A positive charge with neither a customer id nor a name is flagged
            ' CustomerNotProvided. This does not stop the receipt being added.
            If (documentEntity.CustomerId Is Nothing OrElse CInt(documentEntity.CustomerId) = 0) AndAlso receiptItemEntity.ChargeTotal IsNot Nothing AndAlso CDec(receiptItemEntity.ChargeTotal) > 0 Then
                If String.IsNullOrWhiteSpace(receiptEntity.CustomerName) Then
                    mainDocumentObject.CustomerNotProvided = True
                    receiptEntity.CustomerName = String.Empty
                End If
            End If
        End If

        Return failedValidation
    End Function

    ''' <summary>
    ''' Records truncation, invalid value and future date findings for each mapped field on one
    ''' line, keyed by documentNumber. It indexes lineParts without a bounds check, and callers only
    ''' call it once the line has exactly expectedFieldCount parts. Empty values and fields with no
    ''' DataType are skipped.
    ''' </summary>
    Private Sub _ValidateReceiptImportFieldValues(ByVal results As DataIntegrationWorkerCreateReceiptResults, ByVal lineParts As String(), ByVal documentNumber As String)
        For Each mappedItem In _wizardData.MappedFieldSettings.MappedFields.Where(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field <> 0)
            Dim fieldValue = lineParts(mappedItem.FieldIndex).Trim()

            If Not String.IsNullOrWhiteSpace(fieldValue) AndAlso mappedItem.MappedMelriBexField.DataType IsNot Nothing Then
                ' A varchar value longer than a numeric MaxLength is reported as truncated. With
                ' MaxLength "10", a 12-character value is listed. A non-numeric MaxLength skips
                ' the check.
                If mappedItem.MappedMelriBexField.DataType.Equals("varchar", StringComparison.OrdinalIgnoreCase) AndAlso IsNumeric(mappedItem.MappedMelriBexField.MaxLength) Then
                    If fieldValue.Length > CInt(mappedItem.MappedMelriBexField.MaxLength) Then
                        results.TruncatedFields.Add(New DataIntegrationWizardTruncatedField() With {.MelriBexField = mappedItem.MappedMelriBexField.Field, .Indentifier = documentNumber, .FieldValue = fieldValue, .MaxLength = CInt(mappedItem.MappedMelriBexField.MaxLength)})
                    End If
                ElseIf Not String.IsNullOrWhiteSpace(fieldValue) AndAlso mappedItem.MappedMelriBexField.DataType.Equals("int", StringComparison.OrdinalIgnoreCase) Then
                    ' A value CLng cannot convert throws and is caught, so unparsable text and
                    ' values outside the two integer bounds both end up in InvalidFields.
                    Try
                        Dim fieldValueAsNumber = CLng(fieldValue)
                        If fieldValueAsNumber < sql_server_min_int_value OrElse fieldValueAsNumber > sql_server_max_int_value Then
                            results.InvalidFields.Add(New DataIntegrationWizardInvalidField() With {.MelriBexField = mappedItem.MappedMelriBexField.Field, .Identifier = documentNumber, .FieldValue = fieldValue, .DataType = mappedItem.MappedMelriBexField.DataType})
                        End If
                    Catch ex As Exception
                        results.InvalidFields.Add(New DataIntegrationWizardInvalidField() With {.MelriBexField = mappedItem.MappedMelriBexField.Field, .Identifier = documentNumber, .FieldValue = fieldValue, .DataType = mappedItem.MappedMelriBexField.DataType})
                    End Try
                ElseIf Not String.IsNullOrWhiteSpace(fieldValue) AndAlso mappedItem.MappedMelriBexField.DataType.ToLower().Contains("date") Then
                    ' Each failure in this block either adds an invalid field or throws. The catch
                    ' below turns thrown failures into InvalidFields entries.
                    Try
                        If mappedItem.MappedMelriBexField.Field <> DataIntegrationWizardMelriBexFields.LastModifiedTime AndAlso IsDate(fieldValue) Then
                            Dim fieldValueAsDate = CDate(fieldValue)
                            If fieldValueAsDate < SqlTypes.SqlDateTime.MinValue OrElse fieldValueAsDate > SqlTypes.SqlDateTime.MaxValue Then
                                results.InvalidFields.Add(New DataIntegrationWizardInvalidField() With {.MelriBexField = mappedItem.MappedMelriBexField.Field, .Identifier = documentNumber, .FieldValue = fieldValue, .DataType = mappedItem.MappedMelriBexField.DataType})
                            End If
                            ' A valid date after the current time is reported separately from
                            ' invalid ones.
                            If fieldValueAsDate > Now Then
                                results.FutureDateFields.Add(New DataIntegrationWizardFutureDateField() With {.MelriBexField = mappedItem.MappedMelriBexField.Field, .Identifier = documentNumber, .FieldValue = fieldValue})
                            End If
                        ElseIf mappedItem.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.LastModifiedTime Then
                            Dim minDate As New Date(SqlTypes.SqlDateTime.MinValue.Value.Year, SqlTypes.SqlDateTime.MinValue.Value.Month, SqlTypes.SqlDateTime.MinValue.Value.Day)

                            Dim workTime As String = $"{minDate.ToShortDateString()} {fieldValue}"
                            If Not IsDate(workTime) Then
                                Throw New Exception("Value is not a time.")
                            End If
                        Else
                            ' Any other date-typed value that is not a date is thrown here and
                            ' recorded as invalid by the catch.
                            Throw New Exception("Value is not a date.")
                        End If
                    Catch ex As Exception
                        results.InvalidFields.Add(New DataIntegrationWizardInvalidField() With {.MelriBexField = mappedItem.MappedMelriBexField.Field, .Identifier = documentNumber, .FieldValue = fieldValue, .DataType = mappedItem.MappedMelriBexField.DataType})
                    End Try
                End If
            End If
        Next
    End Sub

End Class
