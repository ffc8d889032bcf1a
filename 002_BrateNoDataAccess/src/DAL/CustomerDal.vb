Imports Entities = BrateNo.Common.Entities
Imports Data = BrateNo.DataAccess.Data
Imports BrateNo.Common
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups

Namespace DAL
    ''' <summary>
    ''' Each public method opens its own BrateNoDataContext from the stored connection string and
    ''' disposes it before returning, so calls share nothing but that string; IsDebitCustomer is the
    ''' one method that can run inside a caller's context instead.
    ''' </summary>
    Public Class CustomerDal
        Private ReadOnly _connectionString As String
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.GeneratedCode)>
        Public Sub New()
            ' The parameterless constructor reads the connection string from application settings.
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.GeneratedCode)>
        Public Sub New(ByVal connectionString As String)
            ' Lets a caller point this class at a different database than the one configured in
            ' settings.
            _connectionString = connectionString
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Patch)>
        Public Sub AddCustomerEntity(ByVal customer As Entities.CustomerEntity, Optional ByVal insertIdentity As Boolean = False)
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                ' The raw-SQL path runs only when the caller asks for it and supplies a nonzero
                ' id; with CustomerId = 0 the entity goes through Entity Framework even if
                ' insertIdentity is True, and the database assigns the key.
                If insertIdentity AndAlso customer.CustomerId <> 0 Then

                    ' IDENTITY_INSERT is switched on in the same batch so the explicit CustomerId
                    ' value is accepted for the identity column.
                    Dim sql As String = "SET IDENTITY_INSERT [dbo].[Customers] ON; " +
                                        "INSERT INTO Customers (CustomerId, Name, Address1, Address2, City, State, Zip, Phone, Fax, Active, SelectionName) " +
                                        "VALUES ({0}, {1}, {2}, {3}, {4}, {5}, {6}, {7}, {8}, {9}, {10});"
                    ' ExecuteSqlCommand turns the {0}..{10} placeholders into command parameters.
                    ' Null State, Zip, Phone and Fax become empty strings, and IsActive becomes 1
                    ' only when it has a value of True, so Nothing is stored as 0. Only these
                    ' eleven columns are written; other customer fields keep their database
                    ' defaults.
                    db.Database.ExecuteSqlCommand(sql,
                                                  customer.CustomerId,
                                                  customer.Name,
                                                  customer.AddressLine1,
                                                  customer.AddressLine2,
                                                  customer.City,
                                                  If(customer.State, String.Empty),
                                                  If(customer.Zip, String.Empty),
                                                  If(customer.Phone, String.Empty),
                                                  If(customer.Fax, String.Empty),
                                                  If(customer.IsActive.HasValue AndAlso customer.IsActive.Value, 1, 0),
                                                  customer.SelectionName)

                    ' This runs only after the insert above has returned, turning explicit
                    ' identity values off again.
                    sql = "SET IDENTITY_INSERT [dbo].[Customers] OFF;"
                    db.Database.ExecuteSqlCommand(sql)
                Else
                    ' On this path Entity Framework writes the generated key back into
                    ' customer.CustomerId after SaveChanges.
                    db.CustomerEntities.Add(customer)
                    db.SaveChanges()
                End If
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Patch)>
        Public Sub AddCustomer([customer] As POCO.Customer)
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Dim entity As New Entities.CustomerEntity()
                ' The DTO is copied onto a fresh entity, so any field that
                ' _TranslateCustomerDTOToEntity does not set keeps its default.
                _TranslateCustomerDTOToEntity(customer, entity)

                db.CustomerEntities.Add(entity)
                db.SaveChanges()

                ' Copies the database-generated id back onto the caller's DTO, so the caller can
                ' use the new id after the call.
                customer.CustomerId = entity.CustomerId
            End Using
        End Sub
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Patch)>
        Public Sub AddCustomerGroup(ByVal customerId As Integer, ByVal groupId As Integer)
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Dim [entity] As New Entities.CustomerGroupEntity()
                [entity].CustomerID = customerId
                [entity].GroupID = groupId

                db.CustomerGroupEntities.Add([entity])
                db.SaveChanges()
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Tests)>
        Public Sub ClearDefaultReturnMethodForSpecificMethod(ByVal returnMethodID As Integer)
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                ' ToList materializes the matches before the loop edits them, so the query is not
                ' enumerated while tracked entities change.
                For Each customerEntity In (From ce In db.CustomerEntities
                                            Where ce.ReturnMethodID = returnMethodID
                                            Select ce).ToList()
                    customerEntity.ReturnMethodID = Nothing
                Next

                db.SaveChanges()
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Tests)>
        Public Sub ClearDefaultSourceTypeForSpecificSource(ByVal sourceID As Integer)
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                For Each customerEntity In (From ce In db.CustomerEntities
                                            Where ce.SourceTypeID = sourceID
                                            Select ce).ToList()
                    customerEntity.SourceTypeID = Nothing
                Next

                db.SaveChanges()
            End Using
        End Sub
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Maintenance)>
        Public Sub DeleteCustomer(ByVal customerId As Integer)
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Dim customerEntity = db.CustomerEntities.SingleOrDefault(Function(c) (c.CustomerId = customerId))
                If customerEntity IsNot Nothing Then
                    db.CustomerEntities.Remove(customerEntity)

                    db.SaveChanges()
                End If
            End Using
        End Sub

        Public Sub DeleteCustomerGroup(ByVal customerId As Integer, ByVal groupId As Integer)
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                ' SingleOrDefault returns Nothing when the pair is absent, which makes the delete
                ' a no-op. It throws if the same pair is stored more than once, which
                ' AddCustomerGroup does not prevent.
                Dim customerGroupEntity = db.CustomerGroupEntities.SingleOrDefault(Function(cg) (cg.CustomerID = customerId And cg.GroupID = groupId))
                If customerGroupEntity IsNot Nothing Then
                    db.CustomerGroupEntities.Remove(customerGroupEntity)

                    db.SaveChanges()
                End If
            End Using
        End Sub

        Public Function GetAllCustomerEmailAddresses() As List(Of POCO.EmailAddress)
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Dim results = (From customer In db.CustomerEntities
                               Where customer.EMail <> "" _
                               AndAlso customer.EMail IsNot Nothing
                               Select New POCO.EmailAddress() With {.DisplayText = customer.EMail.ToLower.Trim + " (" + customer.Name + ")", .EmailAddress = customer.EMail.ToLower.Trim()}).ToList()

                Return results
            End Using
        End Function

        Public Function GetOpenPOAs(ByVal customerID As Integer, ByVal effectiveDate As Date) As List(Of POCO.POA)
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                ' Keeps this customer's transactions on receipts dated on or before effectiveDate.
                ' A Void of Nothing counts as not void. Only rows tied to a nonzero POAReceiptId
                ' are kept. ToList ends the database query here; the rest runs in memory.
                Dim transactions = (From te In db.TransactionEntities
                                    Join re In db.ReceiptEntities
                                        On te.ReceiptId Equals re.ReceiptId
                                    Where re.CustomerId.HasValue AndAlso re.CustomerId.Value = customerID AndAlso (re.ReceiptDateTime.HasValue AndAlso re.ReceiptDateTime.Value <= effectiveDate) AndAlso
                                        ((te.Void.HasValue AndAlso Not te.Void.Value) OrElse Not te.Void.HasValue) AndAlso te.POAReceiptId.HasValue AndAlso te.POAReceiptId.Value <> 0
                                    Select te).ToList()

                ' A "POA" transaction (any letter case) adds its amount and every other type
                ' subtracts it. A null Amount throws when .Value is read.
                Dim poas = From t In transactions
                           Select New With {.PoaReceiptId = t.POAReceiptId.Value, .Type = t.TransactionType,
                                .Amount = If(t.TransactionType.Equals("POA", StringComparison.OrdinalIgnoreCase), t.Amount.Value, -t.Amount.Value)}

                ' The Key modifier makes groups compare by PoaReceiptId value. Each group's signed
                ' amounts are summed. For example, a POA of 100 with later entries of 30 and 70
                ' against the same receipt gives 100 - 30 - 70 = 0.
                Dim poaGroups = poas _
                    .GroupBy(Function(result) New With {Key .PoaReceiptId = result.PoaReceiptId}) _
                    .ToList() _
                    .Select(Function(grouping) New POCO.POA() With {
                        .Balance = (From x In grouping.ToList Select x.Amount).Sum(),
                        .POAReceiptId = grouping.Key.PoaReceiptId
                    })

                ' Zero balances are dropped, so the 0 in the example above is excluded, while a
                ' POA of 100 with only 30 applied is returned with a balance of 70.
                Return poaGroups.Where(Function(r) r.Balance <> 0).ToList
            End Using

        End Function
        ''' <summary>
        ''' Gets the customer's outstanding balance, regardless of whether it
        ''' originated in a prior billing period.
        ''' </summary>
        Public Function GetOutstandingBalance(ByVal customerId As Integer) As Decimal
            ' Reads all the customer's receipts with no date limit. Void transactions are
            ' excluded, and so are refunds, matched in any case because TransactionType is
            ' lowercased before comparing. Totals are then grouped in memory.
            Using db = New Data.BrateNoDataContext(_connectionString)
                Dim transactions = (From te In db.TransactionEntities
                                    Join re In db.ReceiptEntities
                                        On te.ReceiptId Equals re.ReceiptId
                                    Where re.CustomerId.HasValue AndAlso re.CustomerId.Value = customerId AndAlso
                                        ((te.Void.HasValue AndAlso te.Void.Value = False) OrElse Not te.Void.HasValue) AndAlso
                                        te.TransactionType.ToLower <> "refund"
                                    Select te).ToList()

                ' Amounts are netted only within the same DocumentId, ReceiptItemId and
                ' TransactionType, so entries of different types never offset each other. A null
                ' Amount throws at .Value.
                Dim transactionAmountResults = transactions _
                    .GroupBy(Function(result) New With {Key result.DocumentId, Key result.ReceiptItemId, Key result.TransactionType}) _
                    .ToList() _
                    .Select(Function(grouping) New With {
                        .Amount = (From x In grouping.ToList Select x.Amount.Value).Sum(),
                        grouping.Key.DocumentId,
                        .Name = grouping.Key.TransactionType
                    }).ToList()

                ' Only groups with a negative net total count. For example, a "Sale" group of -50
                ' and +20 nets to -30 and counts, while a "Payment" group of +30 is dropped,
                ' giving -30. The result is therefore zero or negative, and 0 when nothing
                ' matches.
                Dim outstandingTransactions = (From r In transactionAmountResults
                                               Where r.Amount < 0)
                Return outstandingTransactions.Sum(Function(r) r.Amount)
            End Using
        End Function

        ''' <summary>
        ''' Gets the customer's credit limit for a specific customer.
        ''' </summary>
        Public Function GetCreditLimit(ByVal customerId As Integer) As Decimal
            ' SingleOrDefault on the projected Limit yields Nothing both when no customer has this
            ' id and when the customer's Limit is null; either case returns 0.
            Using db = New Data.BrateNoDataContext(_connectionString)
                Dim limit = (From ce In db.CustomerEntities
                             Where ce.CustomerId = customerId
                             Select creditLimit = ce.Limit).SingleOrDefault()

                Return If(limit.HasValue, limit.Value, 0)
            End Using
        End Function
        ''' <summary>
        ''' The query is composed lazily and runs once, at the final ToList. Display text replaces
        ''' "\" and "/" with "-", for example "A/B\C" becomes "A-B-C". Null IsActive, Debit or
        ''' Credit count as False.
        ''' </summary>
        Public Function GetCustomerDropDownItems(criteria As CustomerCriteria) As List(Of Lookups.StandardComboBoxItem)
            Using db = New Data.BrateNoDataContext(_connectionString)
                ' First get a list of the customers, sorted by selection name.
                Dim results = (From customer In db.CustomerEntities
                               Order By customer.SelectionName
                               Select DisplayText = customer.SelectionName.Replace("\", "-").Replace("/", "-"),
                                   customer.CustomerId,
                                   Active = customer.IsActive.HasValue AndAlso customer.IsActive.Value,
                                   Debit = customer.Debit.HasValue AndAlso customer.Debit.Value,
                                   Credit = customer.Credit.HasValue AndAlso customer.Credit.Value)

                ' Next, filter based on the given criteria
                If criteria.IncludeInactiveCustomers = False Then
                    ' Without IncludeInactiveCustomers, only customers whose IsActive is True
                    ' remain.
                    results = results.Where(Function(temp) temp.Active)
                End If

                If criteria.OnlyCreditOrDebitCustomers Then
                    ' OnlyCreditOrDebitCustomers and OnlyCashCustomers exclude each other's rows,
                    ' so setting both returns an empty list.
                    results = results.Where(Function(customer) customer.Debit OrElse customer.Credit)
                End If

                If criteria.OnlyCashCustomers Then
                    results = results.Where(Function(customer) (Not customer.Debit) AndAlso (Not customer.Credit))
                End If

                ' The join keeps only customers linked to the chosen group and re-sorts by the
                ' cleaned display text. A customer linked to that group by more than one row
                ' appears once per row.
                If criteria.CustomerGroupFilter.HasValue Then
                    results = (From item In results
                               Join group In db.CustomerGroupEntities
                                   On item.CustomerId Equals group.CustomerID
                               Where group.GroupID = criteria.CustomerGroupFilter.Value
                               Order By item.DisplayText
                               Select item)
                End If

                ' Now finally translate the results into their DTOs as given
                Return (From result In results
                        Select New Lookups.StandardComboBoxItem() With {.DisplayText = result.DisplayText, .Value = CType(result.CustomerId, Integer?)}).ToList()
            End Using
        End Function

        ''' <summary>
        ''' Returns the customer's total outstanding balance at the time
        ''' of the given date.
        ''' </summary>
        Public Function GetCustomerBalance(ByVal customerId As Integer, ByVal asOfDate As Date) As Decimal
            ' Stays 0 when neither sum below has a value, which is what happens when no
            ' transactions match.
            Dim totalAmount As Decimal = 0
            Using db = New Data.BrateNoDataContext(_connectionString)
                ' This is a query, not a list, so each Sum below sends its own query to the
                ' database. Suspended receipts, void transactions and "On Account" payments are
                ' excluded, as are receipts dated after asOfDate.
                Dim creditAmount = (From receiptEntity In db.ReceiptEntities
                                    Join transactionEntity In db.TransactionEntities
                                      On receiptEntity.ReceiptId Equals transactionEntity.ReceiptId
                                    Where receiptEntity.CustomerId = customerId And
                                          receiptEntity.Type <> "Suspended" And
                                          (Not transactionEntity.Void.HasValue OrElse Not transactionEntity.Void.Value) And
                                          transactionEntity.PaymentType <> "On Account" And
                                          receiptEntity.ReceiptDateTime <= asOfDate
                                    Select transactionEntity.Amount, transactionEntity.TransactionType)

                ' Sum over the nullable Amount yields Nothing rather than 0 when no rows match,
                ' which is why HasValue is tested below.
                Dim totalRoaAmount = creditAmount.Where(Function(result) result.TransactionType = "ROA").Sum(Function(result) result.Amount)
                Dim totalNonCreditAmount = creditAmount.Where(Function(result) result.TransactionType <> "ROA").Sum(Function(result) result.Amount)

                ' The result is non-ROA amounts minus ROA amounts. For example, 200 of non-ROA and
                ' 150 of ROA give 50; with no non-ROA rows and 30 of ROA the result is -30.
                If (totalNonCreditAmount.HasValue) Then
                    totalAmount = totalNonCreditAmount.Value
                End If

                If (totalRoaAmount.HasValue) Then
                    ' Subtracting a nullable gives a Decimal?; HasValue was checked just above, so
                    ' .Value is present here.
                    Dim totalAmountWithoutRoa = totalAmount - totalRoaAmount
                    totalAmount = totalAmountWithoutRoa.Value
                End If

            End Using
            Return totalAmount
        End Function
        ''' <summary>
        ''' Gets the customer's name for UI display from the database,
        ''' given a customer name.
        ''' </summary>
        Public Function GetSelectionNameFromCustomerName(ByVal customerName As String) As String
            ' Exact match on Name.
            Using db = New Data.BrateNoDataContext(_connectionString)
                Dim results = (From ce In db.CustomerEntities
                               Where ce.Name = customerName
                               Select ce.SelectionName).ToList()

                ' Zero matches and ambiguous matches both fall back to the given name. For
                ' example, two customers named "Smith" return "Smith" unchanged.
                If (results.Count = 0 OrElse results.Count > 1) Then
                    Return customerName
                End If

                Return results.Item(0)
            End Using
        End Function

        ''' <summary>
        ''' Gets all of the groups, for use in a group filter.
        ''' </summary>
        Public Function GetGroupsForSelection() As List(Of Lookups.StandardComboBoxItem)
            Using db = New Data.BrateNoDataContext(_connectionString)
                ' Groups are sorted by name, and each item's Value carries the GroupID used by the
                ' CustomerGroupFilter in GetCustomerDropDownItems.
                Return (From groupEntity In db.GroupEntities
                        Order By groupEntity.Name
                        Select New BrateNo.Common.POCO.Lookups.StandardComboBoxItem() With {.DisplayText = groupEntity.Name, .Value = groupEntity.GroupID}).ToList()
            End Using
        End Function
        ''' <summary>
        ''' When outsideContext is supplied, the check runs in the caller's context and that context
        ''' is not disposed here. A missing customer or a null Debit returns False.
        ''' </summary>
        Public Function IsDebitCustomer(ByVal customerId As Integer, Optional ByVal outsideContext As Data.BrateNoDataContext = Nothing) As Boolean
            If outsideContext Is Nothing Then
                Using db = New Data.BrateNoDataContext(_connectionString)
                    Return db.CustomerEntities.Any(Function(c) c.CustomerId = customerId AndAlso
                                 c.Debit.HasValue AndAlso c.Debit.Value)
                End Using
            Else
                Return outsideContext.CustomerEntities.Any(Function(c) c.CustomerId = customerId AndAlso
                                 c.Debit.HasValue AndAlso c.Debit.Value)
            End If

        End Function
        ''' <summary>
        ''' Any is translated to an existence query; the Select of CustomerId does not affect the
        ''' result.
        ''' </summary>
        Public Function IsCustomerAssociatedWithDocuments(ByVal customerIdToCheck As Integer) As Boolean
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Dim results = (From documentEntity In db.DocumentEntities
                               Where documentEntity.CustomerId = customerIdToCheck).Select(Function(documentEntity) documentEntity.CustomerId)

                Return results.Any()
            End Using
        End Function
        ''' <summary>
        ''' Same existence check as for documents, run against receipts.
        ''' </summary>
        Public Function IsCustomerAssociatedWithReceipts(ByVal customerIdToCheck As Integer) As Boolean
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Dim results = (From receiptEntity In db.ReceiptEntities
                               Where receiptEntity.CustomerId = customerIdToCheck).Select(Function(receiptEntity) receiptEntity.CustomerId)

                Return results.Any()
            End Using
        End Function

        ''' <summary>
        ''' Excluding customerIdToExclude lets a customer being edited keep its own name without
        ''' counting as a clash with itself.
        ''' </summary>
        Public Function IsCustomerNameUsed(ByVal customerNameToCheck As String, ByVal customerIdToExclude As Integer) As Boolean
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Dim [entities] = db.CustomerEntities.Where(Function(customerEntity) (customerEntity.Name = customerNameToCheck) And (customerEntity.CustomerId <> customerIdToExclude))

                Return [entities].Any()
            End Using
        End Function

        ''' <summary>
        ''' Same rule as IsCustomerNameUsed, applied to SelectionName.
        ''' </summary>
        Public Function IsCustomerSelectionNameUsed(ByVal selectionNameToCheck As String, ByVal customerIdToExclude As Integer) _
            As Boolean

            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Dim [entities] = db.CustomerEntities.Where(Function(customerEntity) (customerEntity.SelectionName = selectionNameToCheck) And (customerEntity.CustomerId <> customerIdToExclude))
                Return [entities].Any()
            End Using
        End Function

        ''' <summary>
        ''' Counts the same customers that ClearDefaultReturnMethodForSpecificMethod would reset.
        ''' </summary>
        Public Function GetNumberOfCustomersUsingReturnMethodAsDefault(ByVal returnMethodID As Integer) As Integer
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Dim entites = db.CustomerEntities.Where(Function(customerEntity) (customerEntity.ReturnMethodID = returnMethodID)).Select(Function(customerEntity) customerEntity.CustomerId)
                Return entites.Count()
            End Using
        End Function

        ''' <summary>
        ''' Counts the same customers that ClearDefaultSourceTypeForSpecificSource would reset.
        ''' </summary>
        Public Function GetNumberOfCustomersUsingSourceAsDefault(ByVal sourceId As Integer) As Integer
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Dim entites = db.CustomerEntities.Where(Function(customerEntity) (customerEntity.SourceTypeID = sourceId)).Select(Function(customerEntity) customerEntity.CustomerId)
                Return entites.Count()
            End Using
        End Function
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Tests)>
        Public Sub UpdateCustomer([customer] As POCO.Customer)
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Dim entity = db.CustomerEntities.SingleOrDefault(Function(customerEntity) (customerEntity.CustomerId = customer.CustomerId))
                If entity IsNot Nothing Then
                    _TranslateCustomerDTOToEntity([customer], entity)

                    db.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Retrieves customer and user email addresses to be used for an autocomplete control.
        ''' </summary>
        Public Function GetCustomerLookup(ByVal userId As Integer) As List(Of POCO.CustomerLookup)
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)

                ' Left-joins each customer to this user's usage entries for the same address, so
                ' LastUsedDate is Nothing when the user never used it. Customers whose email is
                ' null or empty are dropped. A customer email with several matching entries
                ' produces several rows.
                Dim customerEmails = From customers In db.CustomerEntities
                                     From userEmails In db.UserEmailAddressEntities.Where(Function(emails) emails.EmailAddress = customers.EMail And emails.UserID = userId).DefaultIfEmpty()
                                     Where customers.EMail & "" <> ""
                                     Select New POCO.CustomerLookup() With {.EmailAddress = customers.EMail, .LastUsedDate = If(userEmails IsNot Nothing, userEmails.LastUsedDateTime, Nothing), .Name = customers.Name}

                ' Adds the user's saved addresses that belong to no customer, with an empty Name.
                ' Because of the Not ... Any() test, an address never appears in both sets.
                Dim otherUserEmails = From userEmails In db.UserEmailAddressEntities
                                      Where userEmails.UserID = userId And Not customerEmails.Where(Function(customers) customers.EmailAddress = userEmails.EmailAddress).Any()
                                      Select New POCO.CustomerLookup() With {.EmailAddress = userEmails.EmailAddress, .LastUsedDate = userEmails.LastUsedDateTime, .Name = ""}

                ' Union removes identical rows, and the combined list is ordered by email address.
                Dim availableCustomerEmails = customerEmails.Union(otherUserEmails).OrderBy(Function(customer) customer.EmailAddress)
                Return availableCustomerEmails.ToList()
            End Using
        End Function
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Integration)>
        Public Function GetById(ByVal customerId As Integer) As Entities.CustomerEntity
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Return db.CustomerEntities.Where(Function(m) m.CustomerId = customerId).FirstOrDefault()
            End Using
        End Function
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Integration)>
        Public Function GetCustomerIdByName(customerName As String) As Integer?
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Return (From entity In db.CustomerEntities
                        Where entity.Name.Trim() = customerName.Trim()
                        Select CType(entity.CustomerId, Integer?)).FirstOrDefault()
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Integration)>
        Public Function GetCustomerIdBySelectionNameOrName(customerNameToCheck As String) As Integer?
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Return (From entity In db.CustomerEntities
                        Where entity.SelectionName.Trim().ToLower() = customerNameToCheck.Trim().ToLower() OrElse entity.Name.Trim().ToLower() = customerNameToCheck.Trim().ToLower()
                        Select CType(entity.CustomerId, Integer?)).FirstOrDefault()
            End Using
        End Function
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Integration)>
        Public Function GetAuthenticatedCustomer(ByVal email As String, ByVal password As String) As Entities.CustomerEntity
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Return db.CustomerEntities.Where(Function(customers) customers.EMail = email And customers.Password = password And (customers.IsActive IsNot Nothing AndAlso customers.IsActive)).FirstOrDefault()
            End Using
        End Function
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Integration)>
        Public Function GetAllCustomerIds() As List(Of Integer)
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Dim ids = (From ce In db.CustomerEntities
                           Select ce.CustomerId)

                Return ids.ToList()
            End Using
        End Function
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Integration)>
        Public Sub UpdateCustomerId(ByVal existingCustomerId As Integer, ByVal updatedCustomerId As Integer)
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Dim sql As String = "UPDATE Customers SET CustomerId = {0} " +
                    "WHERE CustomerId = {1}"
                db.Database.ExecuteSqlCommand(sql, updatedCustomerId, existingCustomerId)
            End Using
        End Sub
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Integration)>
        Public Sub UpdateCustomerPhone(ByVal customerId As Integer, ByVal customerPhoneNumber As String)
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Dim sql As String = "UPDATE Customers SET Phone = {0} " +
                    "WHERE CustomerId = {1}"
                db.Database.ExecuteSqlCommand(sql, If(customerPhoneNumber, String.Empty), customerId)
            End Using
        End Sub
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Integration)>
        Public Function GetCustomerIdByAddress(ByVal address1 As String, ByVal address2 As String, ByVal zipCode As String) As Integer?
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Return (From entity In db.CustomerEntities
                        Where entity.AddressLine1.Trim().ToLower() = address1.Trim().ToLower() AndAlso entity.AddressLine2.Trim().ToLower() = address2.Trim().ToLower() AndAlso entity.Zip.Trim() = zipCode.Trim()
                        Select CType(entity.CustomerId, Integer?)).FirstOrDefault()
            End Using
        End Function
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Legacy)>
        Private Sub _TranslateCustomerDTOToEntity(ByVal customer As POCO.Customer, ByVal entity As Entities.CustomerEntity)
            ' CInt turns the AccountType enum into its integer value. This line and the other
            ' wrapped values below always store a non-null value, so the null cases tested
            ' elsewhere come only from rows written another way.
            entity.AccountType = New Integer?(CInt(customer.AccountType))
            entity.AddressLine1 = customer.AddressLine1
            entity.AddressLine2 = customer.AddressLine2
            entity.City = customer.City
            entity.Contact = customer.Contact
            entity.Credit = New Boolean?(customer.Credit)
            entity.Debit = New Boolean?(customer.Debit)
            entity.EMail = customer.EMail
            entity.EmailReceipts = New Boolean?(customer.EmailReceipts)
            entity.ExternalId = customer.ExternalId
            entity.Fax = customer.Fax
            entity.IsActive = New Boolean?(customer.IsActive)
            entity.Limit = New Integer?(customer.Limit)
            entity.Name = customer.Name
            entity.Notes = customer.Notes
            entity.Phone = customer.Phone
            entity.PrintReturnLabels = New Boolean?(customer.PrintReturnLabels)
            ' The default return method and default source are copied as they are, so a DTO
            ' holding Nothing clears the customer's defaults.
            entity.ReturnMethodID = customer.DefaultReturnMethodID
            entity.SourceTypeID = customer.DefaultSourceID
            entity.State = customer.State
            entity.Zip = customer.Zip
            entity.Password = customer.Password
            entity.SelectionName = customer.SelectionName
        End Sub
    End Class
End Namespace
