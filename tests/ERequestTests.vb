Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Services
Imports Xunit

''' <summary>
''' eRequests (vital-record orders): a request with its documents saved, listed and processed, the
''' option sets of the request forms' PDF fields, and the birth and death record searches, through ERequestService
''' on a fresh database.
''' </summary>
Public Class ERequestTests

    ''' <summary>
    ''' Creates a new database and runs each statement, in order, on its own command over one open
    ''' connection. A failing statement throws and stops the rest. It returns the connection string
    ''' for an ERequestService.
    ''' </summary>
    Private Shared Function NewDatabase(ParamArray statements As String()) As String
        Dim connectionString = TestDatabase.Create()
        Using connection = SqlServer.SqliteFiles.OpenConnection(connectionString)
            For Each statement In statements
                Using command = connection.CreateCommand()
                    command.CommandText = statement
                    command.ExecuteNonQuery()
                End Using
            Next
        End Using
        Return connectionString
    End Function

    ''' <summary>
    ''' These are the lookup rows that form 3 needs: its type, PDF path, receipting instrument,
    ''' source and department. The status names the tests assert on ("Received", "All Items
    ''' Fulfilled", "Rejected") come from these rows.
    ''' </summary>
    Private Shared ReadOnly FormRows As String() = {
        "INSERT INTO eRequestStatuses (ERequestStatusId, Name) VALUES (1, 'Received')",
        "INSERT INTO eRequestStatuses (ERequestStatusId, Name) VALUES (2, 'All Items Fulfilled')",
        "INSERT INTO eRequestDocumentStatuses (eRequestDocumentStatusId, Name) VALUES (1, 'Received')",
        "INSERT INTO eRequestDocumentStatuses (eRequestDocumentStatusId, Name) VALUES (4, 'Rejected')",
        "INSERT INTO eRequestDocumentSources (ERequestDocumentSourceId, Description) VALUES (1, 'Vitals')",
        "INSERT INTO eRequestTypes (ERequestTypeId, Name) VALUES (2, 'Birth Certificate')",
        "INSERT INTO Departments (DeptID, DeptName) VALUES (5, 'Vitals')",
        "INSERT INTO Instruments (InstrumentID, Name, IsDocumentType) VALUES (7, 'Birth Copy', 1)",
        "INSERT INTO Sources (SourceID, SourceName) VALUES (1, 'Online')",
        "INSERT INTO DataTypes (DataTypeId, DataTypeDescription) VALUES (4, 'List')",
        "INSERT INTO eRequestForms (ERequestFormId, ERequestTypeId, ProductId, PDFPath, ReceiptInstrumentId, DefaultSourceId, ReceiptDepartmentId, Name) VALUES (3, 2, 'B1', 'birth.pdf', 7, 1, 5, 'Birth copy')"}

    <Fact>
    Public Sub RequestWithADocumentIsListedAndItsProcessingIsKept()
        Dim service As New ERequestService(NewDatabase(FormRows))
        Dim request As New ERequestEntity With {.RequestNumber = 1001, .Customer = "Dana Reyes", .CustomerEmail = "dana@example.org",
            .SubmittedDate = New Date(2026, 3, 2), .OriginalXML = "<order number=""1001""/>", .StatusId = ERequestOrderStatuses.Received, .PaymentConfirmationNumber = "PAY-77"}
        ' The request is saved first so that its generated ERequestID can link the document.
        service.SaveERequest(request)
        service.SaveERequestDocument(New ERequestDocumentEntity With {.ERequestId = request.ERequestID, .ERequestFormId = 3,
            .ERequestDocumentStatusId = ERequestOrderRequestStatuses.Received, .DocumentSourceId = 1, .DocumentData = "<child name=""Ana""/>", .RequestedByName = "Dana Reyes", .NumberOfCopies = 2,
            .VitalsOrderRequestId = "V-500", .ECertify = True})

        ' A lowercase fragment of the customer name, together with the Received status, finds the
        ' request with its one document. A Vitals request number that matches nothing returns an
        ' empty list.
        Dim row = service.GetERequestsForGrid(New ERequestsSearchCriteria With {.Status = ERequestOrderStatuses.Received, .CustomerName = "reyes"}).Single()
        Assert.Equal({"Dana Reyes", "Received", "PAY-77"}, {row.Customer, row.Status, row.PaymentConfirmationNumber})
        Assert.Equal(1, row.DocumentCount)
        Assert.Equal(1, service.GetRecievedPackageCount())
        Assert.Empty(service.GetERequestsForGrid(New ERequestsSearchCriteria With {.VitalsRequestNumber = "V-999"}))

        ' The DTO joins the form name, the receipting instrument's name and the form's PDF path
        ' onto each document.
        Dim dto = service.GetERequestDTO(request.ERequestID)
        Dim item = dto.Documents.Single()
        Assert.Equal({"Birth copy", "Birth Copy", "birth.pdf"}, {item.ERequestFormName, item.ReceiptingInstrumentName, item.FormPDFPath})
        ' The document is rejected with two reasons, of which only one is checked, and is marked
        ' certify-processed. The request itself is set to fulfilled with a processed date.
        item.StatusId = ERequestOrderRequestStatuses.Rejected
        item.RejectionReasons.Add(New BrateNo.Common.Bindings.ERequests.RejectionBinding With {.Reason = "No record found", .IsChecked = True})
        item.RejectionReasons.Add(New BrateNo.Common.Bindings.ERequests.RejectionBinding With {.Reason = "Not entitled", .IsChecked = False})
        service.UpdateRequestDocumentFromUser(item)
        service.SetCertifyProcessedForERequestDocument(String.Empty, item.ERequestItemId)
        dto.StatusId = ERequestOrderStatuses.AllItemsFulfilled
        dto.DateProcessed = New Date(2026, 3, 3)
        service.UpdateRequestFromUser(dto)

        ' Reading back shows the status names, the processed date and the certify flag. Only the
        ' checked reason is kept. The received count drops to 0 because the request is no longer
        ' Received.
        Dim stored = service.GetERequestDTO(request.ERequestID)
        Assert.Equal("All Items Fulfilled", stored.Status)
        Assert.Equal(New Date(2026, 3, 3), stored.DateProcessed.Value)
        Dim storedItem = stored.Documents.Single()
        Assert.Equal("Rejected", storedItem.Status)
        Assert.True(storedItem.ECertifyProcessed)
        Assert.Equal({"No record found"}, storedItem.RejectionReasons.Select(Function(r) r.Reason))
        Assert.Equal(0, service.GetRecievedPackageCount())
    End Sub

    <Fact>
    Public Sub OptionSetWithDuplicateOrSpacedKeysIsRefusedAndOneInUseCannotBeDeleted()
        ' A small file named birth.pdf in a temporary folder becomes form 3's PDF. The Resources
        ' folder is only named in Options, and the later assert shows the save copying the PDF
        ' into its "eRequest Forms" subfolder.
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        Dim pdf = IO.Path.Combine(folder, "birth.pdf")
        IO.File.WriteAllText(pdf, "%PDF-1.4")
        Dim resources = IO.Path.Combine(folder, "Resources")
        Dim service As New ERequestService(NewDatabase(FormRows.Concat({
            "UPDATE eRequestForms SET PDFPath = '" & pdf & "'",
            "INSERT INTO Options (OptionKey, OptionValue) VALUES ('resource_path', '" & resources & "')"}).ToArray()))
        ' The duplicate check treats "F" and "F " as the same key. "M X" contains a space. Both
        ' messages come back, the duplicate first, and nothing is stored.
        Dim badSet As New ERequestFieldValueOptionSetEntity With {.Name = "Gender", .ERequestFieldValueOptionSetKey = "GENDER",
            .Options = New List(Of ERequestPDFFieldValueOptionEntity) From {
                New ERequestPDFFieldValueOptionEntity With {.Key = "F", .Value = "Female"},
                New ERequestPDFFieldValueOptionEntity With {.Key = "F ", .Value = "Woman"},
                New ERequestPDFFieldValueOptionEntity With {.Key = "M X", .Value = "Male"}}}
        Assert.Equal({"There are options with duplicate values for the ""Key"" field. ""Key"" must be unique.",
                      "There are options that the ""Key"" field contains spaces. ""Key"" must not have spaces."},
                     service.SaveFieldValueOptionSet(badSet, True).Select(Function(v) v.Message))
        Assert.Empty(service.GetFieldValueOptionSetListing())
        ' A set without its key is refused with that single message.
        Assert.Equal({"""Key"" is required."},
                     service.SaveFieldValueOptionSet(New ERequestFieldValueOptionSetEntity With {.Name = "Gender",
                         .Options = New List(Of ERequestPDFFieldValueOptionEntity) From {New ERequestPDFFieldValueOptionEntity With {.Key = "F", .Value = "Female"}}}, True).Select(Function(v) v.Message))

        ' A valid set is stored with its two options. A value is looked up by set ID and option
        ' key. The key-exists check matches "gender" against "GENDER", so it ignores case.
        Dim goodSet As New ERequestFieldValueOptionSetEntity With {.Name = "Gender", .ERequestFieldValueOptionSetKey = "GENDER",
            .Options = New List(Of ERequestPDFFieldValueOptionEntity) From {
                New ERequestPDFFieldValueOptionEntity With {.Key = "F", .Value = "Female"},
                New ERequestPDFFieldValueOptionEntity With {.Key = "M", .Value = "Male"}}}
        Assert.Empty(service.SaveFieldValueOptionSet(goodSet, True))
        Dim listed = service.GetFieldValueOptionSetListing().Single()
        Assert.Equal(2, listed.OptionCount)
        Assert.Equal("Male", service.GetPDFFieldValueOptionValue(listed.ERequestFieldValueOptionSetId, "M"))
        Assert.True(service.DoesERequestFieldValueOptionSetKeyExist("gender", 0))

        ' A List field linked to the set is added to form 3 and saved. The set is then in use, so
        ' deleting it is refused with a message naming its ID, and the field remains on the form.
        Dim form = service.GetERequestFormWithFields(3)
        form.FormFields.Add(New ERequestPDFFieldEntity With {.FieldName = "Sex", .PDFFileDataType = "List", .DisplayText = "Sex",
            .DataTypeId = ERequestDataTypes.List, .ERequestFieldValueOptionSetId = listed.ERequestFieldValueOptionSetId})
        Assert.Empty(service.SaveERequestForm(form))
        Assert.True(IO.File.Exists(IO.Path.Combine(resources, "eRequest Forms", "birth.pdf")))
        Assert.Equal("Cannot delete eRequest PDF Field Value Option Set with ID: " & listed.ERequestFieldValueOptionSetId & " because it is currently attached to an active eRequest PDF Form",
                     service.DeletePDFFieldValueOptionSet(listed.ERequestFieldValueOptionSetId).Single().Message)
        Assert.Equal("Sex", service.GetERequestFormWithFields(3).FormFields.Single().FieldName)
    End Sub

    <Fact>
    Public Sub BirthSearchMatchesNamesByTheirSearchTypesAndFindsTheRecordedDocument()
        ' Three records are stored. Record 1 is a birth with document 40 and both parents. Record
        ' 2 is a birth whose surname starts with the same letters but has no document. Record 3 is
        ' a death record with record 1's name.
        Dim service As New ERequestService(NewDatabase(
            "INSERT INTO Documents (DocID, DocNumber, RecordDateTime, Pages) VALUES (40, 'B-2001-40', '2001-05-03', 1)",
            "INSERT INTO BirthAndDeath (BirthDeathID, DocID, RecordType, FirstName, LastName, Mother, Father, BirthDate, Gender) VALUES (1, 40, 'Birth', 'Ana', 'Lindqvist', 'Maria Lindqvist', 'Per Lindqvist', '2001-05-01', 'F')",
            "INSERT INTO BirthAndDeath (BirthDeathID, DocID, RecordType, FirstName, LastName, BirthDate, Gender) VALUES (2, 0, 'Birth', 'Anders', 'Lind', '1999-01-01', 'M')",
            "INSERT INTO BirthAndDeath (BirthDeathID, DocID, RecordType, FirstName, LastName, DeathDate) VALUES (3, 0, 'Death', 'Ana', 'Lindqvist', '2020-01-01')"))

        ' Begins-with on "lind" matches both births. Contains on the first parent narrows the
        ' result to record 1, and the death record never matches a birth search. The second parent
        ' comes back as ParentName2, with the document number.
        Dim found = service.PerformBirthSearch(New ERequestBirthSearchCriteria With {.LastName = "lind", .LastNameSearchType = SearchTypes.BeginsWith,
            .Parent1 = "maria", .Parent1SearchType = SearchTypes.Contains}).Single()
        Assert.Equal({"Ana", "B-2001-40", "Per Lindqvist"}, {found.FirstName, found.DocumentNumber, found.ParentName2})
        ' Without the parent filter, both birth records match.
        Assert.Equal(2, service.PerformBirthSearch(New ERequestBirthSearchCriteria With {.LastName = "Lind", .LastNameSearchType = SearchTypes.BeginsWith}).Count)
        ' Equals needs the whole surname, so only record 2 matches that, and its gender M fails
        ' the F filter, leaving nothing.
        Assert.Empty(service.PerformBirthSearch(New ERequestBirthSearchCriteria With {.LastName = "Lind", .LastNameSearchType = SearchTypes.Equals, .Gender = "F"}))
        ' The auto search matches first name, last name and birth date regardless of letter case,
        ' and returns record 1's DocumentId, 40.
        Assert.Equal(40, service.PerformBirthCertificateAutoSearch(New ERequestAutoSearchCriteria With {.FirstName = "ana", .LastName = "LINDQVIST", .DateOfBirth = New Date(2001, 5, 1)}).Single().DocumentId)
    End Sub

    <Fact>
    Public Sub DeathSearchFindsTheStoredRecordByTheSsnTyped()
        ' Stored SSNs are encrypted under the key the search encrypts the SSN typed with.
        Dim security As New BrateNoSecUtil.Security()
        Dim service As New ERequestService(NewDatabase(
            "INSERT INTO Documents (DocID, DocNumber, RecordDateTime, Pages) VALUES (41, 'D-2020-41', '2020-01-09', 1)",
            "INSERT INTO BirthAndDeath (BirthDeathID, DocID, RecordType, FirstName, LastName, DeathDate, Ssn) VALUES (1, 41, 'Death', 'Ana', 'Lindqvist', '2020-01-01', '" & security.Encrypt("123-45-6789", "<SSN_ENCRYPTION_KEY>") & "')",
            "INSERT INTO BirthAndDeath (BirthDeathID, DocID, RecordType, FirstName, LastName, DeathDate, Ssn) VALUES (2, 0, 'Death', 'Per', 'Lindqvist', '2019-01-01', '" & security.Encrypt("987-65-4321", "<SSN_ENCRYPTION_KEY>") & "')"))

        ' The typed SSN has surrounding spaces and still finds record 1. The record stored with
        ' the other SSN is not returned.
        Dim found = service.PerformDeathSearch(New ERequestDeathSearchCriteria With {.SSN = " 123-45-6789 "}).Single()

        Assert.Equal({"Ana", "D-2020-41"}, {found.FirstName, found.DocumentNumber})
    End Sub

End Class
