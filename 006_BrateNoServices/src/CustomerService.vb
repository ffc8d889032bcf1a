' Exposes customer operations as a thin facade over three processors. Most public methods pass
' their arguments straight to the customer processor and return its result unchanged. The two
' list-form initialization methods and GetEditCustomerInitializationInfo instead fill one object
' for a form from the customer, utilities and MelriBexcessor processors. Each processor sits
' behind a Lazy set up by _InitializeProcessors, which both constructors call, so it is built on
' its first .Value access and then reused for the life of the instance.
#Region " Imports "

Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Processors

#End Region

''' <summary>
''' Each instance builds its own processors, so two instances never share one, even with the same
''' connection string.
''' </summary>
Public Class CustomerService

#Region " Declarations "

    ' These three variables are flagged as lazy, which means they don't get initialized until their 
    ' value property is used (e.g. customerProcessor.Value), which is very convenient when we need to 
    ' use the same processor from multiple methods below and the processor requires an expensive initialization.
    Private _customerProcessor As Lazy(Of CustomerProcessor)
    ''' <summary>
    ''' Supplies source selections to both edit-form initialization paths and to
    ''' GetSourcesForSelection.
    ''' </summary>
    Private _melriBexcessor As Lazy(Of MelriBexcessor)
    ''' <summary>
    ''' Supplies state lists and the per-user option values read by the initialization methods.
    ''' </summary>
    Private _utilitiesProcessor As Lazy(Of UtilitiesProcessor)

    ' This is optional; it allows a particular instance of the Service class to use a connection string
    ' other than the one defined by default
    Private ReadOnly _connectionString As String = String.Empty

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Leaves _connectionString as String.Empty, so the customer and utilities processors are built
    ''' with their parameterless constructors.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    ''' <summary>
    ''' A Nothing, empty or whitespace-only value acts like the parameterless constructor for the
    ''' customer and utilities processors, because their loaders test it with
    ''' String.IsNullOrWhiteSpace.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New(connectionString As String)
        ' The field is ReadOnly, so it can only be set in a constructor; the factories created
        ' next read it only when a processor is first needed.
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

#End Region

#Region " Defaults "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Sub _InitializeProcessors()
        ' A Lazy built from a factory in its default mode runs the factory at most once, even
        ' under concurrent first access. If the factory throws, the exception is cached and
        ' rethrown on every later Value access for this instance.
        _customerProcessor = New Lazy(Of CustomerProcessor)(Function() _LoadCustomerProcessor())
        _utilitiesProcessor = New Lazy(Of UtilitiesProcessor)(Function() _LoadUtilitiesProcessor())

        _melriBexcessor = New Lazy(Of MelriBexcessor)(Function() _LoadMelriBexcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Function _LoadCustomerProcessor() As CustomerProcessor
        Return If(String.IsNullOrWhiteSpace(_connectionString), New CustomerProcessor(), New CustomerProcessor(_connectionString))
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Function _LoadMelriBexcessor() As MelriBexcessor
        ' Unlike the other two loaders, this one has no blank test: the field's value always goes
        ' to the one-argument constructor, including String.Empty or Nothing.
        Return New MelriBexcessor(_connectionString)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Function _LoadUtilitiesProcessor() As UtilitiesProcessor
        Return If(String.IsNullOrWhiteSpace(_connectionString), New UtilitiesProcessor(), New UtilitiesProcessor(_connectionString))
    End Function

#End Region

#Region " Customer Processing "

    ''' <summary>
    ''' The pass-through methods below add no checks of their own, so argument rules and errors come
    ''' from the processor. Whichever method runs first on an instance triggers the customer
    ''' processor's construction.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub AddCustomerGroup(customerId As Integer, groupId As Integer)
        _customerProcessor.Value.AddCustomerGroup(customerId, groupId)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function CanDeleteReturnMethod(returnMethodId As Integer) As List(Of ValidationItem)
        Return _customerProcessor.Value.CanDeleteReturnMethod(returnMethodId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function CanDeleteSource(sourceID As Integer) As List(Of ValidationItem)
        Return _customerProcessor.Value.CanDeleteSource(sourceID)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function DeleteCustomer(customerId As Integer) As List(Of ValidationItem)
        Return _customerProcessor.Value.DeleteCustomer(customerId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub DeleteCustomerGroup(customerId As Integer, groupId As Integer)
        _customerProcessor.Value.DeleteCustomerGroup(customerId, groupId)
    End Sub

    ''' <summary>
    ''' Carries both the project's coverage attribute and the System.Diagnostics.CodeAnalysis
    ''' attribute of the same name, which is written qualified to tell the two apart.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetCreditBalance(customerId As Integer) As Decimal
        Return _customerProcessor.Value.GetCreditBalance(customerId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetCustomerBalance(customerId As Integer, asOfDate As Date) As Decimal
        Return _customerProcessor.Value.GetCustomerBalance(customerId, asOfDate)
    End Function

    ''' <summary>
    ''' This overload calls the processor's GetCustomerDropDownItems, so for the same criteria it
    ''' returns the same list as GetCustomerDropDownItems below.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetCustomerBalance(criteria As Common.Criteria.CustomerCriteria) As List(Of Lookups.StandardComboBoxItem)
        Return _customerProcessor.Value.GetCustomerDropDownItems(criteria)
    End Function

    ''' <summary>
    ''' Touches all three processors, so on a fresh instance a single call builds each of them.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Function GetCustomerListInitializationInfo(userId As Integer) As InitializationInfo.CustomerListInitializationInfo
        Dim initializationInfo As New InitializationInfo.CustomerListInitializationInfo()

        ' A CustomerCriteria with no properties set fills Customers, so whatever the processor
        ' does with untouched criteria decides which customers are listed.
        Dim criteria As New Common.Criteria.CustomerCriteria()

        initializationInfo.EditCustomerInitializationInfo = New InitializationInfo.EditCustomerInitializationInfo()
        ' Groups here get a blank first entry labelled "All Customers", unlike the edit form's own
        ' call, which passes False and an empty label.
        initializationInfo.EditCustomerInitializationInfo.GroupSelections = _customerProcessor.Value.GetGroupsForSelection(True, "All Customers")
        initializationInfo.EditCustomerInitializationInfo.StateSelections = _utilitiesProcessor.Value.GetStatesForSelection(True)
        initializationInfo.EditCustomerInitializationInfo.Sources = _melriBexcessor.Value.GetSourcesForSelection(True)
        initializationInfo.Customers = _customerProcessor.Value.GetCustomers(criteria)
        ' Both properties point to the same group list, so a change made through one is visible
        ' through the other.
        initializationInfo.GroupSelections = initializationInfo.EditCustomerInitializationInfo.GroupSelections
        initializationInfo.GridViewSettings = _utilitiesProcessor.Value.GetOption(New Common.Criteria.OptionCriteria() With {.OptionKey = "customer_grid_view_settings", .UserId = userId})

        Return initializationInfo
    End Function

    Public Function GetCustomerListFormSettingsInitializationInfo(userID As Integer) As InitializationInfo.CustomerListFormSettingsInitializationInfo
        Dim formSettingsInitializationInfo As New InitializationInfo.CustomerListFormSettingsInitializationInfo()

        Dim formHeight = _utilitiesProcessor.Value.GetOption(New Common.Criteria.OptionCriteria With {.OptionKey = "customer_grid_size_height", .UserId = userID})
        Dim formWidth = _utilitiesProcessor.Value.GetOption(New Common.Criteria.OptionCriteria With {.OptionKey = "customer_grid_size_width", .UserId = userID})
        Dim formLocationXCoordinate = _utilitiesProcessor.Value.GetOption(New Common.Criteria.OptionCriteria With {.OptionKey = "customer_grid_location_x", .UserId = userID})
        Dim formLocationYCoordinate = _utilitiesProcessor.Value.GetOption(New Common.Criteria.OptionCriteria With {.OptionKey = "customer_grid_location_y", .UserId = userID})

        ' Height and width are applied only as a pair. If either fails IsNumeric, which includes a
        ' missing value, neither is set and both keep the result object's defaults. Example: "600"
        ' with "abc" leaves both unset, while "600" with "800" gives 600 by 800.
        If IsNumeric(formHeight) AndAlso IsNumeric(formWidth) Then
            ' CInt rounds halves to the nearest even number, so "10.5" becomes 10 and "11.5"
            ' becomes 12. A numeric value outside the Integer range makes CInt throw an
            ' OverflowException.
            formSettingsInitializationInfo.FormSizeHeight = If(IsNumeric(formHeight), CInt(formHeight), 50)
            formSettingsInitializationInfo.FormSizeWidth = If(IsNumeric(formWidth), CInt(formWidth), 100)
        End If
        ' Location follows the same all-or-nothing rule independently of size, so a stored size
        ' can be applied while the position is not.
        If IsNumeric(formLocationXCoordinate) AndAlso IsNumeric(formLocationYCoordinate) Then

            formSettingsInitializationInfo.FormLocationXCoordinate = If(IsNumeric(formLocationXCoordinate), CInt(formLocationXCoordinate), 0)
            formSettingsInitializationInfo.FormLocationYCoordinate = If(IsNumeric(formLocationYCoordinate), CInt(formLocationYCoordinate), 0)
        End If

        Return formSettingsInitializationInfo
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetSourcesForSelection(includeBlankFirstItem As Boolean) As List(Of Lookups.StandardComboBoxItem)
        Return _melriBexcessor.Value.GetSourcesForSelection(includeBlankFirstItem)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetCustomerDropDownItems(criteria As Common.Criteria.CustomerCriteria) As List(Of Lookups.StandardComboBoxItem)
        Return _customerProcessor.Value.GetCustomerDropDownItems(criteria)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetSelectionNameFromCustomerName(customerName As String) As String
        Return _customerProcessor.Value.GetSelectionNameFromCustomerName(customerName)
    End Function

    ''' <summary>
    ''' customerId.Value throws InvalidOperationException when the Nullable is empty, so this method
    ''' needs an id. GetEditCustomerInitializationInfo is the one that accepts an empty id.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetCustomer(customerId As Integer?) As Customer
        Return _customerProcessor.Value.GetCustomer(customerId.Value)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetCustomers(criteria As Common.Criteria.CustomerCriteria) As List(Of Customer)

        Return _customerProcessor.Value.GetCustomers(criteria)
    End Function

    ''' <summary>
    ''' An empty customerId means a new customer: the result gets a fresh Customer with IsNew set to
    ''' True.
    ''' </summary>
    Public Function GetEditCustomerInitializationInfo(customerId As Integer?) As InitializationInfo.EditCustomerInitializationInfo
        Dim initializationInfo As New InitializationInfo.EditCustomerInitializationInfo()

        If customerId.HasValue Then
            initializationInfo.IsNew = False
            initializationInfo.Customer = _customerProcessor.Value.GetCustomer(customerId.Value)
        Else
            initializationInfo.IsNew = True
            initializationInfo.Customer = New Customer()
        End If

        If customerId.HasValue Then

            ' The balance is read only for existing customers, as of the current local date and
            ' time. For a new customer, CustomerBalance keeps its default.
            initializationInfo.CustomerBalance = _customerProcessor.Value.GetCustomerBalance(customerId.Value, Now())
        End If

        initializationInfo.GroupSelections = _customerProcessor.Value.GetGroupsForSelection(False, "")
        initializationInfo.StateSelections = _utilitiesProcessor.Value.GetStatesForSelection(True)
        initializationInfo.Sources = _melriBexcessor.Value.GetSourcesForSelection(True)

        Return initializationInfo
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetGroupsForSelection(includeBlankEntry As Boolean, initialEntryText As String) As List(Of Lookups.StandardComboBoxItem)
        Return _customerProcessor.Value.GetGroupsForSelection(includeBlankEntry, initialEntryText)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function SaveCustomer(customer As Customer, ignoreValidation As Boolean) As List(Of ValidationItem)
        Return _customerProcessor.Value.SaveCustomer(customer, ignoreValidation)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function IsDebitCustomer(customerID As Integer) As Boolean
        Return _customerProcessor.Value.IsDebitCustomer(customerID)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetNumberOfCustomersUsingReturnMethodAsDefault(returnMethodID As Integer) As Integer
        Return _customerProcessor.Value.GetNumberOfCustomersUsingReturnMethodAsDefault(returnMethodID)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetNumberOfCustomersUsingSourceAsDefault(sourceId As Integer) As Integer
        Return _customerProcessor.Value.GetNumberOfCustomersUsingSourceAsDefault(sourceId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetOpenPOAs(customerID As Integer, effectiveDate As Date) As List(Of POA)
        Return _customerProcessor.Value.GetOpenPOAs(customerID, effectiveDate)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetCustomerLookup(userId As Integer) As List(Of CustomerLookup)
        Return _customerProcessor.Value.GetCustomerLookup(userId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetById(customerId As Integer) As Common.Entities.CustomerEntity
        ' If the argument check throws, the processor is never reached, and on a fresh instance it
        ' is never built.
        Argument.IsNumericAndGreaterThanZero(customerId, "customerID")

        Return _customerProcessor.Value.GetById(customerId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetAuthenticatedCustomer(email As String, password As String) As Common.Entities.CustomerEntity
        Return _customerProcessor.Value.GetAuthenticatedCustomer(email, password)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetAllCustomerIds() As List(Of Integer)
        Return _customerProcessor.Value.GetAllCustomerIds()
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub UpdateCustomerId(existingCustomerId As Integer, updatedCustomerId As Integer)
        _customerProcessor.Value.UpdateCustomerId(existingCustomerId, updatedCustomerId)
    End Sub
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub UpdateCustomerPhone(customerId As Integer, customerPhoneNumber As String)
        _customerProcessor.Value.UpdateCustomerPhone(customerId, customerPhoneNumber)
    End Sub
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub UpdateCustomerEmail(customerId As Integer, customerEmailAddress As String)
        _customerProcessor.Value.UpdateCustomerEmail(customerId, customerEmailAddress)
    End Sub
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetCustomerIdByName(customerName As String) As Integer?
        Return _customerProcessor.Value.GetCustomerIdByName(customerName)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetCustomerIdBySelectionNameOrName(customerNameToCheck As String) As Integer?
        Return _customerProcessor.Value.GetCustomerIdBySelectionNameOrName(customerNameToCheck)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetCustomerIdByAddress(address1 As String, address2 As String, zipCode As String) As Integer?
        Return _customerProcessor.Value.GetCustomerIdByAddress(address1, address2, zipCode)
    End Function

#End Region

End Class
