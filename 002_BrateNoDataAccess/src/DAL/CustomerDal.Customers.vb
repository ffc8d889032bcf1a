Imports Entities = BrateNo.Common.Entities
Imports Data = BrateNo.DataAccess.Data
Imports BrateNo.Common
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums

Namespace DAL
    Partial Public Class CustomerDal

        ''' <summary>
        ''' The customer with this id, or Nothing.
        ''' </summary>
        Public Function GetCustomer(ByVal customerId As Integer) As POCO.Customer
            ' The context is opened per call and disposed when the function returns, so the
            ' customer comes back as a detached POCO built from the entity.
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Dim entity = db.CustomerEntities.SingleOrDefault(Function(customerEntity) customerEntity.CustomerId = customerId)
                ' SingleOrDefault throws if two rows share the id. The name is never upper-cased
                ' here because False is passed to the translator.
                Return If(entity Is Nothing, Nothing, _TranslateCustomerEntityToDTO(entity, False))
            End Using
        End Function

        ''' <summary>
        ''' The customers by selection name, filtered as GetCustomerDropDownItems filters them
        ''' (inactive, credit/debit or cash only, customer group); names upper-cased on request.
        ''' </summary>
        Public Function GetCustomers(ByVal criteria As CustomerCriteria) As List(Of POCO.Customer)
            Using db As Data.BrateNoDataContext = New Data.BrateNoDataContext(_connectionString)
                Dim results As IQueryable(Of Entities.CustomerEntity) = From customer In db.CustomerEntities Select customer

                ' A customer whose IsActive is null counts as inactive and is dropped along with
                ' those set to False.
                If criteria.IncludeInactiveCustomers = False Then
                    results = results.Where(Function(customer) customer.IsActive.HasValue AndAlso customer.IsActive.Value)
                End If

                ' A null Debit or Credit flag counts as not set, so a customer needs at least one
                ' flag that is explicitly True.
                If criteria.OnlyCreditOrDebitCustomers Then
                    results = results.Where(Function(customer) (customer.Debit.HasValue AndAlso customer.Debit.Value) OrElse (customer.Credit.HasValue AndAlso customer.Credit.Value))
                End If

                ' Cash customers are those with neither flag True. If OnlyCreditOrDebitCustomers
                ' is also set, the two filters exclude each other and the list comes back empty.
                If criteria.OnlyCashCustomers Then
                    results = results.Where(Function(customer) Not (customer.Debit.HasValue AndAlso customer.Debit.Value) AndAlso Not (customer.Credit.HasValue AndAlso customer.Credit.Value))
                End If

                If criteria.CustomerGroupFilter.HasValue Then
                    Dim groupId As Integer = criteria.CustomerGroupFilter.Value
                    ' The inner join keeps only customers that have a membership row for this
                    ' group, and the Where narrows it to the chosen group.
                    results = From customer In results
                              Join group In db.CustomerGroupEntities On customer.CustomerId Equals group.CustomerID
                              Where group.GroupID = groupId
                              Select customer
                End If

                ' Sorting runs in the database. ToList then ends the query, so the translation to
                ' POCOs runs in memory on the loaded rows.
                Dim customers = results.OrderBy(Function(customer) customer.SelectionName).ToList().
                    Select(Function(entity) _TranslateCustomerEntityToDTO(entity, criteria.CapitalizeCustomerName)).ToList()
                ' Each customer carries the groups it belongs to, which the customer editor ticks.
                Dim memberships = db.CustomerGroupEntities.ToList().ToLookup(Function(g) g.CustomerID)
                ' Indexing an ILookup with a key that is not present yields an empty sequence, so
                ' a customer in no group gets no entries rather than an error.
                For Each customer In customers
                    customer.CustomerGroups.AddRange(memberships(customer.CustomerId).Select(Function(g) g.GroupID))
                Next
                Return customers
            End Using
        End Function

        ''' <summary>
        ''' Nullable columns become their type's default through GetValueOrDefault. For example, a
        ''' null Limit gives 0, a null flag gives False, and a null AccountType gives the
        ''' AccountTypes value 0.
        ''' </summary>
        Private Function _TranslateCustomerEntityToDTO(ByVal entity As Entities.CustomerEntity, ByVal capitalizeName As Boolean) As POCO.Customer
            ' CustomerType checks Debit before Credit, so a customer with both flags True is
            ' "Debit". One with neither is "Cash", matching the cash filter in GetCustomers.
            Return New POCO.Customer With {
                .CustomerId = entity.CustomerId,
                .AccountType = CType(entity.AccountType.GetValueOrDefault(), AccountTypes),
                .AddressLine1 = entity.AddressLine1,
                .AddressLine2 = entity.AddressLine2,
                .City = entity.City,
                .Contact = entity.Contact,
                .Credit = entity.Credit.GetValueOrDefault(),
                .Debit = entity.Debit.GetValueOrDefault(),
                .EMail = entity.EMail,
                .EmailReceipts = entity.EmailReceipts.GetValueOrDefault(),
                .ExternalId = entity.ExternalId,
                .Fax = entity.Fax,
                .IsActive = entity.IsActive.GetValueOrDefault(),
                .CustomerType = If(entity.Debit.GetValueOrDefault(), "Debit", If(entity.Credit.GetValueOrDefault(), "Credit", "Cash")),
                .Limit = entity.Limit.GetValueOrDefault(),
                .Name = If(capitalizeName AndAlso entity.Name IsNot Nothing, entity.Name.ToUpper(), entity.Name),
                .Notes = entity.Notes,
                .Phone = entity.Phone,
                .PrintReturnLabels = entity.PrintReturnLabels.GetValueOrDefault(),
                .DefaultReturnMethodID = entity.ReturnMethodID,
                .DefaultSourceID = entity.SourceTypeID,
                .State = entity.State,
                .Zip = entity.Zip,
                .Password = entity.Password,
                .SelectionName = entity.SelectionName
            }
        End Function

    End Class
End Namespace
