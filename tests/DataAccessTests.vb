Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Entities
Imports BrateNo.DataAccess.DAL
Imports BrateNo.DataAccess.Data
Imports Xunit

''' <summary>
''' The data-access jobs on a fresh database made from the shipped schema (TestDatabase), through
''' the DAL classes and contexts as the processors call them.
''' </summary>
Public Class DataAccessTests

    ' MD5 of "admin", the form in which passwords are stored and compared.
    Private Const AdminPasswordHash As String = "21116c86a1014b6bfdd29734201ca434"

    ''' <summary>
    ''' Inserts a bare document in department 1 with a fixed recorded time and returns its key. The
    ''' key is read only after SaveChanges, because Entity Framework fills in the database-assigned
    ''' identity on save; read earlier, it would still be 0.
    ''' </summary>
    Private Shared Function AddDocument(connectionString As String, documentNumber As String) As Integer
        Using context As New BrateNoDataContext(connectionString)
            Dim document As New DocumentEntity With {.DocumentNumber = documentNumber, .DepartmentId = 1, .DateRecorded = New Date(2024, 3, 4, 9, 30, 0)}
            context.DocumentEntities.Add(document)
            context.SaveChanges()
            Return document.DocumentId
        End Using
    End Function

    <Fact>
    Public Sub EveryTableTheContextsMapIsInTheShippedSchema()
        ' Each context is built and each of its sets is queried, so any entity whose table or
        ' column is absent from the created schema shows up as a failure.
        Dim connectionString = TestDatabase.Create()
        ' The connection string is "Data Source=" followed by the database file path. Cutting off
        ' that prefix leaves the path, and its folder is where the other databases go: for
        ' example, PriteVikDataContext gets folder\PriteVikDataContext.db.
        Dim folder = IO.Path.GetDirectoryName(connectionString.Substring("Data Source=".Length))
        Dim failures As New List(Of String)
        For Each contextType In {GetType(BrateNoDataContext), GetType(BrateNoServiceLoggingDataContext), GetType(BratenoAuditingDataContext),
                                 GetType(iDocCountyDataContext), GetType(IDocMasterDBContext), GetType(PriteVikDataContext)}
            ' The public-site and vendor databases are files of their own, made on first use.
            Dim contextConnectionString = If({GetType(iDocCountyDataContext), GetType(IDocMasterDBContext), GetType(PriteVikDataContext)}.Contains(contextType),
                                             "Data Source=" & IO.Path.Combine(folder, contextType.Name & ".db"), connectionString)
            ' Activator picks the constructor that takes one string, so every context listed above
            ' must accept a bare connection string.
            Using context = CType(Activator.CreateInstance(contextType, contextConnectionString), System.Data.Entity.DbContext)
                ' Only properties typed DbSet(Of T) are checked, found by comparing their generic
                ' definition with the open DbSet type; other properties of the context are
                ' ignored.
                For Each setProperty In contextType.GetProperties().Where(Function(p) p.PropertyType.IsGenericType AndAlso p.PropertyType.GetGenericTypeDefinition() Is GetType(System.Data.Entity.DbSet(Of )))
                    Try
                        ' Asking for the first row makes the set's query run against its table,
                        ' which is enough to surface an unknown table or column without reading
                        ' the whole table.
                        CType(setProperty.GetValue(context), IEnumerable).GetEnumerator().MoveNext()
                    Catch ex As Exception
                        ' Entity Framework wraps provider errors, so the inner message is
                        ' preferred when there is one; each entry reads "Context.Set: message".
                        failures.Add(contextType.Name & "." & setProperty.Name & ": " & If(ex.InnerException, ex).Message)
                    End Try
                Next
            End Using
        Next

        ' Failures are collected rather than asserted one at a time, so a single run reports every
        ' unmapped table of every context.
        Assert.Empty(failures)
    End Sub

    <Fact>
    Public Sub TheSeededAdministratorIsAValidUserOnlyWithTheStoredHash()
        ' User 1 is the administrator seeded by the schema.
        Dim users As New UserDal(TestDatabase.Create())

        Assert.True(users.IsUserValid(1, AdminPasswordHash))
        ' Plain text is rejected, so callers must hash the password before passing it; IsUserValid
        ' compares against the stored form.
        Assert.False(users.IsUserValid(1, "admin"))
    End Sub

    <Fact>
    Public Sub ACustomerAddedWithItsOwnIdKeepsItAndItsNameIsFoundWhateverTheCase()
        Dim customers As New CustomerDal(TestDatabase.Create())

        ' insertIdentity:=True makes the row keep CustomerId 42 instead of taking the next
        ' identity value.
        customers.AddCustomerEntity(New CustomerEntity With {.CustomerId = 42, .Name = "Acme Title", .SelectionName = "ACME TITLE", .IsActive = True}, insertIdentity:=True)

        ' The second argument is a customer id to leave out of the check. With 0 nothing is left
        ' out, so the stored "Acme Title" matches the lower-case "acme title".
        Assert.True(customers.IsCustomerNameUsed("acme title", 0))
        ' Leaving out customer 42 leaves out the only row with that name, so the name counts as
        ' unused; an existing customer can keep its own name.
        Assert.False(customers.IsCustomerNameUsed("acme title", 42))
    End Sub

    <Fact>
    Public Sub ASubdivisionAddedWithItsOwnIdKeepsAllItsFields()
        Dim connectionString = TestDatabase.Create()

        ' The subdivision keeps its own id 7 through insertIdentity, and every optional column is
        ' filled so that a dropped column would show up below.
        Call New LegalsDal(connectionString).AddSubdivisionEntity(New SubdivisionEntity With {.SubdivisionId = 7, .CityId = 1, .Name = "OAK HILLS", .Code = "OH",
            .Twp = "12", .Rge = "34", .Sec = "5", .JurisdictionId = 3, .Description = "Phase 1", .Notes = "Platted 1998"}, insertIdentity:=True)

        Using context As New BrateNoDataContext(connectionString)
            Dim stored = context.SubdivisionEntities.Single(Function(s) s.SubdivisionId = 7)
            ' JurisdictionId is turned into text so all eight stored values compare in one array,
            ' position by position with the expected values.
            Assert.Equal({"OAK HILLS", "OH", "12", "34", "5", "3", "Phase 1", "Platted 1998"},
                         {stored.Name, stored.Code, stored.Twp, stored.Rge, stored.Sec, Convert.ToString(stored.JurisdictionId), stored.Description, stored.Notes})
        End Using
    End Sub

    <Fact>
    Public Sub SetOptionChangesAnOptionThatExistsAndAddsNone()
        Dim connectionString = TestDatabase.Create()
        Dim options As New OptionsDal(connectionString)
        ' The option must exist before SetOption is tried on it.
        options.AddOption(New OptionCriteria With {.OptionKey = "resource_path", .OptionValue = "/srv/images"})

        options.SetOption(New OptionCriteria With {.OptionKey = "resource_path", .OptionValue = "/srv/scans"})
        ' SetOption on a key with no row must not insert one.
        options.SetOption(New OptionCriteria With {.OptionKey = "no_such_option", .OptionValue = "x"})

        Assert.Equal("/srv/scans", options.GetOptionValue(New OptionCriteria With {.OptionKey = "resource_path"}))
        ' A key with no row reads back as an empty string, not Nothing.
        Assert.Equal(String.Empty, options.GetOptionValue(New OptionCriteria With {.OptionKey = "no_such_option"}))
    End Sub

    <Fact>
    Public Sub CorrectPartySortsRenumbersEachDocumentsPartiesOfOneTypeFromOne()
        Dim connectionString = TestDatabase.Create()
        Dim documentId = AddDocument(connectionString, "2024-000001")
        Dim parties As New PartyDal(connectionString)
        ' Grantors are added out of order, with sort orders 9, 2 and 5, so the renumbering has to
        ' follow the existing order rather than the insertion order.
        For Each sort In {9, 2, 5}
            parties.AddPartyEntity(New PartyEntity With {.DocumentId = documentId, .PartyType = PartyTypes.Grantor, .PartyName = "GRANTOR " & sort, .SortOrder = sort})
        Next
        ' A single grantee with sort 7 shows that each party type is numbered on its own.
        parties.AddPartyEntity(New PartyEntity With {.DocumentId = documentId, .PartyType = PartyTypes.Grantee, .PartyName = "GRANTEE", .SortOrder = 7})

        parties.CorrectPartySorts(documentId, 0)

        Dim result = parties.GetPartiesByDocumentIdRange(documentId, documentId)
        ' Grantors keep their relative order and are renumbered 2→1, 5→2, 9→3, and the lone
        ' grantee becomes 1. The array also fixes the order the range query returns: the grantors
        ' by sort, then the grantee.
        Assert.Equal({"GRANTOR 2:1", "GRANTOR 5:2", "GRANTOR 9:3", "GRANTEE:1"}, result.Select(Function(p) p.PartyName & ":" & p.SortOrder).ToArray())
    End Sub

    <Fact>
    Public Sub TheNextDocumentNumberFollowsTheDepartmentsFormatAndAdvancesWhenTaken()
        Dim departments As New DepartmentDal(TestDatabase.Create())
        ' UpdateNextAvailable is on, so each call takes the number it returns and advances the
        ' department's counter.
        Dim args As New GetNextDocNumberArgs With {.DepartmentId = 1, .UpdateNextAvailable = True, .AutoBookArgs = New AutoBookArgs With {.AutoBookEnabled = False}}
        Dim autoBook As AutoBookInfo = Nothing

        Dim first = departments.GetNextDocumentNumber(args, autoBook)
        Dim second = departments.GetNextDocumentNumber(args, autoBook)

        ' In a fresh database department 1 starts at the current year followed by a six-digit
        ' 000001, so the expected value is built from Date.Now.Year.
        Assert.Equal(Date.Now.Year & "-000001", first)
        ' The second call gets 000002 only because the first call stored its advance.
        Assert.Equal(Date.Now.Year & "-000002", second)
    End Sub

    <Fact>
    Public Sub ACustomersBalanceAddsItsReceiptsFeesAndPaymentsLeavingVoidedOnesOut()
        Dim connectionString = TestDatabase.Create()
        Dim receipts As New ReceiptDal(connectionString)
        Dim receipt As New ReceiptEntity With {.ReceiptNumber = "R-000001", .CustomerId = 7, .Type = "Normal", .ReceiptDateTime = New Date(2024, 3, 4, 10, 0, 0)}
        ' Adding the receipt fills receipt.ReceiptId, which the item below needs.
        receipts.AddReceiptWithNoChildren(receipt)
        Dim item As New ReceiptItemEntity With {.ReceiptId = receipt.ReceiptId, .Description = "Document", .ChargeTotal = 25D}
        ' The item's own key is filled the same way and is used by the fee transaction.
        receipts.AddReceiptItem(item)
        Using context As New BrateNoDataContext(connectionString)
            ' Fees are positive and payments negative, so the balance is their sum.
            context.TransactionEntities.Add(New TransactionEntity With {.ReceiptId = receipt.ReceiptId, .ReceiptItemId = item.ReceiptItemId, .Amount = 25D, .TransactionType = "Fee", .PaymentType = ""})
            context.TransactionEntities.Add(New TransactionEntity With {.ReceiptId = receipt.ReceiptId, .Amount = -20D, .TransactionType = "Payment", .PaymentType = "Cash"})
            ' This voided 5.00 check payment must not count toward the balance.
            context.TransactionEntities.Add(New TransactionEntity With {.ReceiptId = receipt.ReceiptId, .Amount = -5D, .TransactionType = "Payment", .PaymentType = "Check", .Void = True})
            context.SaveChanges()
        End Using

        ' 25 − 20 = 5, with the voided −5 left out; had it counted, the balance would be 0.
        Assert.Equal(5D, New CustomerDal(connectionString).GetCustomerBalance(7, New Date(2024, 12, 31)))
        ' An as-of date of March 1 falls before the March 4 receipt, so nothing is counted and the
        ' balance is 0.
        Assert.Equal(0D, New CustomerDal(connectionString).GetCustomerBalance(7, New Date(2024, 3, 1)))
    End Sub

    <Fact>
    Public Sub SavingAWizardDocumentAgainReplacesItsPartiesAndLegals()
        Dim connectionString = TestDatabase.Create()
        Dim documentId = AddDocument(connectionString, "2024-000001")
        ' A party and a legal already stored on the document; the save below must replace both.
        Using context As New BrateNoDataContext(connectionString)
            context.PartyEntities.Add(New PartyEntity With {.DocumentId = documentId, .PartyType = PartyTypes.Grantor, .PartyName = "SMITH JOHN", .SortOrder = 1})
            context.LegalEntities.Add(New LegalEntity With {.DocumentId = documentId, .Lot = "4", .Block = "2"})
            context.SaveChanges()
        End Using
        ' Same key as the stored document, with one primary instrument carrying book 12 and page
        ' 34.
        Dim document As New DocumentEntity With {.DocumentId = documentId, .DocumentNumber = "2024-000001", .DepartmentId = 1,
            .DocumentInstruments = New List(Of DocumentInstrumentEntity) From {New DocumentInstrumentEntity With {.InstrumentId = 3, .IsPrimary = True, .Book = "12", .Page = "34"}}}
        Dim parties As New List(Of PartyWithAddressAndPt55Party) From {New PartyWithAddressAndPt55Party With {.Party = New PartyEntity With {.PartyType = PartyTypes.Grantor, .PartyName = "JONES MARY", .SortOrder = 1}}}

        ' The legal list is empty rather than Nothing, and an empty list is expected to clear the
        ' stored legals.
        Call New DocumentDal(connectionString).SaveDataIntegrationWizardDocumentAndChildRecords(document, parties, New List(Of LegalEntity), Nothing, Nothing, Nothing)

        Using context As New BrateNoDataContext(connectionString)
            ' The old party SMITH JOHN is gone and only the party passed in remains.
            Assert.Equal({"JONES MARY"}, context.PartyEntities.Where(Function(p) p.DocumentId = documentId).Select(Function(p) p.PartyName).ToArray())
            Assert.Empty(context.LegalEntities.Where(Function(l) l.DocumentId = documentId).ToList())
            ' Single also proves that exactly one instrument row was written for the document.
            Assert.Equal("12", context.DocumentInstrumentEntities.Single(Function(i) i.DocumentId = documentId).Book)
        End Using
    End Sub

    <Fact>
    Public Sub ThePublicSiteDatabaseIsMadeOnFirstUseAndKeepsTheLastAlertDate()
        ' A folder unique to this run, so the database file cannot exist before the first call.
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "BrateNoTests", Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim county As New iDocCountyDal("Data Source=" & IO.Path.Combine(folder, "iDocCounty.db"))

        ' The date is stored as text in year-month-day hour:minute:second form.
        county.SetOption("last_document_alert", "2024-03-04 09:30:00")

        ' GetLastAlertDate parses that text back into a nullable Date.
        Assert.Equal(New Date?(New Date(2024, 3, 4, 9, 30, 0)), county.GetLastAlertDate())
    End Sub

    <Fact>
    Public Sub FeeInputLengthsAreTheDeclaredLengthsOfTheColumnsTheyFill()
        ' The lengths are keyed by column name. The Dictionary compares keys with case, so "book"
        ' and "GrantorSigner" must be written exactly as GetFeeInputLengths returns them.
        Dim lengths = New UtilitiesDal(TestDatabase.Create()).GetFeeInputLengths().ToDictionary(Function(c) c.StringValue, Function(c) c.IntegerValue)

        ' Book is varchar(30): a byte a character; a party name is nvarchar(70): two bytes a character.
        Assert.Equal(30, lengths("book"))
        Assert.Equal(140, lengths("GrantorSigner"))
    End Sub

    <Fact>
    Public Sub DeletingADocumentWithItsChildrenLeavesNoPartiesOrLegals()
        Dim connectionString = TestDatabase.Create()
        ' Two documents with the same children, so the delete can be shown to touch only its own.
        Dim kept = AddDocument(connectionString, "2024-000001")
        Dim deleted = AddDocument(connectionString, "2024-000002")
        Using context As New BrateNoDataContext(connectionString)
            For Each documentId In {kept, deleted}
                context.PartyEntities.Add(New PartyEntity With {.DocumentId = documentId, .PartyType = PartyTypes.Grantor, .PartyName = "SMITH JOHN", .SortOrder = 1})
                context.LegalEntities.Add(New LegalEntity With {.DocumentId = documentId, .Lot = "4", .Block = "2"})
            Next
            context.SaveChanges()
        End Using

        ' The call returns True when the document and its related rows were deleted.
        Assert.True(New DocumentDal(connectionString).DeleteDocumentEntityWithRelatedEntities(deleted, 1, "WS1"))

        Using context As New BrateNoDataContext(connectionString)
            Assert.Equal({kept}, context.DocumentEntities.Select(Function(d) d.DocumentId).ToArray())
            Assert.Equal({kept}, context.PartyEntities.Select(Function(p) p.DocumentId).ToArray())
            ' LegalEntity.DocumentId is nullable, so the expected value is cast to Integer? for
            ' the arrays to compare equal.
            Assert.Equal({CType(kept, Integer?)}, context.LegalEntities.Select(Function(l) l.DocumentId).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub SvqPurgeListsEachSvqOfTheRangeWithItsFirstGrantorAndGrantee()
        Dim connectionString = TestDatabase.Create()
        Using context As New BrateNoDataContext(connectionString)
            ' Rows are inserted with SQL and fixed keys: department 7 and instrument 70 named SVQ.
            ' Document 71 is recorded in March with 2 pages and document 72 in May; document 71
            ' has two grantors, with ADAMS ANN sorted first although inserted second, and one
            ' grantee.
            For Each statement In {"INSERT INTO Departments (DeptID, DeptName, DeptCode, Active) VALUES (7, 'Sales Verification', 'SVQ', 1)",
                                   "INSERT INTO Instruments (InstrumentID, Name) VALUES (70, 'SVQ')",
                                   "INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime, DocumentDate, Pages) VALUES (71, '2024-000071', 7, '2024-03-04 09:30:00', '2024-03-01 00:00:00', 2)",
                                   "INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime, DocumentDate) VALUES (72, '2024-000072', 7, '2024-05-04 09:30:00', '2024-05-01 00:00:00')",
                                   "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (71, 70, 1)",
                                   "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (72, 70, 1)",
                                   "INSERT INTO Parties (DocID, PartyName, PartyType, SortOrder) VALUES (71, 'SMITH JOHN', 1, 2)",
                                   "INSERT INTO Parties (DocID, PartyName, PartyType, SortOrder) VALUES (71, 'ADAMS ANN', 1, 1)",
                                   "INSERT INTO Parties (DocID, PartyName, PartyType, SortOrder) VALUES (71, 'DOE JANE', 2, 1)"}
                context.Database.ExecuteSqlCommand(statement)
            Next
        End Using

        ' The March 1–31 range takes in document 71 only.
        Dim purge = New BrateNo.Processors.MelriBexcessor(connectionString).GetSVQsToPurge(New Date(2024, 3, 1), New Date(2024, 3, 31))

        Dim item = Assert.Single(purge)
        Assert.Equal(71, item.DocumentID)
        ' The first grantor is chosen by SortOrder 1, not by insertion order.
        Assert.Equal("ADAMS ANN", item.FirstGrantor)
        Assert.Equal("DOE JANE", item.FirstGrantee)
        ' Pages comes from the document row, which for document 71 was 2.
        Assert.Equal(2, item.Pages)
    End Sub

    <Fact>
    Public Sub ANewDocumentIsSavedWithItsInstrumentWhetherItTakesANewIdOrItsOwn()
        Dim connectionString = TestDatabase.Create()
        Dim documents As New DocumentDal(connectionString)
        ' One document takes a database-assigned id; the other brings id 500 and no recorded date.
        For Each document In {New DocumentEntity With {.DocumentNumber = "2024-000001", .DepartmentId = 1, .DateRecorded = New Date(2024, 3, 4, 9, 30, 0)},
                              New DocumentEntity With {.DocumentId = 500, .DocumentNumber = "2024-000500", .DepartmentId = 1}}
            ' insertNewWithIdentity is True only for the document that already has an id, so both
            ' key paths are exercised by one loop.
            Assert.True(documents.AddOrUpdateDocumentEntityWithRelatedEntities(document, New EventLogEntity With {.Title = "Document Created", .ItemType = 2, .UserId = 1},
                New DocumentInstrumentEntity With {.InstrumentId = 1, .IsPrimary = True}, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                False, False, False, False, False, False, False, False, insertNewWithIdentity:=document.DocumentId > 0))
        Next

        Using context As New BrateNoDataContext(connectionString)
            Dim documentIds = context.DocumentEntities.Select(Function(d) d.DocumentId).OrderBy(Function(id) id).ToArray()
            ' Comparing the sorted lists proves that each saved document got exactly one
            ' instrument row.
            Assert.Equal(documentIds, context.DocumentInstrumentEntities.Select(Function(i) i.DocumentId).OrderBy(Function(id) id).ToArray())
            ' The missing recorded date stays null and is not filled with a default.
            Assert.Null(context.DocumentEntities.Single(Function(d) d.DocumentId = 500).DateRecorded)
        End Using
    End Sub

    <Fact>
    Public Sub DeletingOnePageImageOfAVaultItemKeepsItsOtherPages()
        Dim connectionString = TestDatabase.Create()
        ' Two pages of vault 1 in the same relative folder, differing only by file name and page
        ' number.
        Dim pages = {New BookVaultImageEntity With {.BookVaultID = 1, .RelativePath = "vault", .FileName = "p1.tif", .PageNumber = 1},
                     New BookVaultImageEntity With {.BookVaultID = 1, .RelativePath = "vault", .FileName = "p2.tif", .PageNumber = 2}}
        Dim vault As New BookVaultDal(connectionString)
        ' The vault is added first so the images have a parent; in a fresh database it takes id 1.
        vault.AddBookVault(New BookVaultEntity With {.Name = "Plat Book 4", .Active = True})
        For Each page In pages
            vault.AddBookVaultImage(page)
        Next

        ' pages(1) is the second page, p2.tif.
        vault.DeleteImage(pages(1))

        ' Only p1.tif is left, so the delete matched that one image and not every image of the
        ' vault.
        Assert.Equal({"p1.tif"}, vault.GetImagesByBookVault(1).Select(Function(i) i.FileName))
    End Sub

End Class
