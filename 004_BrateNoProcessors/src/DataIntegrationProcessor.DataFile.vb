Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.EventLog
Imports BrateNo.Common.Events
Imports BrateNo.Common.Helpers
Imports BrateNo.Common.Interfaces
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.DataAccess.DAL
Imports BrateNo.DataAccess.Data

Partial Public Class DataIntegrationProcessor


#Region "Fields"

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Reads the data file one line at a time and matches each record to a document, by Id or by
    ''' number within the selected department. It then analyzes, creates, updates or validates the
    ''' document according to Step2Choice. isValidating selects the validating pass for the update
    ''' and create choices.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UnitTestIssues)>
    Private Function _ReadDataFile(ByVal isValidating As Boolean) As DataIntegrationWorkerReadFileResults

        Dim result As New DataIntegrationWorkerReadFileResults
        Dim l As Integer
        Dim fields As String()
        Dim totalNumberOfFieldsInEachRecord As Integer
        Dim dataFileInstrumentImportResults As New List(Of DataIntegrationWizardImportedInstrument)
        Dim dataFileCityImportResults As New List(Of DataIntegrationWizardImportedCity)

        Dim documentNumber As String = String.Empty
        Dim documentIdHasValue As Boolean
        Dim documentIdText As String = String.Empty
        Dim documentIdNumber As Long?
        Dim documentSuccessfullyLocated As Boolean
        Dim documentIdFieldHasValue As Boolean

        Dim book As String = String.Empty
        Dim page As String = String.Empty

        Dim documentSortOrders As DocumentSortOrders

        ' ReadLines streams the file, so it stays open until the loop ends or a cancel exits it.
        For Each line As String In IO.File.ReadLines(_wizardData.SharedSettingsPage1.DataFile)

            Try
                'clear out variables for new line imported from the data file
                documentNumber = String.Empty
                ' These resets keep a blank or unmapped field from inheriting the previous
                ' record's number, Id, found flags, book or page.
                documentIdHasValue = False

                documentIdNumber = Nothing
                documentSuccessfullyLocated = False
                documentIdFieldHasValue = False

                book = String.Empty
                page = String.Empty

                'quit looping if we are canceling out
                If Me.IsCancelling Then Exit For

                ' Blank lines skip only the duplicate check; they are still split and go through
                ' the steps below.
                If Not String.IsNullOrWhiteSpace(line) Then
                    'make sure this line is not a duplicate (based on the number and the type)
                    _CheckForDuplicateLine(result.Lines, result.DuplicateLines, line)
                End If

                'separate all the fields of data in the line
                fields = line.Split(CChar(If(_wizardData.SharedSettingsPage1.DataFileDelimiter.Equals("vbtab", StringComparison.OrdinalIgnoreCase), vbTab, _wizardData.SharedSettingsPage1.DataFileDelimiter)))

                'set the total number of fields in each line from the data file
                If totalNumberOfFieldsInEachRecord = 0 Then
                    ' The first line read, which is the header when there is one, fixes the
                    ' expected field count. Every later record is compared against it, and a
                    ' record with a different count is recorded instead of processed.
                    totalNumberOfFieldsInEachRecord = fields.Length
                End If

                'only process this record in the data file if:
                '( the user chose NOT to include a header record ) or ( this is not the top/header record in the file )
                If Not _wizardData.SharedSettingsPage1.DataFileHasHeaders OrElse l > 0 Then

                    'first check to make sure a document number field has been mapped
                    Dim mappedDocumentNumberField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.DocumentNumber)

                    ' SingleOrDefault throws when the same MelriBex field is mapped more than
                    ' once, so each field may be mapped at most once. An unmapped field gives
                    ' Nothing and its value stays empty.
                    Dim mappedDocumentIdField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.DocumentId)

                    Dim mappedBookField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Book)

                    Dim mappedPageField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.Page)


                    If mappedDocumentIdField IsNot Nothing Then
                        'verify the Document Id field is a number and keep it
                        documentIdHasValue = True
                        documentIdText = If(fields.Length > mappedDocumentIdField.FieldIndex, fields(mappedDocumentIdField.FieldIndex).Trim(), String.Empty)

                        If IsNumeric(documentIdText) Then
                            ' IsNumeric accepts decimals and CInt rounds them to even, so "12.5"
                            ' becomes 12 and "13.5" becomes 14. Numeric text outside the Integer
                            ' range makes CInt throw, and the Catch below rethrows it, ending the
                            ' whole read.
                            documentIdNumber = CInt(documentIdText)
                        End If
                    End If


                    If mappedDocumentNumberField IsNot Nothing Then
                        'if there is a document number field that is mapped to then get the value from the field
                        If fields.Length > mappedDocumentNumberField.FieldIndex Then
                            documentNumber = fields(mappedDocumentNumberField.FieldIndex).Trim()
                        End If

                        'use the existing results document collection to see if the DataIntegrationWizardDocument is already 
                        'in the wizard progress to avoid retrieving it again from the database
                        If Not String.IsNullOrWhiteSpace(documentNumber) Then
                            ' Located here means the number already appeared on an earlier line of
                            ' this file, not that it exists in the database. A repeated number
                            ' reuses the first entry in result.Documents and keeps its flags. It
                            ' also writes no further output line, because every output write below
                            ' runs only when this is False.
                            documentSuccessfullyLocated = result.Documents.Any(Function(item) item.DocumentNumber = documentNumber)

                            If mappedBookField IsNot Nothing Then
                                'get the Book field value if the line has it
                                If fields.Length > mappedBookField.FieldIndex Then
                                    book = fields(mappedBookField.FieldIndex).Trim()
                                End If
                            End If
                            If mappedPageField IsNot Nothing Then
                                'get the Page field value if the line has it
                                If fields.Length > mappedPageField.FieldIndex Then
                                    page = fields(mappedPageField.FieldIndex).Trim()
                                End If
                            End If

                            'check for the document sort information
                            documentSortOrders = _GetSortOrders(documentNumber)

                            'Attempt to get the correct document by version ID. This is the 
                            'term that the customer uses that we labeled 'documentIdNumber'
                            If documentIdNumber.HasValue AndAlso documentIdNumber.Value > 0 Then
                                Dim viaId = _documentDal.Value.GetDocumentEntity(CInt(documentIdNumber.Value), False, Nothing)
                                documentIdFieldHasValue = (viaId IsNot Nothing)

                                If viaId IsNot Nothing Then
                                    ' Keeps the Id of the entity actually returned rather than the
                                    ' parsed value.
                                    documentIdNumber = viaId.DocumentId
                                End If

                            End If

                            'First lets make sure we get a document Entity by looking for a
                            'non-null documentVersionId variable.
                            If Not documentIdFieldHasValue Then

                                'We were unable to retrieve a documentId. 
                                'This may not be valid if multiple docs saved by 1BX
                                If Not documentIdNumber.HasValue OrElse documentIdNumber.Value = 0 Then
                                    'Set the incorrect 1bx retrieved documentId to the correct one
                                    documentIdNumber = _documentDal.Value.GetDocumentIdByNumberAndDepartment(documentNumber, _wizardData.SharedSettingsPage1.DepartmentId)

                                    documentIdFieldHasValue = (documentIdNumber.Value > 0)

                                Else
                                    'This first condition is True if a provided documentId is invalid
                                    Dim potentialBadDoc = _documentDal.Value.GetDocumentIdByNumberAndDepartment(documentNumber, _wizardData.SharedSettingsPage1.DepartmentId)

                                    documentIdFieldHasValue = (potentialBadDoc > 0)
                                    If documentIdFieldHasValue Then
                                        documentIdNumber = potentialBadDoc
                                    End If

                                End If

                            End If

                            'if the result documents list does not have the DataIntegrationWizardDocument
                            'then add the DataIntegrationWizardDocument to the list
                            If Not documentSuccessfullyLocated Then
                                Dim datintwizDoc As New DataIntegrationWizardDocument(documentNumber, documentIdNumber, documentIdFieldHasValue)

                                ' Create marks only documents not found, and the two update
                                ' choices mark only found ones. AnalyzeData and
                                ' UpdateDataOnlyIfExists leave both flags False, which is why the
                                ' UpdateDataOnlyIfExists test further down relies on
                                ' WasFoundInSystemOrSource.
                                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.Create AndAlso Not documentIdFieldHasValue Then
                                    datintwizDoc.WasOrWillBeAdded = True
                                ElseIf (_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.UpdateDocumentAndData OrElse _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.updateDataOnly) AndAlso documentIdFieldHasValue Then
                                    datintwizDoc.WasOrWillBeUpdated = True
                                End If

                                datintwizDoc.WasFoundInSystemOrSource = documentIdFieldHasValue
                                datintwizDoc.Book = book
                                datintwizDoc.Page = page

                                result.Documents.Add(datintwizDoc)
                            End If

                        End If

                        ' AnalyzeData takes this branch whether or not isValidating is set, so the
                        ' validating branch at the end never sees that choice.
                        If (Not String.IsNullOrWhiteSpace(documentNumber) OrElse (documentIdNumber.HasValue AndAlso documentIdNumber.Value > 0)) AndAlso _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeData Then
                            Dim document As DataIntegrationWizardDocument

                            If documentIdNumber.HasValue AndAlso documentIdNumber.Value > 0 Then
                                document = result.Documents.SingleOrDefault(Function(item) item.DocumentId = documentIdNumber.Value)

                                If document Is Nothing Then
                                    'get the document object that we understand is in the system because we have the document Id
                                    document = result.Documents.SingleOrDefault(Function(item) item.DocumentNumber = documentNumber)
                                End If
                            Else
                                'get the document object that we think is in the system but don't really know (based on the document number)
                                document = result.Documents.SingleOrDefault(Function(item) item.DocumentNumber = documentNumber)
                            End If

                            'check to see if the line has the correct number of fields; if not mark it has having extra fields or missing fields
                            If fields.Length <> totalNumberOfFieldsInEachRecord Then
                                document.WasOrWillBeAdded = False
                                document.WasOrWillBeUpdated = False

                                'mark this line as not having the right number of fields
                                If fields.Length > totalNumberOfFieldsInEachRecord Then
                                    'add this line to the list of lines with the extra fields
                                    document.LinesWithExtraFields.Add(line)
                                Else
                                    'add this line to the list of lines with missing fields
                                    document.LinesWithMissingFields.Add(line)
                                End If
                            End If

                            If fields.Length = totalNumberOfFieldsInEachRecord Then

                                ' Values are keyed by the Id when it is positive, otherwise by the
                                ' document number.
                                _ValidateDataFieldValues(result, fields, If(documentIdNumber.HasValue AndAlso documentIdNumber.Value > 0, documentIdNumber.Value.ToString(), documentNumber))

                                Dim documentDataAnalyzed As Boolean = _AnalyzeOrValidateData(result, fields, documentNumber, documentIdNumber, isValidating, documentSuccessfullyLocated)

                                'if the document does not currently exist in the database then
                                If Not documentSuccessfullyLocated Then
                                    'added on 01/05/2020 per ACQ-2510 
                                    Dim outputFileName As String = _SetDataOutputFileName(documentIdFieldHasValue, isValidating, documentDataAnalyzed)

                                    ' Each outcome line is appended, so one file collects every
                                    ' line of that outcome for the run while StartTime stays the
                                    ' same.
                                    Dim outputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)
                                    Dim outputData As New List(Of String)
                                    outputData.Add($"{documentNumber} - Book: {book} Page: {page}")
                                    IO.File.AppendAllLines(outputFilePath, outputData)
                                End If

                            End If

                        ElseIf (Not String.IsNullOrWhiteSpace(documentNumber) OrElse (documentIdNumber.HasValue AndAlso documentIdNumber.Value > 0)) AndAlso _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.Create AndAlso Not isValidating Then
                            Dim document As DataIntegrationWizardDocument

                            'process new document creation based on the document number and version and data values from the data file 
                            'get the document object that we think is in the system but don't really know (based on the document number)
                            document = result.Documents.Where(Function(item) item.DocumentNumber = documentNumber).SingleOrDefault()

                            'check to see if the line has the correct number of fields; if not mark it has having extra fields or missing fields
                            If fields.Length <> totalNumberOfFieldsInEachRecord Then
                                document.WasOrWillBeAdded = False

                                'mark this line as not having the right number of fields
                                If fields.Length > totalNumberOfFieldsInEachRecord Then
                                    'add this line to the list of lines with the extra fields
                                    document.LinesWithExtraFields.Add(line)
                                Else
                                    'add this line to the list of lines with missing fields
                                    document.LinesWithMissingFields.Add(line)
                                End If
                            End If

                            ' For a found document whose line has the right field count the second
                            ' test holds whenever the number is non-blank, since the block above
                            ' always leaves that number in result.Documents.
                            Dim documentReadyToBeAdded As Boolean = (Not documentIdFieldHasValue AndAlso document.WasOrWillBeAdded) OrElse (documentIdFieldHasValue AndAlso fields.Length = totalNumberOfFieldsInEachRecord AndAlso result.Documents.Any(Function(item) item.DocumentNumber = documentNumber))

                            If documentReadyToBeAdded Then

                                'actually create the document in the repository (if set it to be added in the analyze step)
                                Dim wasDocumentCreated As Boolean = _ProcessDocumentAndDataFromDataFile(line, result, documentSuccessfullyLocated, documentSortOrders)

                                If Not documentSuccessfullyLocated Then
                                    Dim outputFileName As String = _SetDataOutputFileName(documentIdFieldHasValue, isValidating, wasDocumentCreated)

                                    Dim outputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)
                                    Dim outputData As New List(Of String)
                                    outputData.Add($"{documentNumber} - Book: {book} Page: {page} Instrument: {document.FinalInstrument}")
                                    IO.File.AppendAllLines(outputFilePath, outputData)
                                End If

                            End If

                        ElseIf (Not String.IsNullOrWhiteSpace(documentNumber) AndAlso (_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.updateDataOnly OrElse _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.UpdateDocumentAndData) AndAlso Not isValidating) OrElse (Not String.IsNullOrWhiteSpace(documentNumber) AndAlso _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.UpdateDataOnlyIfExists AndAlso Not isValidating) Then
                            Dim document As DataIntegrationWizardDocument

                            'process document and data update options based on the document number and version and data values from the data file
                            'get the document object that we think is in the system but don't really know (based on the document number)
                            document = result.Documents.Where(Function(item) item.DocumentNumber = documentNumber).SingleOrDefault()

                            'check to see if the line has the correct number of fields; if not mark it has having extra fields or missing fields
                            If fields.Length <> totalNumberOfFieldsInEachRecord Then
                                document.WasOrWillBeAdded = False
                                document.WasOrWillBeUpdated = False

                                'mark this line as not having the right number of fields
                                If fields.Length > totalNumberOfFieldsInEachRecord Then
                                    'add this line to the list of lines with the extra fields
                                    document.LinesWithExtraFields.Add(line)
                                Else
                                    'add this line to the list of lines with missing fields
                                    document.LinesWithMissingFields.Add(line)
                                End If
                            End If

                            ' Under UpdateDataOnlyIfExists neither flag is ever set, so existence
                            ' and the line's field count decide whether the line is applied.
                            If (document.WasOrWillBeAdded OrElse document.WasOrWillBeUpdated) OrElse (_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.UpdateDataOnlyIfExists AndAlso document.WasFoundInSystemOrSource AndAlso fields.Length = totalNumberOfFieldsInEachRecord) Then

                                'actually update the document in the repository
                                Dim wasUpdatedOrCreated = _ProcessDocumentAndDataFromDataFile(line, result, documentSuccessfullyLocated, documentSortOrders)

                                ' UpdateDataOnlyIfExists gets no output line.
                                ' _SetDataOutputFileName has no branch for that choice and returns
                                ' an empty string, so the combined path would be the output folder
                                ' itself.
                                If Not documentSuccessfullyLocated AndAlso _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.UpdateDataOnlyIfExists Then
                                    Dim outputFileName As String = _SetDataOutputFileName(documentIdFieldHasValue, isValidating, wasUpdatedOrCreated)
                                    Dim outputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)
                                    Dim outputData As New List(Of String)
                                    outputData.Add($"{documentNumber} - Book: {book} Page: {page} Instrument: {document.FinalInstrument}")
                                    IO.File.AppendAllLines(outputFilePath, outputData)
                                End If

                            End If

                        ElseIf Not String.IsNullOrWhiteSpace(documentNumber) AndAlso isValidating Then
                            Dim document As DataIntegrationWizardDocument

                            'process validation based on the document number
                            'get the document object that we think is in the system but don't really know (based on the document number)
                            document = result.Documents.Where(Function(item) item.DocumentNumber = documentNumber).SingleOrDefault()


                            'check to see if the line has the correct number of fields; if not mark it has having extra fields or missing fields
                            If fields.Length <> totalNumberOfFieldsInEachRecord Then
                                document.WasOrWillBeAdded = False
                                document.WasOrWillBeUpdated = False

                                'mark this line as not having the right number of fields
                                If fields.Length > totalNumberOfFieldsInEachRecord Then
                                    'add this line to the list of lines with the extra fields
                                    document.LinesWithExtraFields.Add(line)
                                Else
                                    'add this line to the list of lines with missing fields
                                    document.LinesWithMissingFields.Add(line)
                                End If
                            End If

                            ' Only documents still marked for adding or updating are validated. A
                            ' field count mismatch above has already cleared both flags.
                            If document.WasOrWillBeAdded OrElse document.WasOrWillBeUpdated Then

                                'validate the document in the repository
                                Dim documentDataAnalyzed As Boolean = _AnalyzeOrValidateData(result, fields, documentNumber, documentIdNumber, isValidating, documentSuccessfullyLocated)

                                ' Same exclusion as in the update branch: no file name exists for
                                ' UpdateDataOnlyIfExists.
                                If Not documentSuccessfullyLocated AndAlso _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.UpdateDataOnlyIfExists Then
                                    Dim outputFileName As String = _SetDataOutputFileName(documentIdFieldHasValue, isValidating, documentDataAnalyzed)

                                    Dim outputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)
                                    Dim outputData As New List(Of String)
                                    outputData.Add($"{documentNumber} - Book: {book} Page: {page} Instrument: {document.FinalInstrument}")
                                    IO.File.AppendAllLines(outputFilePath, outputData)
                                End If

                            End If

                        End If

                    End If

                    ' Published once per line after the header. RecordCount is incremented in
                    ' Finally afterwards, so the value sent does not yet include this line.
                    AlbeTecModule.BrateNoEventAggregator.GetEvent(Of DataIntegrationWorkerBackgroundWorkerReportedProgress)().Publish(result.RecordCount)

                End If

            Catch ex As Exception
                Throw ex
            Finally
                'increment the line counter
                If Not String.IsNullOrWhiteSpace(documentNumber) Then
                    ' Finally runs also on Exit For and on a thrown exception. RecordCount counts
                    ' every line with a non-blank document number, including repeated numbers and
                    ' lines with the wrong field count. The header and blank lines are not
                    ' counted.
                    result.RecordCount += 1
                End If
                ' l counts every line read, blank ones and the header included; it only serves to
                ' skip the first line when the file has headers.
                l += 1
            End Try

        Next

        result.InstrumentImportResults = dataFileInstrumentImportResults
        result.CityImportResults = dataFileCityImportResults

        Return result

    End Function


    ''' <summary>
    ''' Builds the outcome file name from the prefix, an underscore, StartTime as yyyyMMddHHmmss and
    ''' ".txt". AnalyzeData splits only on existsInMelriBex. The update choices count a document
    ''' as updated only when it exists and willBeAddedOrUpdated is True. Create counts it as created
    ''' only when it does not exist and willBeAddedOrUpdated is True. Any other choice returns an
    ''' empty string.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoTestNeeded)>
    Private Function _SetDataOutputFileName(ByVal existsInMelriBex As Boolean, ByVal isValidating As Boolean, ByVal willBeAddedOrUpdated As Boolean) As String
        Dim retVal As String = String.Empty

        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeData Then
            retVal = String.Format("{0}_{1}.txt", If(existsInMelriBex, data_validate_docs_found_file_name, data_analyze_docsnotfound_file_name), StartTime.ToString("yyyyMMddHHmmss"))

        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.updateDataOnly Or _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.UpdateDocumentAndData Then
            If isValidating Then
                retVal = String.Format("{0}_{1}.txt", If(existsInMelriBex AndAlso willBeAddedOrUpdated, data_validate_docs_updated_file_name, data_validate_docs_not_updated_file_name), StartTime.ToString("yyyyMMddHHmmss"))
            Else
                retVal = String.Format("{0}_{1}.txt", If(existsInMelriBex AndAlso willBeAddedOrUpdated, data_docs_updated_file_name, data_docs_not_updated_file_name), StartTime.ToString("yyyyMMddHHmmss"))
            End If

        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.Create Then
            If isValidating Then
                retVal = String.Format("{0}_{1}.txt", If(Not existsInMelriBex AndAlso willBeAddedOrUpdated, data_validate_docs_created_file_name, data_validate_docs_not_created_file_name), StartTime.ToString("yyyyMMddHHmmss"))
            Else
                retVal = String.Format("{0}_{1}.txt", If(Not existsInMelriBex AndAlso willBeAddedOrUpdated, data_docs_created_file_name, data_docs_not_created_file_name), StartTime.ToString("yyyyMMddHHmmss"))
            End If

        End If

        Return retVal

    End Function


#End Region

End Class
