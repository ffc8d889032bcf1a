Imports BrateNo.Common.Core
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data
Imports BrateNo.Processors
Imports Xunit

''' <summary>
''' The processor jobs (part 004) on a fresh database made from the shipped schema: check-out
''' locks, related documents, customer balances and the customer rules, security keys and sign-in.
''' </summary>
Public Class ProcessorsTests

    ''' <summary>
    ''' The one item type used in every checkout call. A lock is matched on the item ID together
    ''' with this type.
    ''' </summary>
    Private Const TitleItemType As Integer = 8

    ''' <summary>
    ''' Adds a department-1 document recorded on 4 March 2024, inside the March ranges the report
    ''' tests ask for. The ID is read after SaveChanges, once the database has assigned it.
    ''' </summary>
    Private Shared Function AddDocument(connectionString As String, documentNumber As String) As Integer
        Using context As New BrateNoDataContext(connectionString)
            Dim document As New DocumentEntity With {.DocumentNumber = documentNumber, .DepartmentId = 1, .DateRecorded = New Date(2024, 3, 4, 9, 30, 0)}
            context.DocumentEntities.Add(document)
            context.SaveChanges()
            Return document.DocumentId
        End Using
    End Function

    ''' <summary>
    ''' Saves the receipt first, so its ReceiptId exists before the transactions point at it. The
    ''' receipt number comes from the date's ticks, so two calls with the same date give the same
    ''' number. The transactions passed in are changed in place.
    ''' </summary>
    Private Shared Sub AddReceiptTransactions(connectionString As String, customerId As Integer, receiptDate As Date, ParamArray transactions() As TransactionEntity)
        Using context As New BrateNoDataContext(connectionString)
            Dim receipt As New ReceiptEntity With {.ReceiptNumber = receiptDate.Ticks.ToString(), .Type = "Receipt", .CustomerId = customerId, .CustomerName = "ACME TITLE",
                                                   .ReceiptDateTime = receiptDate, .CreateDateTime = receiptDate, .LastModDateTime = receiptDate, .CashDrawerId = 0, .UserId = 1}
            context.ReceiptEntities.Add(receipt)
            context.SaveChanges()
            For Each transaction In transactions
                transaction.ReceiptId = receipt.ReceiptId
                context.TransactionEntities.Add(transaction)
            Next
            context.SaveChanges()
        End Using
    End Sub

    ''' <summary>
    ''' Each call gives a new credit customer with the same selection name. The uniqueness test
    ''' depends on this: a second one saved clashes with the first.
    ''' </summary>
    Private Shared Function NewChargeCustomer() As Common.POCO.Customer
        Return New Common.POCO.Customer With {.Name = "Acme Title", .SelectionName = "ACME TITLE", .AccountType = AccountTypes.Credit, .Credit = True, .IsActive = True, .EMail = "clerk@acme-title.example"}
    End Function

    <Fact>
    Public Sub ACheckedOutItemIsHeldAgainstOthersUntilItsHolderChecksItIn()
        ' TestDatabase.Create gives the connection string of a new database, so no lock from
        ' another test is present.
        Dim checkouts As New CheckoutProcessor(TestDatabase.Create())

        checkouts.CheckOut(41, TitleItemType, 1, "FRONT-DESK", "BrateNo")

        ' User 2 at another workstation sees the lock, with the holder's full name and
        ' workstation. Asked by the holder, the same item is not reported as checked out, and item
        ' 42 is free.
        Dim seenByOther = checkouts.IsCheckedOut(41, TitleItemType, 2, "VAULT", "BrateNo")
        Assert.True(seenByOther.IsCheckedOut)
        Assert.Equal("Administrator", seenByOther.UserFullName)
        Assert.Equal("FRONT-DESK", seenByOther.Workstation)
        Assert.False(checkouts.IsCheckedOut(41, TitleItemType, 1, "FRONT-DESK", "BrateNo").IsCheckedOut)
        Assert.False(checkouts.IsCheckedOut(42, TitleItemType, 2, "VAULT", "BrateNo").IsCheckedOut)
        Assert.Single(checkouts.GetCheckouts())

        ' A check-in by the user and workstation that hold the lock clears it, and the list of
        ' checkouts is empty again.
        checkouts.CheckIn(41, TitleItemType, 1, "FRONT-DESK", "BrateNo")

        Assert.False(checkouts.IsCheckedOut(41, TitleItemType, 2, "VAULT", "BrateNo").IsCheckedOut)
        Assert.Empty(checkouts.GetCheckouts())
    End Sub

    <Fact>
    Public Sub ACheckInByAnotherUserLeavesTheLockButAnAdminCheckInClearsIt()
        Dim checkouts As New CheckoutProcessor(TestDatabase.Create())
        checkouts.CheckOut(7, TitleItemType, 1, "FRONT-DESK", "BrateNo")

        ' A check-in by another user leaves user 1's lock in place.
        checkouts.CheckIn(7, TitleItemType, 2, "VAULT", "BrateNo")
        Assert.True(checkouts.IsCheckedOut(7, TitleItemType, 2, "VAULT", "BrateNo").IsCheckedOut)

        ' The overload with only the item and its type clears the lock whoever holds it.
        checkouts.CheckIn(7, TitleItemType)
        Assert.False(checkouts.IsCheckedOut(7, TitleItemType, 2, "VAULT", "BrateNo").IsCheckedOut)
    End Sub

    <Fact>
    Public Sub ARelatedDocumentIsListedFromBothSidesUntilItIsRemoved()
        Dim connectionString = TestDatabase.Create()
        Dim mortgage = AddDocument(connectionString, "2024-000010")
        Dim release = AddDocument(connectionString, "2024-000011")
        Dim related As New RelatedMelriBexcessor(connectionString)

        ' The link is stored on the release, pointing at the mortgage, so it runs one way:
        ' RelatedExists is true from release to mortgage and false the other way.
        related.AddRelatedDocumentEntity(New RelatedDocumentEntity With {.DocumentId = release, .RelatedDocumentId = mortgage, .RelatedDocumentNumber = "2024-000010", .FullRelease = True})

        Assert.True(related.RelatedExists(release, mortgage))
        Assert.False(related.RelatedExists(mortgage, release))
        ' From the release's side the related list shows the mortgage's number and the
        ' full-release flag. From the mortgage's side the list shows the release that points at
        ' it.
        Dim relatedTo = Assert.Single(related.GetRelatedToDocumentsByDocumentId(New List(Of Integer) From {release}))
        Assert.Equal("2024-000010", relatedTo.DocumentNumber)
        Assert.True(relatedTo.IsFullRelease)
        Dim relatedFrom = Assert.Single(related.GetRelatedFromDocumentsByDocumentId(New List(Of Integer) From {mortgage}))
        Assert.Equal("2024-000011", relatedFrom.DocumentNumber)
        Assert.Equal(release, relatedFrom.DocumentId)

        ' Removal is keyed on the document ID and the related document's number, not its ID.
        ' Afterwards the link is gone from both sides.
        related.RemoveRelatedDocumentRecord(release, "2024-000010")

        Assert.False(related.RelatedExists(release, mortgage))
        Assert.Empty(related.GetRelatedFromDocumentsByDocumentId(New List(Of Integer) From {mortgage}))
    End Sub

    <Fact>
    Public Sub ACustomersBalanceIsItsChargesLessItsPaymentsOnAccountUpToTheDateAsked()
        Dim connectionString = TestDatabase.Create()
        Dim customers As New CustomerProcessor(connectionString)
        Dim customer = NewChargeCustomer()
        ' An empty result list means the save passed. The save also fills CustomerId on the object
        ' passed in, which the receipts below use.
        Assert.Empty(customers.SaveCustomer(customer, True))

        ' The charges are Payment transactions paid by Charge. The voided 99 must not count, and
        ' the ROA by check lowers the balance.
        AddReceiptTransactions(connectionString, customer.CustomerId, New Date(2024, 3, 1),
                               New TransactionEntity With {.Amount = 25D, .PaymentType = "Charge", .TransactionType = "Payment"},
                               New TransactionEntity With {.Amount = 99D, .PaymentType = "Charge", .TransactionType = "Payment", .Void = True})
        AddReceiptTransactions(connectionString, customer.CustomerId, New Date(2024, 3, 5),
                               New TransactionEntity With {.Amount = 10D, .PaymentType = "Check", .TransactionType = "ROA"})
        AddReceiptTransactions(connectionString, customer.CustomerId, New Date(2024, 4, 1),
                               New TransactionEntity With {.Amount = 40D, .PaymentType = "Charge", .TransactionType = "Payment"})

        ' Up to 31 March: 25 less the 10 ROA is 15; the void 99 and the April 40 are left out. Up
        ' to 30 April the April charge adds 40, giving 55.
        Assert.Equal(15D, customers.GetCustomerBalance(customer.CustomerId, New Date(2024, 3, 31)))
        Assert.Equal(55D, customers.GetCustomerBalance(customer.CustomerId, New Date(2024, 4, 30)))
    End Sub

    <Fact>
    Public Sub ACustomerWithABalanceCannotBecomeACashCustomer()
        Dim connectionString = TestDatabase.Create()
        Dim customers As New CustomerProcessor(connectionString)
        Dim customer = NewChargeCustomer()
        customers.SaveCustomer(customer, True)
        AddReceiptTransactions(connectionString, customer.CustomerId, New Date(2024, 3, 1),
                               New TransactionEntity With {.Amount = 25D, .PaymentType = "Charge", .TransactionType = "Payment"})

        customer.AccountType = AccountTypes.Cash
        ' The balance is 25 from the charge above, so the switch to Cash is refused.
        Dim results = customers.SaveCustomer(customer, True)

        ' The one message is returned, and the stored customer keeps Credit, though the object in
        ' memory now says Cash.
        Assert.Equal("Customer must have a $0.00 balance to be a cash account type.", Assert.Single(results).Message)
        Assert.Equal(AccountTypes.Credit, customers.GetCustomer(customer.CustomerId).AccountType)
    End Sub

    <Fact>
    Public Sub ACustomerNeedsANameAUniqueSelectionNameAndAValidEmailToBeSaved()
        Dim connectionString = TestDatabase.Create()
        Dim customers As New CustomerProcessor(connectionString)
        customers.SaveCustomer(NewChargeCustomer(), True)

        Dim second = NewChargeCustomer()
        ' A name of one space counts as no name. The 16-character zip is one over the 15 allowed.
        second.Name = " "
        second.EMail = "clerk at acme"
        second.Zip = New String("9"c, 16)
        Dim results = customers.SaveCustomer(second, True)

        ' All four failures are reported together, in this order, rather than stopping at the
        ' first.
        Assert.Equal({"Customer must have a name. Please enter a name for this customer.",
                      "Customer selection name is already used. Please enter a unique selection name for this customer.",
                      "You must enter a valid email address for this customer. Please enter a valid email address.",
                      "Customer zip code cannot exceed 15 characters."}, results.Select(Function(item) item.Message).ToArray())
        ' A failed save leaves CustomerId at 0 and stores nothing, so only the first customer is
        ' listed.
        Assert.Equal(0, second.CustomerId)
        Assert.Single(customers.GetCustomers(New Common.Criteria.CustomerCriteria()))
    End Sub

    <Fact>
    Public Sub AUserHoldsASecurityKeyOnlyThroughOneOfTheirRoles()
        Dim connectionString = TestDatabase.Create()
        Using context As New BrateNoDataContext(connectionString)
            ' Role 2 holds only rec_add, and active user 3 belongs only to role 2.
            context.RoleEntities.Add(New RoleEntity With {.RoleId = 2, .RoleName = "Cashiers", .Description = "Receipts only"})
            context.RoleKeyEntities.Add(New RoleKeyEntity With {.RoleId = 2, .KeyId = "rec_add"})
            context.UserEntities.Add(New UserEntity With {.UserId = 3, .UserName = "cashier", .FullName = "Front Counter", .Password = String.Empty, .Active = True})
            context.UserRoleEntities.Add(New UserRoleEntity With {.UserId = 3, .RoleId = 2})
            context.SaveChanges()
        End Using
        Dim security As New SecurityProcessor(connectionString)

        ' A user can be checked by ID or by name with the same result. rec_access is not in role
        ' 2, so user 3 lacks it, while admin holds it in a fresh database.
        Assert.True(security.IsUserAuthorized(3, "rec_add"))
        Assert.True(security.IsUserAuthorized("cashier", "rec_add"))
        Assert.False(security.IsUserAuthorized(3, "rec_access"))
        Assert.True(security.IsUserAuthorized("admin", "rec_access"))
        ' An unknown name gives False rather than an exception.
        Assert.False(security.IsUserAuthorized("nobody", "rec_add"))
    End Sub

    <Fact>
    Public Sub OnlyTheStoredPasswordSignsAUserIn()
        Dim security As New SecurityProcessor(TestDatabase.Create())

        Assert.True(security.IsValidUser("admin", "admin"))
        ' The comparison is case-sensitive, so Admin fails where admin passes.
        Assert.False(security.IsValidUser("admin", "Admin"))
        Assert.False(security.IsValidUser("nobody", "admin"))
    End Sub

    <Fact>
    Public Sub EveryAddressInTheListMustBeASingleWellFormedAddress()
        Dim email As New EmailProcessor()

        Assert.False(email.AreAnyEmailAddressesInvalid(New List(Of String) From {"clerk@county.example", "deeds@title.example"}))
        ' One bad address makes the whole list invalid.
        Assert.True(email.AreAnyEmailAddressesInvalid(New List(Of String) From {"clerk@county.example", "deeds at title"}))
        ' The display-name form, with a name and the address in angle brackets, is rejected, so
        ' only bare addresses pass.
        Assert.True(email.AreAnyEmailAddressesInvalid(New List(Of String) From {"Clerk <clerk@county.example>"}))
    End Sub

    <Fact>
    Public Sub SavingAStoredZipCodeAgainKeepsItsChanges()
        Dim utilities As New UtilitiesProcessor(TestDatabase.Create())
        Dim zipCode As New ZipCodeEntity With {.Zip = "62701", .City = "SPRINGFELD", .State = "IL"}
        utilities.SaveZipCode(zipCode)

        zipCode.City = "SPRINGFIELD"
        ' A second save of the same zip updates the stored row, and the read-back shows the
        ' corrected city.
        utilities.SaveZipCode(zipCode)

        Assert.Equal("SPRINGFIELD", utilities.GetZipCodeEntity("62701").City)
    End Sub

    ''' <summary>
    ''' Builds a cash receipt with one Copies entry charged 15, split into fees of 10 and 5 on
    ''' accounts 1 and 2, both tied to EntryId 1. Change goes back as Cash. Receipt number 1041
    ''' matches NextReceiptNumber, and the payments are added in the order given.
    ''' </summary>
    Private Shared Function NewCashReceipt(documentNumber As String, ParamArray payments() As ReceiptPayment) As Common.Arguments.SaveReceiptArgs
        Dim args As New Common.Arguments.SaveReceiptArgs With {.UserId = 1, .MachineName = "FRONT-DESK", .ChangePaymentType = "Cash", .NextReceiptNumber = 1041,
                                                               .DetailReturnToItems = New List(Of Common.Arguments.EntryReturnTo)}
        args.Receipt = New ReceiptEntity With {.ReceiptNumber = "1041", .Type = "Receipt", .CustomerName = "WALK IN", .ReceiptDateTime = Now, .CreateDateTime = Now, .LastModDateTime = Now, .CashDrawerId = 0, .UserId = 1}
        args.ReceiptItems.Add(New SaveReceiptItem With {.EntryId = 1, .EntryType = "Copies", .DocumentNumber = documentNumber, .ChargeTotal = 15D, .SortOrder = 1, .DepartmentId = 1})
        args.Fees.Add(New Common.Arguments.ReceiptCreationFeeItem With {.EntryId = 1, .FeeItemId = 1, .AccountId = 1, .Total = 10D})
        args.Fees.Add(New Common.Arguments.ReceiptCreationFeeItem With {.EntryId = 1, .FeeItemId = 2, .AccountId = 2, .Total = 5D})
        args.NewPayments.AddRange(payments)
        Return args
    End Function

    <Fact>
    Public Sub AReceiptsFeesArePaidFromItsPaymentsTheRestIsRefundedAndAVoidClearsItsTotals()
        Dim connectionString = TestDatabase.Create()
        Using context As New BrateNoDataContext(connectionString)
            ' The receipt counter starts at 1041, matching the number in the receipt args; the
            ' save moves it to 1042.
            context.OptionEntities.Add(New OptionEntity With {.OptionKey = "next_receipt_number", .OptionValue = "1041"})
            context.SaveChanges()
        End Using
        Dim receipts As New ReceiptProcessor(connectionString)

        Dim results = receipts.SaveReceipt(NewCashReceipt("", New ReceiptPayment With {.PaymentType = "Cash", .Amount = 20D, .Reference = ""}))

        Dim transactions = receipts.GetReceiptTransactionsInfo(results.ReceiptId)
        ' Worked through: 20 cash against 15 in fees. The Charge rows total -15, cash pays the 10
        ' and 5 fees as Copies rows, and the 5 over comes back as a Change of 5 with a Refund of
        ' -5. So every receipt nets to 0.
        Assert.Equal(-15D, transactions.Where(Function(t) t.PaymnetType = "Charge").Sum(Function(t) t.Amount))
        Assert.Equal(New Decimal() {10D, 5D}, transactions.Where(Function(t) t.PaymnetType = "Cash" AndAlso t.TransactionType = "Copies").Select(Function(t) t.Amount).ToArray())
        Assert.Equal(5D, transactions.Single(Function(t) t.TransactionType = "Change").Amount)
        Assert.Equal(-5D, transactions.Single(Function(t) t.TransactionType = "Refund").Amount)
        Assert.Equal(0D, transactions.Sum(Function(t) t.Amount))
        Assert.Equal("1042", New UtilitiesProcessor(connectionString).GetOption(New Common.Criteria.OptionCriteria("next_receipt_number")))

        ' Every transaction ID of the receipt is passed to the void. Afterwards the receipt lists
        ' no transactions and is itself marked Void.
        receipts.VoidAdjustmentAndRelatedTransactions(New Common.Arguments.VoidAdjustmentArgs With {.ReceiptId = results.ReceiptId, .UserId = 1, .Workstation = "FRONT-DESK",
                                                      .VoidReason = "Keyed twice", .TransactionIds = transactions.Select(Function(t) t.TransactionId).ToList()})

        Assert.Empty(receipts.GetReceiptTransactionsInfo(results.ReceiptId))
        Assert.True(receipts.GetReceiptById(results.ReceiptId).Void)
    End Sub

    <Fact>
    Public Sub PaymentsAreUsedUpInOrderAndWhatNoPaymentCoversStaysUnpaid()
        Dim connectionString = TestDatabase.Create()
        Dim receipts As New ReceiptProcessor(connectionString)

        ' Cash 8 and a check of 4 against fees of 10 and 5.
        Dim results = receipts.SaveReceipt(NewCashReceipt("", New ReceiptPayment With {.PaymentType = "Cash", .Amount = 8D, .Reference = ""},
                                                              New ReceiptPayment With {.PaymentType = "Check", .Amount = 4D, .Reference = "1201"}))

        Dim payments = receipts.GetReceiptTransactionsInfo(results.ReceiptId).Where(Function(t) t.PaymnetType <> "Charge").
            Select(Function(t) t.PaymnetType & " " & t.Amount.ToString("0")).ToArray()
        ' Payments are applied in order: cash 8 goes to the 10 fee, the check pays that fee's last
        ' 2, then 2 of the 5 fee. The other 3 of the 5 fee has no payment row.
        Assert.Equal(New String() {"Cash 8", "Check 2", "Check 2"}, payments)
    End Sub

    <Fact>
    Public Sub TheNextDocumentNumberFollowsTheDepartmentsFormatAndMovesOnOnlyWhenAsked()
        Dim connectionString = TestDatabase.Create()
        Using context As New BrateNoDataContext(connectionString)
            Dim department = context.DepartmentEntities.Single(Function(d) d.DepartmentId = 1)
            department.UseAutoNumber = True
            department.NextAvailableNumber = 41
            ' [inc:6] pads the counter to six digits after the R, so 41 becomes R000041.
            department.DocumentNumberFormat = "R[inc:6]"
            context.SaveChanges()
        End Using
        Dim departments As New DepartmentProcessor(connectionString)
        Dim documents As New MelriBexcessor(connectionString)
        Dim autoBook As AutoBookInfo = Nothing
        Dim args As New Common.Arguments.GetNextDocNumberArgs With {.DepartmentId = 1, .AutoBookArgs = New Common.Arguments.AutoBookArgs()}

        ' Without UpdateNextAvailable the call only previews; with it the same number is returned
        ' and the counter moves on. The next preview then gives R000042.
        Assert.Equal("R000041", departments.GetNextDocumentNumber(args, autoBook))
        args.UpdateNextAvailable = True
        Dim documentNumber = departments.GetNextDocumentNumber(args, autoBook)
        documents.AddDocumentEntity(New DocumentEntity With {.DocumentNumber = documentNumber, .DepartmentId = 1, .DateRecorded = Now})

        Assert.Equal("R000041", documentNumber)
        Assert.True(documents.GetDocumentIdByNumber("R000041") > 0)
        args.UpdateNextAvailable = False
        Assert.Equal("R000042", departments.GetNextDocumentNumber(args, autoBook))
    End Sub

    <Fact>
    Public Sub ATorrensNumberAlreadyUsedUnderTheDefaultFormatMovesTheCounterOn()
        Dim connectionString = TestDatabase.Create()
        Dim year = Date.Now.Year.ToString()
        Using context As New BrateNoDataContext(connectionString)
            ' An empty torrens_format means the default: the counter padded to three digits, then
            ' the current year.
            context.OptionEntities.Add(New OptionEntity With {.OptionKey = "torrens_format", .OptionValue = "", .Workstation = ""})
            context.OptionEntities.Add(New OptionEntity With {.OptionKey = "torrens_nextnumber", .OptionValue = "5", .Workstation = ""})
            ' The number the counter points at is already used.
            context.TorrensCertificateEntities.Add(New TorrensCertificateEntity With {.CertificateNumber = "005" & year, .CertificateDate = Now})
            context.SaveChanges()
        End Using

        ' So the counter moves on from 5 to 6 and returns 006 followed by the year.
        Assert.Equal("006" & year, New TorrensCertificateProcessor(connectionString).GetRealTimeTorrensNumber())
    End Sub

    <Fact>
    Public Sub AnAutoRollKeepsTheDocumentInItsBookWithOverageSpansBooksOrElseMovesItToTheNextBook()
        Dim documents As New MelriBexcessor(TestDatabase.Create())

        ' All five calls start at book 12, page 99, with the same 100 and 3 arguments; the boolean
        ' flags and the increment type change. Here the document stays at 12/99, and the next free
        ' place is page 1 of book 13, so overage takes no pages of the new book.
        Dim overage = documents.GetBookTypeAutoRollInfo("12", "99", 100, True, True, False, 100, 3, IncrementTypes.Pages, False, "", Nothing)
        Assert.Equal({"12", "99", "13", "1"}, {overage.DocumentBookNumber, overage.DocumentPageNumber, overage.BookTypeNextBookNumber.ToString(), overage.BookTypeNextAvailablePage.ToString()})

        ' Spanning also keeps 12/99, but the next page in book 13 is 2. That fits three pages, 99
        ' and 100 in book 12 and 1 in book 13.
        Dim spanning = documents.GetBookTypeAutoRollInfo("12", "99", 100, True, False, True, 100, 3, IncrementTypes.Pages, False, "", Nothing)
        Assert.Equal({"12", "99", "13", "2"}, {spanning.DocumentBookNumber, spanning.DocumentPageNumber, spanning.BookTypeNextBookNumber.ToString(), spanning.BookTypeNextAvailablePage.ToString()})

        ' With neither flag set the document moves to page 1 of book 13. Its three pages bring the
        ' next free page to 4, and BookNumberRolled is set.
        Dim moved = documents.GetBookTypeAutoRollInfo("12", "99", 100, False, False, False, 100, 3, IncrementTypes.Pages, False, "", Nothing)
        Assert.Equal({"13", "1", "13", "4"}, {moved.DocumentBookNumber, moved.DocumentPageNumber, moved.BookTypeNextBookNumber.ToString(), moved.BookTypeNextAvailablePage.ToString()})
        Assert.True(moved.BookNumberRolled)

        ' A book number that is not numeric cannot roll. The flag stays false and the next page
        ' stays at 100.
        Dim notNumeric = documents.GetBookTypeAutoRollInfo("A", "99", 100, True, True, False, 100, 3, IncrementTypes.Pages, False, "", Nothing)
        Assert.False(notNumeric.BookNumberRolled)
        Assert.Equal(100, notNumeric.BookTypeNextAvailablePage)

        ' Counted per document at page 40 with 41 next, the book is under its limit. Nothing rolls
        ' and the next place is 12/41.
        Dim belowMax = documents.GetBookTypeAutoRollInfo("12", "40", 41, True, False, False, 100, 1, IncrementTypes.PerDocument, False, "", Nothing)
        Assert.Equal({"12", "40", "12", "41"}, {belowMax.DocumentBookNumber, belowMax.DocumentPageNumber, belowMax.BookTypeNextBookNumber.ToString(), belowMax.BookTypeNextAvailablePage.ToString()})
        Assert.False(belowMax.BookNumberRolled)
    End Sub

    <Fact>
    Public Sub ADocumentReceiptedUnderAWorkflowInstrumentWaitsOnItsSchemasNextTask()
        Dim connectionString = TestDatabase.Create()
        Dim deedId As Integer
        Using context As New BrateNoDataContext(connectionString)
            Dim department = context.DepartmentEntities.Single(Function(d) d.DepartmentId = 1)
            department.UseAutoNumber = True
            department.NextAvailableNumber = 7
            ' [inc:4] with 7 next gives W0007, the number the workflow grid must show.
            department.DocumentNumberFormat = "W[inc:4]"
            ' The document tasks of a new database, each its key's ID.
            Dim schema As New WorkflowSchemaEntity With {.SchemaName = "Recording"}
            context.WorkflowSchemaEntities.Add(schema)
            context.SaveChanges()
            ' The schema runs Created then Indexed. Only user 1 is assigned Indexed, so only user
            ' 1 should see the waiting document.
            context.WorkflowSchemaTaskEntities.Add(New WorkflowSchemaTaskEntity With {.SchemaId = schema.SchemaId, .TaskId = WorkflowTaskKeys.Created, .TaskOrder = 1})
            context.WorkflowSchemaTaskEntities.Add(New WorkflowSchemaTaskEntity With {.SchemaId = schema.SchemaId, .TaskId = WorkflowTaskKeys.Indexed, .TaskOrder = 2})
            context.UserWorkflowTaskEntities.Add(New UserWorkflowTaskEntity With {.UserId = 1, .TaskId = WorkflowTaskKeys.Indexed})
            Dim deed As New InstrumentEntity With {.Name = "Deed", .Code = "DEED", .WorkflowSchemaId = schema.SchemaId}
            context.InstrumentEntities.Add(deed)
            context.SaveChanges()
            deedId = deed.InstrumentId
        End Using
        Dim args = NewCashReceipt("", New ReceiptPayment With {.PaymentType = "Cash", .Amount = 15D, .Reference = ""})
        ' The entry becomes a Document for the Deed, whose instrument carries the schema. An empty
        ' return-to customer is supplied with it.
        args.ReceiptItems(0).EntryType = "Document"
        args.ReceiptItems(0).InstrumentId = deedId
        args.ReturnToCustomer = New Common.POCO.CustomerInfo()

        Dim results = New ReceiptProcessor(connectionString).SaveReceipt(args)

        ' The receipted document comes out waiting on Indexed, the task after Created in the
        ' schema.
        Assert.Equal(WorkflowTaskKeys.Indexed, results.NextTask)
        Dim workflow As New WorkflowProcessor(connectionString)
        Assert.True(workflow.DocumentHasSchema(Assert.Single(results.DocumentIds)))
        ' User 1 has one pending Indexed task, and the grid row gives the document number, the
        ' task name and the instrument. User 2 holds no Indexed task and counts none.
        Assert.Equal(1, workflow.GetPendingTaskCount(New Common.Criteria.PendingWorkflowTasksCriteria With {.UserId = 1, .TaskKey = WorkflowTaskKeys.Indexed}))
        Dim waiting = Assert.Single(workflow.GetWorflowGridResults(New Common.Criteria.WorkflowCriteria With {.UserId = 1, .ValidateOwnWork = True}))
        Assert.Equal("W0007", waiting.DocNumber)
        Assert.Equal("Indexed", waiting.Task)
        Assert.Equal("Deed", waiting.Instrument)
        Assert.Equal(0, workflow.GetPendingTaskCount(New Common.Criteria.PendingWorkflowTasksCriteria With {.UserId = 2, .TaskKey = WorkflowTaskKeys.Indexed}))
    End Sub

    <Fact>
    Public Sub TheInstrumentListShowsTheDepartmentsActiveInstrumentsAndAFirstItemOnlyWhenItHasText()
        Dim connectionString = TestDatabase.Create()
        Using context As New BrateNoDataContext(connectionString)
            Dim deed As New InstrumentEntity With {.Name = "Deed", .Code = "DEED", .Active = True, .IsDocumentType = True}
            Dim copies As New InstrumentEntity With {.Name = "Copies", .Code = "COPY", .Active = True, .IsDocumentType = False}
            Dim retired As New InstrumentEntity With {.Name = "Abstract", .Code = "ABS", .Active = False, .IsDocumentType = True}
            context.InstrumentEntities.AddRange({deed, copies, retired})
            context.SaveChanges()
            ' Department 1 is linked to Deed and the inactive Abstract only; Copies belongs to no
            ' department.
            context.DepartmentInstrumentEntities.Add(New DepartmentInstrumentEntity With {.DepartmentId = 1, .InstrumentID = deed.InstrumentId})
            context.DepartmentInstrumentEntities.Add(New DepartmentInstrumentEntity With {.DepartmentId = 1, .InstrumentID = retired.InstrumentId})
            context.SaveChanges()
        End Using
        Dim instruments As New InstrumentProcessor(connectionString)

        ' An empty DepartmentFilters list means every department, and inactive Abstract is left
        ' out. The text (All) comes first, then the names sorted.
        Dim all = instruments.GetInstrumentListing(New Common.Criteria.InstrumentCriteria With {.DepartmentFilters = New List(Of Integer), .IncludeAdditionalItemFirst = True, .AdditionalItemFirstText = "(All)"})
        Assert.Equal({"(All)", "Copies", "Deed"}, all.Select(Function(item) item.InstrumentName).ToArray())
        ' Copies is not a document type, so it is marked as a receipt item only.
        Assert.True(all(1).ReceiptItemOnly)

        ' Filtered to department 1 with inactive included, the list holds Abstract and Deed. The
        ' first-item text is a single space, so no first item is added.
        Dim department = instruments.GetInstrumentListing(New Common.Criteria.InstrumentCriteria With {.DepartmentFilters = New List(Of Integer) From {1}, .IncludeInactive = True, .IncludeAdditionalItemFirst = True, .AdditionalItemFirstText = " "})
        Assert.Equal({"Abstract", "Deed"}, department.Select(Function(item) item.InstrumentName).ToArray())
    End Sub

    <Fact>
    Public Sub ACitysSubdivisionsAreListedByNameWithTheirFirstNoteLineAndUnitAndAliasCounts()
        Dim connectionString = TestDatabase.Create()
        Dim cityId As Integer
        Using context As New BrateNoDataContext(connectionString)
            Dim city As New CityEntity With {.CityName = "Lakeview"}
            context.CityEntities.Add(city)
            context.SaveChanges()
            cityId = city.CityId
            Dim oaks As New SubdivisionEntity With {.CityId = cityId, .Name = "Oak Hills", .Code = "OH", .Notes = "Platted 1974" & vbCrLf & "Replatted 1990"}
            context.SubdivisionEntities.Add(oaks)
            context.SubdivisionEntities.Add(New SubdivisionEntity With {.CityId = cityId, .Name = "Birch Run", .Code = Nothing, .Notes = New String("x"c, 150)})
            ' With no city, this subdivision is left out of the city's list.
            context.SubdivisionEntities.Add(New SubdivisionEntity With {.CityId = Nothing, .Name = "Rural Acres"})
            context.SaveChanges()
            context.SubdivisionAliasEntities.Add(New SubdivisionAliasEntity With {.SubdivisionId = oaks.SubdivisionId, .AliasText = "THE OAKS"})
            context.SaveChanges()
        End Using

        Dim items = New LegalsProcessor(connectionString).GetSubdivisionGridItems(cityId)

        ' Sorted by name, Birch Run comes before Oak Hills. A Nothing code comes back as an empty
        ' string.
        Assert.Equal({"Birch Run", "Oak Hills"}, items.Select(Function(item) item.Name).ToArray())
        Assert.Equal("", items(0).Code)
        ' Long notes are cut to 97 characters plus three dots, 100 in all. Multi-line notes keep
        ' their first line followed by the dots.
        Assert.Equal(New String("x"c, 97) & "...", items(0).NotesTruncated)
        Assert.Equal("Platted 1974...", items(1).NotesTruncated)
        ' Oak Hills has its one alias and no units.
        Assert.Equal(1, items(1).AliasCount)
        Assert.Equal(0, items(1).UnitsCount)
    End Sub

    <Fact>
    Public Sub TheFeeAndReceptionReportListsTheDocumentsRecordedInTheRangeWithTheirUnvoidedFees()
        Dim connectionString = TestDatabase.Create()
        Dim mortgageClassId As Integer
        Using context As New BrateNoDataContext(connectionString)
            Dim deed As New InstrumentEntity With {.Name = "Deed", .Code = "DEED"}
            Dim sealed As New InstrumentEntity With {.Name = "Sealed", .Code = "SEAL", .Restricted = True}
            Dim mortgage As New ClassEntity With {.ClassName = "Mortgage"}
            context.InstrumentEntities.Add(deed)
            context.InstrumentEntities.Add(sealed)
            context.ClassEntities.Add(mortgage)
            context.SaveChanges()
            mortgageClassId = mortgage.ClassId
            ' 100 is a classed deed and 101 an unclassed deed. 102 is classed but its instrument
            ' is restricted, and 099 is recorded in April, outside the March range.
            For Each row In {New With {.Number = "100", .Instrument = deed, .Classed = True, .Recorded = New Date(2024, 3, 4)},
                             New With {.Number = "101", .Instrument = deed, .Classed = False, .Recorded = New Date(2024, 3, 5)},
                             New With {.Number = "102", .Instrument = sealed, .Classed = True, .Recorded = New Date(2024, 3, 6)},
                             New With {.Number = "099", .Instrument = deed, .Classed = True, .Recorded = New Date(2024, 4, 2)}}
                Dim document As New DocumentEntity With {.DocumentNumber = row.Number, .DepartmentId = 1, .DateRecorded = row.Recorded, .Pages = 2}
                context.DocumentEntities.Add(document)
                context.SaveChanges()
                context.DocumentInstrumentEntities.Add(New DocumentInstrumentEntity With {.DocumentId = document.DocumentId, .InstrumentId = row.Instrument.InstrumentId, .IsPrimary = True, .Book = "12", .Page = "34"})
                If row.Classed Then context.DocumentClassEntities.Add(New DocumentClassEntity With {.DocumentId = document.DocumentId, .ClassId = mortgageClassId})
                context.SaveChanges()
            Next
        End Using
        ' Looks up the ID of document 100 by a number range of 100 to 100, with restricted
        ' documents included, so its fees can be tied to it.
        Dim documentId = New ReportsProcessor(connectionString).GetFeeAndReceptionReportDocumentIds(
            New Common.Reports.Criteria.FeeAndReceptionReportCriteria(Of Common.Reports.POCO.FeeAndReceptionReportIntermediateItem) With {
                .BeginDocumentNumber = "100", .EndDocumentNumber = "100", .IncludeRestrictedDocuments = True}).Single()
        AddReceiptTransactions(connectionString, 1, New Date(2024, 3, 4),
                               New TransactionEntity With {.DocumentId = documentId, .TransactionType = "Fee", .Amount = -10D},
                               New TransactionEntity With {.DocumentId = documentId, .TransactionType = "Fee", .Amount = -5D},
                               New TransactionEntity With {.DocumentId = documentId, .TransactionType = "Fee", .Amount = -3D, .Void = True},
                               New TransactionEntity With {.DocumentId = documentId, .TransactionType = "Payment", .PaymentType = "Cash", .Amount = 15D})
        Dim criteria As New Common.Reports.Criteria.FeeAndReceptionReportCriteria(Of Common.Reports.POCO.FeeAndReceptionReportIntermediateItem) With {
            .BeginDate = New Date(2024, 3, 1), .EndDate = New Date(2024, 3, 31), .SortOrder = Common.Reports.Enums.FeeAndReceptionReportSortOrder.DocumentNumber}
        Dim processor As New ReportsProcessor(connectionString)

        ' By default 102 is left out as restricted and 099 as outside the dates, giving 100 and
        ' 101 in document-number order.
        Assert.Equal({"100", "101"}, processor.GetFeeAndReceptionReportDocuments(criteria).Select(Function(item) item.DocumentNumber))
        criteria.IncludeRestrictedDocuments = True
        criteria.RestrictByClasses = New List(Of Integer) From {mortgageClassId}
        Dim documents = processor.GetFeeAndReceptionReportDocuments(criteria)
        ' With restricted documents included and only the Mortgage class, 102 comes in and 101,
        ' which has no class, drops out.
        Assert.Equal({"100", "102"}, documents.Select(Function(item) item.DocumentNumber))
        ' 15 fits the two unvoided fees, 10 and 5, shown as a positive sum; counting the voided 3
        ' would give 18.
        Assert.Equal(15D, documents(0).Fees)
        Assert.Equal("Deed", documents(0).Instrument)
        Assert.Equal({"Mortgage"}, documents(0).Classes)
    End Sub

    <Fact>
    Public Sub ThePT55ReportShowsEachTransferRecordedInTheRangeWithItsPartiesParcelsAndFee()
        Dim connectionString = TestDatabase.Create()
        Dim documentId = AddDocument(connectionString, "2024-17")
        ' 2024-18 has no instrument and no PT55 record, so the report must not list it.
        AddDocument(connectionString, "2024-18")
        Using context As New BrateNoDataContext(connectionString)
            Dim deed As New InstrumentEntity With {.Name = "Deed", .Code = "DEED", .PT55 = True}
            context.InstrumentEntities.Add(deed)
            context.SaveChanges()
            context.DocumentInstrumentEntities.Add(New DocumentInstrumentEntity With {.DocumentId = documentId, .InstrumentId = deed.InstrumentId, .IsPrimary = True, .Book = "12", .Page = "34"})
            ' Two parcel numbers are stored joined by a bare semicolon.
            context.Pt55Entities.Add(New Pt55Entity With {.DocId = documentId, .SeqNumber = "7", .ParcelNo = "01-002;01-003", .Memo = "Sale"})
            Dim seller As New PartyEntity With {.DocumentId = documentId, .PartyName = "SMITH JOHN", .PartyType = PartyTypes.Grantor, .SortOrder = 1}
            context.PartyEntities.Add(seller)
            context.PartyEntities.Add(New PartyEntity With {.DocumentId = documentId, .PartyName = "DOE JANE", .PartyType = PartyTypes.Grantee, .SortOrder = 1})
            context.SaveChanges()
            ' The address belongs to the grantor party, whose ID exists only after the save above.
            context.PartyAddressEntities.Add(New PartyAddressEntity With {.PartyId = seller.PartyId, .AddressLine1 = "1 Main St", .City = "Springfield", .State = "IL", .ZipCode = "62701"})
            context.SaveChanges()
        End Using
        AddReceiptTransactions(connectionString, 1, New Date(2024, 3, 4),
                               New TransactionEntity With {.DocumentId = documentId, .TransactionType = "Fee", .Amount = -12D},
                               New TransactionEntity With {.DocumentId = documentId, .TransactionType = "Fee", .Amount = -4D, .Void = True})

        Dim report = New ReportsProcessor(connectionString).GetPT55ReportData(New Common.Reports.Criteria.PT55ReportArgs With {
            .StartDate = New Date(2024, 3, 1), .EndDate = New Date(2024, 3, 31), .PrintAdditionalLegalsPerInstrument = True, .LegalFormat = "[lot]"})

        ' One row, for the PT55 transfer. A space is added after each semicolon in the parcels,
        ' and the fee is the unvoided 12 shown positive, with the voided 4 dropped.
        Dim row = Assert.Single(report.LargeReportResults)
        Assert.Equal("2024-17", row.DocumentNumber)
        Assert.Equal("Deed", row.InstrumentName)
        Assert.Equal("01-002; 01-003", row.ParcelNumber)
        Assert.Equal(12D, row.TransferFee)
        Assert.Equal("SMITH JOHN", row.GrantorName)
        Assert.Equal("DOE JANE", row.GranteeName)
        ' The grantor's details include the address line as City, ST zip.
        Assert.Contains("Springfield, IL 62701", row.GrantorInfo)
        ' With a single transfer, the small report holds the very same row object as the large
        ' one.
        Assert.Same(row, Assert.Single(report.SmallReportResults))
    End Sub

    <Fact>
    Public Sub EachTransferOnThePT55ReportShowsItsOwnFirstLegal()
        Dim connectionString = TestDatabase.Create()
        Using context As New BrateNoDataContext(connectionString)
            Dim deed As New InstrumentEntity With {.Name = "Deed", .Code = "DEED", .PT55 = True}
            context.InstrumentEntities.Add(deed)
            context.SaveChanges()
            For Each lot In {"5", "9"}
                ' Each document gets a lot equal to its own number's last digit, so a row showing
                ' another document's legal stands out.
                Dim documentId = AddDocument(connectionString, "2024-1" & lot)
                context.DocumentInstrumentEntities.Add(New DocumentInstrumentEntity With {.DocumentId = documentId, .InstrumentId = deed.InstrumentId, .IsPrimary = True})
                context.Pt55Entities.Add(New Pt55Entity With {.DocId = documentId, .SeqNumber = lot, .ParcelNo = "01-00" & lot})
                context.LegalEntities.Add(New LegalEntity With {.DocumentId = documentId, .Lot = lot, .SortOrder = 1})
            Next
            context.SaveChanges()
        End Using

        Dim report = New ReportsProcessor(connectionString).GetPT55ReportData(New Common.Reports.Criteria.PT55ReportArgs With {
            .StartDate = New Date(2024, 3, 1), .EndDate = New Date(2024, 3, 31), .PrintAdditionalLegalsPerInstrument = True, .LegalFormat = "[lot]"})

        ' Ordered by number, each row's LegalInfo, formatted by [lot], must be its own document's
        ' lot, not the first document's.
        Assert.Equal({"2024-15:5", "2024-19:9"}, report.LargeReportResults.OrderBy(Function(r) r.DocumentNumber).Select(Function(r) r.DocumentNumber & ":" & r.LegalInfo.Trim()).ToArray())
    End Sub

    <Fact>
    Public Sub TheDocumentServiceListsTheClassesOfEveryDocumentAsked()
        Dim connectionString = TestDatabase.Create()
        Dim documentIds = {"2024-17", "2024-18"}.Select(Function(number) AddDocument(connectionString, number)).ToList()
        Using context As New BrateNoDataContext(connectionString)
            Dim mortgage As New ClassEntity With {.ClassName = "Mortgage"}
            context.ClassEntities.Add(mortgage)
            context.SaveChanges()
            context.DocumentClassEntities.AddRange(documentIds.Select(Function(id) New DocumentClassEntity With {.DocumentId = id, .ClassId = mortgage.ClassId}))
            context.SaveChanges()
        End Using

        Dim classes = New BrateNo.Services.DocumentService(connectionString).GetClassesForDocuments(documentIds, True)

        ' There is one result per document and class pair; both documents come back with Mortgage.
        Assert.Equal(documentIds.Select(Function(id) id & ":Mortgage"), classes.OrderBy(Function(c) c.DocumentId).Select(Function(c) c.DocumentId & ":" & c.ClassName))
    End Sub

    <Fact>
    Public Sub ADocumentSearchedByNumberThroughTheDocumentServiceComesBackWithItsInstrumentAndParties()
        Dim connectionString = TestDatabase.Create()
        Dim documentId = AddDocument(connectionString, "2024-17")
        AddDocument(connectionString, "2024-18")
        Using context As New BrateNoDataContext(connectionString)
            Dim deed As New InstrumentEntity With {.Name = "Deed", .Code = "DEED"}
            context.InstrumentEntities.Add(deed)
            context.SaveChanges()
            For Each id In context.DocumentEntities.Select(Function(document) document.DocumentId).ToList()
                context.DocumentInstrumentEntities.Add(New DocumentInstrumentEntity With {.DocumentId = id, .InstrumentId = deed.InstrumentId, .IsPrimary = True, .Book = "12", .Page = "34"})
            Next
            context.PartyEntities.Add(New PartyEntity With {.DocumentId = documentId, .PartyName = "SMITH JOHN", .PartyType = PartyTypes.Grantor, .SortOrder = 1})
            context.PartyEntities.Add(New PartyEntity With {.DocumentId = documentId, .PartyName = "JONES MARY", .PartyType = PartyTypes.Grantee, .SortOrder = 1})
            context.SaveChanges()
        End Using

        ' Only the document number is searched, and an empty DepartmentFilters list is passed.
        Dim criteria As New Common.Criteria.DocumentSearchCriteria(Of DocumentsGridDocumentQueryableItem) With {.DocumentNumber = "2024-17", .DocumentNumberSearchOperator = SearchOperators.OperatorAnd,
                                                                                                  .DepartmentFilters = New List(Of Integer)}
        Dim found = New BrateNo.Services.DocumentService(connectionString).GetDocumentsForDocumentGrids(criteria).Single()

        ' Only 2024-17 matches. It comes with its primary instrument's name, its book, and its two
        ' parties, grantor first.
        Assert.Equal(documentId, found.DocumentId)
        Assert.Equal("Deed", found.InstrumentName)
        Assert.Equal("12", found.Book)
        Assert.Equal({"SMITH JOHN", "JONES MARY"}, found.Parties.Select(Function(party) party.PartyName))
    End Sub

    <Fact>
    Public Sub AnApiSearchByDocumentNumberReturnsThatDocumentOnly()
        Dim connectionString = TestDatabase.Create()
        Dim documentIds = {"2024-17", "2024-18"}.Select(Function(number) AddDocument(connectionString, number)).ToList()
        Using context As New BrateNoDataContext(connectionString)
            Dim deed As New InstrumentEntity With {.Name = "Deed", .Code = "DEED"}
            context.InstrumentEntities.Add(deed)
            context.SaveChanges()
            context.DocumentInstrumentEntities.AddRange(documentIds.Select(Function(id) New DocumentInstrumentEntity With {.DocumentId = id, .InstrumentId = deed.InstrumentId, .IsPrimary = True}))
            context.SaveChanges()
        End Using

        ' The search arrives as an XML request with a DOCNUMBER filter.
        Dim result = New MelriBexcessor(connectionString).GetDocumentsForAPISearch(
            "<xmlSearchRequest><query><searchFilters><Filter name=""DOCNUMBER"">2024-17</Filter></searchFilters></query></xmlSearchRequest>", False, "admin")

        ' documenttitle carries the document number, and only 2024-17 is returned, not 2024-18.
        Assert.Equal({"2024-17"}, result.DocumentSet.Document.Select(Function(document) document.documenttitle))
    End Sub

    <Fact>
    Public Sub AnSvqKeptFromThePurgeLeavesTheReceiptOfAnAssociatedSvqItCouldNotProcess()
        Dim connectionString = TestDatabase.Create()
        Dim kept = AddDocument(connectionString, "2024-000071")
        Dim associated = AddDocument(connectionString, "2024-000072")
        Dim receipt As New ReceiptEntity With {.ReceiptNumber = "1041", .Type = "Receipt", .CustomerName = "WALK IN", .ReceiptDateTime = Now, .CreateDateTime = Now, .LastModDateTime = Now, .CashDrawerId = 0, .UserId = 1}
        Using context As New BrateNoDataContext(connectionString)
            context.ReceiptEntities.Add(receipt)
            context.SaveChanges()
        End Using
        Dim associatedSvq As New SVQRemovalItem With {.DocumentID = associated, .ReceiptID = receipt.ReceiptId}
        ' The main SVQ is excluded from the purge. The associated SVQ has a real receipt, and the
        ' export is given the temp folder as its resource path.
        Dim args As New Common.Arguments.RecycleSVQArgs With {.RemovalItem = New SVQRemovalItem With {.DocumentID = kept, .ExcludedFromPurge = True},
                                                             .UserId = 1, .Username = "admin", .MachineName = "FRONT-DESK"}
        args.ExportArgs.ResourcePath = IO.Path.GetTempPath()
        args.AssociatedSVQs.Add(associatedSvq)

        ' Recycling still reports success.
        Assert.True(New MelriBexcessor(connectionString).RecycleSVQ(args).WasSuccessful)

        ' The associated SVQ cannot be processed while the main one is kept, so it is marked
        ' excluded too and its receipt is not voided.
        Assert.True(associatedSvq.ExcludedFromPurge)
        Assert.False(New ReceiptProcessor(connectionString).GetReceiptById(receipt.ReceiptId).Void)
    End Sub

    <Fact>
    Public Sub AnEncryptedOptionReadWithoutBase64DecodingIsStillDecrypted()
        Dim connectionString = TestDatabase.Create()
        Dim utilities As New UtilitiesProcessor(connectionString)
        Using context As New BrateNoDataContext(connectionString)
            ' The stored value is the encryption of the Base64 of the UTF-8 text.
            context.OptionEntities.Add(New OptionEntity With {.OptionKey = "email_pass", .Workstation = "",
                                                              .OptionValue = utilities.EncryptString(Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("secret")))})
            context.SaveChanges()
        End Using

        ' A normal read decrypts and then decodes the Base64 back to the plain text. The bypass
        ' flag skips that decoding and returns the Base64 text that was encrypted.
        Assert.Equal("secret", utilities.GetOption(New Common.Criteria.OptionCriteria("email_pass")))
        Assert.Equal("c2VjcmV0", utilities.GetOption(New Common.Criteria.OptionCriteria("email_pass") With {.BypassBase64DecodingOfEncryptedOption = True}))
    End Sub

End Class
