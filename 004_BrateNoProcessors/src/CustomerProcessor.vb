' Wraps a customer data-access object with business rules for listing, validating, saving and
' deleting customers. The data-access object is built lazily on first use and is shared by every
' method of the instance. Most public methods pass straight through to it. The rest add logic
' around those calls: gating a delete or a save on a list of validation items, padding selection
' lists with a leading blank entry, computing remaining credit, and defaulting unset flags on a
' loaded entity. An empty validation list is the signal that the requested write was carried out.
Imports BrateNo.Common
Imports BrateNo.Common.Core
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.Validators
Imports BrateNo.DataAccess.DAL

Public Class CustomerProcessor

#Region "Fields"

	''' <summary>
	''' Both constructors set this through _InitializeDals, so it is never Nothing after
	''' construction, and no data-access object exists until the first Value access.
	''' </summary>
	Private _customerDal As Lazy(Of CustomerDal)
	''' <summary>
	''' Stays Nothing when the parameterless constructor is used; that, or any blank value, makes
	''' _LoadCustomerDal use the data-access object's own default constructor.
	''' </summary>
	Private ReadOnly _connectionString As String

#End Region

#Region "Constructors"

	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
	Public Sub New()
		Call _InitializeDals()

	End Sub

	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
	Public Sub New(ByVal connectionString As String)
		' The lazy factory reads this field only on the first Value access, so any value assigned
		' here is what the data-access object receives.
		_connectionString = connectionString
		_InitializeDals()

	End Sub

	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
	Private Sub _InitializeDals()
		' The factory is deferred, so constructing a processor does no data-access work and raises
		' no data-access errors until a method is called.
		_customerDal = New Lazy(Of CustomerDal)(Function() _LoadCustomerDal())
	End Sub

	''' <summary>
	''' Picks the constructor from the stored string: Nothing, "" or "   " gives New CustomerDal(),
	''' while any other text is passed through as the connection string.
	''' </summary>
	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
	Private Function _LoadCustomerDal() As CustomerDal
		'Need to use the empty constructor for the Dals to maintain wcf connection
		Return If(String.IsNullOrWhiteSpace(_connectionString), New CustomerDal(), New CustomerDal(_connectionString))
	End Function


#End Region

	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsSimpleMethodCall)>
	Public Function GetAllCustomerIds() As List(Of Integer)
		Return _customerDal.Value.GetAllCustomerIds()
	End Function

	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsSimpleMethodCall)>
	Public Sub AddCustomerGroup(ByVal customerId As Integer, ByVal groupId As Integer)
		_customerDal.Value.AddCustomerGroup(customerId, groupId)
	End Sub

	''' <summary>
	''' Never blocks the delete; it only returns an Information item asking for confirmation when
	''' customers use this return method as their default. With 1 user the text reads "1 customer"
	''' and "this customer record", with 3 it reads "3 customers" and "these ... records"; with 0
	''' the list is empty.
	''' </summary>
	Public Function CanDeleteReturnMethod(ByVal returnMethodId As Integer) As List(Of ValidationItem)
		Dim validation As New List(Of ValidationItem)

		Dim numberOfUsers = _customerDal.Value.GetNumberOfCustomersUsingReturnMethodAsDefault(returnMethodId)
		If numberOfUsers > 0 Then
			Dim delMessage As String = $"This Return Method is associated with {numberOfUsers} {If(numberOfUsers = 1, "customer", "customers")}. Do you want to delete the default on {If(numberOfUsers = 1, "this", "these")} {If(numberOfUsers = 1, "customer", "customers")} {If(numberOfUsers = 1, "record", "records")}?"
			validation.Add(New ValidationItem(delMessage, ErrorSeverity.Information, 0))
		End If

		Return validation
	End Function

	''' <summary>
	''' Same rule as CanDeleteReturnMethod, counted against customers whose default source is this
	''' one.
	''' </summary>
	Public Function CanDeleteSource(ByVal sourceID As Integer) As List(Of ValidationItem)
		Dim validation As New List(Of ValidationItem)

		Dim numberOfUsers = _customerDal.Value.GetNumberOfCustomersUsingSourceAsDefault(sourceID)
		If numberOfUsers > 0 Then
			Dim delMessage As String = $"This Source Type is associated with {numberOfUsers} {If(numberOfUsers = 1, "customer", "customers")}. Do you want to delete the default on {If(numberOfUsers = 1, "this", "these")} {If(numberOfUsers = 1, "customer", "customers")} {If(numberOfUsers = 1, "record", "records")}?"
			validation.Add(New ValidationItem(delMessage, ErrorSeverity.Information, 0))
		End If

		Return validation
	End Function

	''' <summary>
	''' Deletes only when neither check finds history, so an empty returned list means the customer
	''' was deleted. Both checks run every time, so a customer with both receipts and documents gets
	''' two Error items.
	''' </summary>
	Public Function DeleteCustomer(ByVal customerId As Integer) As List(Of ValidationItem)
		Dim validation As New List(Of ValidationItem)

		Dim customerHasReceipts = _customerDal.Value.IsCustomerAssociatedWithReceipts(customerId)
		Dim customerHasDocuments = _customerDal.Value.IsCustomerAssociatedWithDocuments(customerId)

		If customerHasReceipts Then
			validation.Add(New ValidationItem("This customer is associated with previous receipts and cannot be deleted.", ErrorSeverity.Error, 0))
		End If

		If customerHasDocuments Then
			validation.Add(New ValidationItem("This customer is associated with previous documents and cannot be deleted.", ErrorSeverity.Error, 0))
		End If

		If Not validation.Any Then
			_customerDal.Value.DeleteCustomer(customerId)
		End If

		Return validation
	End Function

	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsSimpleMethodCall)>
	Public Sub DeleteCustomerGroup(ByVal customerId As Integer, ByVal groupId As Integer)
		_customerDal.Value.DeleteCustomerGroup(customerId, groupId)
	End Sub

	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsSimpleMethodCall)>
	Public Function GetCustomer(ByVal customerId As Integer) As Customer
		Return _customerDal.Value.GetCustomer(customerId)
	End Function

	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsSimpleMethodCall)>
	Public Function GetSelectionNameFromCustomerName(ByVal customerName As String) As String
		Return _customerDal.Value.GetSelectionNameFromCustomerName(customerName)
	End Function

	''' <summary>
	''' Returns the credit still available, never a negative amount. Limit 500 and outstanding 120
	''' give 380; outstanding 600 gives 0; a limit of 0 or less also gives 0, whatever the balance.
	''' </summary>
	Public Function GetCreditBalance(ByVal customerId As Integer) As Decimal
		Dim creditLimit As Decimal
		Dim outstandingBalance As Decimal
		Dim creditBalance As Decimal

		outstandingBalance = _customerDal.Value.GetOutstandingBalance(customerId)
		creditLimit = _customerDal.Value.GetCreditLimit(customerId)

		If creditLimit > 0 And outstandingBalance < creditLimit Then
			creditBalance = creditLimit - outstandingBalance
		Else
			creditBalance = 0
		End If

		Return creditBalance
	End Function

	''' <summary>
	''' criteria is read after the query runs, so it must not be Nothing. The placeholder is
	''' inserted into the list the data-access call returned, at index 0, with id 0 and empty text
	''' fields.
	''' </summary>
	Public Function GetCustomers(ByVal criteria As CustomerCriteria) As List(Of Customer)
		Dim customers As List(Of Customer) = _customerDal.Value.GetCustomers(criteria)

		If criteria.IncludeBlankItemAtTop Then
			customers.Insert(0, New Customer() With {
				.CustomerId = 0,
				.Name = String.Empty,
				.SelectionName = String.Empty,
				.AddressLine1 = String.Empty,
				.AddressLine2 = String.Empty,
				.City = String.Empty,
				.State = String.Empty
			})
		End If

		Return customers

	End Function

	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsSimpleMethodCall)>
	Public Function GetCustomerBalance(ByVal customerId As Integer, ByVal asOfDate As Date) As Decimal
		Return _customerDal.Value.GetCustomerBalance(customerId, asOfDate)
	End Function

	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsSimpleMethodCall)>
	Public Function GetCustomerDropDownItems(ByVal criteria As CustomerCriteria) As List(Of StandardComboBoxItem)
		Return _customerDal.Value.GetCustomerDropDownItems(criteria)
	End Function

	''' <summary>
	''' The optional leading entry uses id -1, and empty text unless initialEntryText is given, so
	''' callers can tell it apart from real groups.
	''' </summary>
	Public Function GetGroupsForSelection(ByVal includeInitialEntry As Boolean, Optional ByVal initialEntryText As String = "") As List(Of StandardComboBoxItem)
		Dim returnValue = _customerDal.Value.GetGroupsForSelection()
		If includeInitialEntry Then
			Dim initialEntry = New StandardComboBoxItem(-1, initialEntryText)
			returnValue.Insert(0, initialEntry)
		End If

		Return returnValue
	End Function

	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsSimpleMethodCall)>
	Public Function GetNumberOfCustomersUsingReturnMethodAsDefault(ByVal returnMethodID As Integer) As Integer
		Return _customerDal.Value.GetNumberOfCustomersUsingReturnMethodAsDefault(returnMethodID)
	End Function

	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsSimpleMethodCall)>
	Public Function GetNumberOfCustomersUsingSourceAsDefault(ByVal sourceId As Integer) As Integer
		Return _customerDal.Value.GetNumberOfCustomersUsingSourceAsDefault(sourceId)
	End Function

	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsSimpleMethodCall)>
	Public Function GetOpenPOAs(ByVal customerID As Integer, ByVal effectiveDate As DateTime) As List(Of POA)
		Return _customerDal.Value.GetOpenPOAs(customerID, effectiveDate)
	End Function

	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsSimpleMethodCall)>
	Public Function IsCustomerNameUsed(ByVal customerNameToCheck As String, ByVal customerIdToExclude As Integer) As Boolean
		Return _customerDal.Value.IsCustomerNameUsed(customerNameToCheck, customerIdToExclude)
	End Function

	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsSimpleMethodCall)>
	Public Function IsDebitCustomer(ByVal customerID As Integer) As Boolean
		' Passes Nothing for the data-access method's second argument; only the customer id is
		' supplied from here.
		Return _customerDal.Value.IsDebitCustomer(customerID, Nothing)
	End Function

	''' <summary>
	''' With doValidation False no rules run, the list stays empty and the write always happens.
	''' Otherwise any item, including an Information one, blocks the write. CustomerId 0 means a new
	''' record and is added; any other id is updated.
	''' </summary>
	Public Function SaveCustomer(ByVal customer As Customer, ByVal doValidation As Boolean) As List(Of ValidationItem)
		Dim validationResults As New List(Of ValidationItem)

		If doValidation Then
			validationResults = _ValidateCustomer(customer)
		End If

		If Not validationResults.Any Then
			If customer.CustomerId = 0 Then
				_customerDal.Value.AddCustomer(customer)
			Else
				_customerDal.Value.UpdateCustomer(customer)
			End If
		End If

		Return validationResults
	End Function

	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsSimpleMethodCall)>
	Public Function GetCustomerLookup(userId As Integer) As List(Of CustomerLookup)
		Return _customerDal.Value.GetCustomerLookup(userId)
	End Function
	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsSimpleMethodCall)>
	Public Function GetById(customerId As Integer) As CustomerEntity
		' A Nothing result is returned unchanged. Otherwise each of the five nullable flags left
		' unset on the entity is set to False, so callers can read them without HasValue checks;
		' flags that already hold a value keep it.
		Dim customer = _customerDal.Value.GetById(customerId)
		If customer IsNot Nothing Then
			customer.EmailReceipts = If(customer.EmailReceipts.HasValue, customer.EmailReceipts, New System.Nullable(Of Boolean)(False))
			customer.Credit = If(customer.Credit.HasValue, customer.Credit, New System.Nullable(Of Boolean)(False))
			customer.Debit = If(customer.Debit.HasValue, customer.Debit, New System.Nullable(Of Boolean)(False))
			customer.IsActive = If(customer.IsActive.HasValue, customer.IsActive, New System.Nullable(Of Boolean)(False))
			customer.PrintReturnLabels = If(customer.PrintReturnLabels.HasValue, customer.PrintReturnLabels, New System.Nullable(Of Boolean)(False))
		End If
		Return customer
	End Function

	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsSimpleMethodCall)>
	Public Function GetAuthenticatedCustomer(ByVal email As String, ByVal password As String) As CustomerEntity
		Return _customerDal.Value.GetAuthenticatedCustomer(email, password)
	End Function

	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsSimpleMethodCall)>
	Public Sub UpdateCustomerId(existingCustomerId As Integer, updatedCustomerId As Integer)
		' The old and new ids are handed over unchanged to the data-access call.
		_customerDal.Value.UpdateCustomerId(existingCustomerId, updatedCustomerId)
	End Sub
	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsSimpleMethodCall)>
	Public Sub UpdateCustomerPhone(customerId As Integer, customerPhoneNumber As String)
		_customerDal.Value.UpdateCustomerPhone(customerId, customerPhoneNumber)
	End Sub
	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsSimpleMethodCall)>
	Public Function GetCustomerIdByName(codeField As String) As System.Nullable(Of Integer)
		Return _customerDal.Value.GetCustomerIdByName(codeField)
	End Function

	<Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsSimpleMethodCall)>
	Public Function GetCustomerIdByAddress(address1 As String, address2 As String, zipCode As String) As Integer?
		Return _customerDal.Value.GetCustomerIdByAddress(address1, address2, zipCode)
	End Function

#Region "Private _methods"

	''' <summary>
	''' Runs every rule, not just until the first failure, so the caller sees all problems at once.
	''' Items come back in rule order.
	''' </summary>
	Private Function _ValidateCustomer(ByVal customer As Customer) As List(Of ValidationItem)
		Dim validation As New List(Of ValidationItem)

		' A new customer (id 0) is taken to have a zero balance without a query. An existing one
		' is queried as of the current date and time.
		Dim currentCustomerBalance As Decimal = If(customer.CustomerId = 0, 0, GetCustomerBalance(customer.CustomerId, Now))

		If String.IsNullOrWhiteSpace(customer.Name) Then
			validation.Add(New ValidationItem("Customer must have a name. Please enter a name for this customer.", ErrorSeverity.Error, 0))
		End If
		If String.IsNullOrWhiteSpace(customer.SelectionName) Then
			validation.Add(New ValidationItem("Customer must have a selection name. Please enter a selection name for this customer.", ErrorSeverity.Error, 0))
		Else
			' Passing the customer's own id excludes its own record, so re-saving an existing
			' customer with an unchanged selection name is not flagged.
			Dim selectionNameExists As Boolean = _customerDal.Value.IsCustomerSelectionNameUsed(customer.SelectionName, customer.CustomerId)
			If selectionNameExists Then
				validation.Add(New ValidationItem("Customer selection name is already used. Please enter a unique selection name for this customer.", ErrorSeverity.Error, 0))
			End If
		End If
		' AndAlso binds tighter than OrElse, so this reads (no email AND EmailReceipts) OR (email
		' present AND invalid). A blank email fails only when email receipts are requested; an
		' entered value that fails EmailValidator fails regardless.
		If String.IsNullOrWhiteSpace(customer.EMail) AndAlso customer.EmailReceipts OrElse ((String.IsNullOrWhiteSpace(customer.EMail) = False) AndAlso (EmailValidator.IsEmailValid(customer.EMail) = False)) Then
			validation.Add(New ValidationItem("You must enter a valid email address for this customer. Please enter a valid email address.", ErrorSeverity.Error, 0))
		End If
		' Only Information severity, but SaveCustomer still refuses to write while this item is
		' present, so a password requires an email that passes the validator.
		If String.IsNullOrWhiteSpace(customer.Password) = False AndAlso EmailValidator.IsEmailValid(customer.EMail) = False Then
			validation.Add(New ValidationItem("You must enter a valid email address before using customer login with a password.", ErrorSeverity.Information, 0))
		End If
		If customer.AccountType = AccountTypes.Unspecified Then
			validation.Add(New ValidationItem("No account type selected. Please select an account type for this customer.", ErrorSeverity.Error, 0))
		End If
		' Only existing customers can fail this: a customer with a balance of 12.50, or -3.00,
		' cannot be switched to or kept as a Cash account, and one at exactly 0 can.
		If customer.CustomerId <> 0 AndAlso currentCustomerBalance <> 0 AndAlso customer.AccountType = AccountTypes.Cash Then
			validation.Add(New ValidationItem("Customer must have a $0.00 balance to be a cash account type.", ErrorSeverity.Error, 0))
		End If

		' A blank zip skips the length check entirely; 15 characters pass and 16 fail.
		If Not String.IsNullOrWhiteSpace(customer.Zip) Then
			If customer.Zip.Length > 15 Then
				validation.Add(New ValidationItem("Customer zip code cannot exceed 15 characters.", ErrorSeverity.Error, 0))
			End If
		End If

		Return validation
	End Function

#End Region

End Class
