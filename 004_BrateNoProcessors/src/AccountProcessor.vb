' Account and account-group business rules sit in front of a single AccountDal, which every method
' reads and writes through. Save methods validate first and write only when the validation list
' comes back empty. The same list is returned to the caller as the result. Group saves also
' reconcile which accounts point at the group. Selection helpers can add a leading entry with
' value 0. The revenue-summary helper adds synthetic rows with negative ids ahead of the real
' groups and shifts their sort values.
Imports BrateNo.Common
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Core.Constants
Imports BrateNo.DataAccess.DAL

Public Class AccountProcessor

	''' <summary>
	''' The only dependency; both constructors build it, one with the default connection and one
	''' with an explicit connection string.
	''' </summary>
	Private ReadOnly _accountDal As AccountDal

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicConstructor)>
	Public Sub New()
		Me._accountDal = New AccountDal()
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicConstructor)>
	Public Sub New(connectionString As String)
		_accountDal = New AccountDal(connectionString)
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
	Public Sub AddAccount(account As Account)
		_accountDal.AddAccount(account)
	End Sub

	''' <summary>
	''' Builds one group per account returned by GetAllAccounts and links that account to it. The
	''' sort order follows the order of the list, starting at 1.
	''' </summary>
	Public Sub CreateAccountGroupsFromActiveAccounts()
		Dim accounts = _accountDal.GetAllAccounts()
		Dim accountGroup As AccountGroup

		Dim sortCounter As Integer = 1

		For Each item In accounts
			accountGroup = New AccountGroup
			' Report name is capped at ten characters of the trimmed name, so "Consolidated Fees"
			' gives "Consolidat", while shorter names are stored trimmed.
			If item.Name.Length >= 10 Then accountGroup.ReportName = Left(item.Name.Trim, 10) Else accountGroup.ReportName = item.Name.Trim
			accountGroup.Description = item.Name.Trim
			accountGroup.SortOrder = sortCounter
			_accountDal.AddAccountGroup(accountGroup)
			' Relies on the group added just above carrying its new AccountGroupId for the link.
			_accountDal.UpdateAccountGroupIdForAccount(item.AccountId, accountGroup.AccountGroupId)
			sortCounter += 1
		Next
	End Sub

	''' <summary>
	''' An account linked to a fee structure or transaction is refused with one Error item.
	''' Otherwise it is deleted and an empty list returned.
	''' </summary>
	Public Function DeleteAccount(accountId As Integer) As List(Of Core.ValidationItem)
		Dim validationList As New List(Of Core.ValidationItem)
		Dim isAssociated As Boolean = _accountDal.IsAccountAssociated(accountId)

		If isAssociated Then validationList.Add(New Core.ValidationItem("This account is associated with one or more fee structures/transactions and cannot be deleted.", ErrorSeverity.Error))
		If Not validationList.Any Then _accountDal.DeleteAccount(accountId)

		Return validationList
	End Function

	''' <summary>
	''' Every account in the group is detached, with GroupId set to Nothing and saved, before the
	''' group row is deleted. The returned list is always empty.
	''' </summary>
	Public Function DeleteAccountGroup(accountGroupID As Integer) As List(Of Core.ValidationItem)
		Dim validationList As New List(Of Core.ValidationItem)
		Dim criteria As New AccountCriteria With {.AccountGroupID = accountGroupID}
		Dim accounts = _accountDal.GetAccountEntities(criteria)

		For Each item In accounts
			item.GroupId = Nothing
			_accountDal.UpdateAccount(item)
		Next

		_accountDal.DeleteAccountGroup(accountGroupID)

		Return validationList
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
	Public Function DoAnyAccountGroupsExist() As Boolean
		Return _accountDal.DoAnyAccountGroupsExist()
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
	Public Function DoesSortExist(sortOrderToCheck As Integer, accountIdToIgnore As Integer) As Boolean
		Return _accountDal.DoesSortExist(sortOrderToCheck, accountIdToIgnore)
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
	Public Function IsAccountNameUsed(accountNameToCheck As String, accountIdToIgnore As Integer) As Boolean
		Return _accountDal.IsAccountNameUsed(accountNameToCheck, accountIdToIgnore)
	End Function

	Public Function GetAccountsForSelection(criteria As AccountCriteria) As List(Of StandardComboBoxItem)
		Dim selection = _accountDal.GetAccountsForSelection(criteria)
		' The optional first entry has value 0, so callers can tell "nothing chosen" from a real
		' account id.
		If criteria.IncludeInitialEntry Then selection.Insert(0, New StandardComboBoxItem() With {.DisplayText = criteria.InitialEntryText, .Value = 0})
		Return selection
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
	Public Function GetAccountsCount() As Integer
		Return _accountDal.GetAccountsCount()
	End Function

	Public Function GetAccountGroupsForSelection(includeBlankEntry As Boolean) As List(Of StandardComboBoxItem)
		Dim groups As List(Of StandardComboBoxItem) = _accountDal.GetAccountGroupsForSelection()
		' The blank entry uses value 0 and empty text, placed ahead of the groups from the DAL.
		If includeBlankEntry Then groups.Insert(0, New StandardComboBoxItem() With {.DisplayText = String.Empty, .Value = 0})
		Return groups
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
	Public Function GetAccountGroupNameForAccount(accountId As Integer) As String
		Return _accountDal.GetAccountGroupNameForAccount(accountId)
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
	Public Function GetAccountGroup(accountGroupId As Integer) As AccountGroup
		Return _accountDal.GetAccountGroup(accountGroupId)
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
	Public Function GetAccountGroupAssociatedAccountsList() As List(Of AssociatedAccount)
		Return _accountDal.GetAccountGroupAssociatedAccountsList()
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
	Public Function IsAccountAssociated(accountId As Integer) As Boolean
		Return _accountDal.IsAccountAssociated(accountId)
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
	Public Function GetAllAccounts() As List(Of Account)
		Return _accountDal.GetAllAccounts()
	End Function

	''' <summary>
	''' This is used by BrateNo Secure to populate its report grid in Report Prep. It 
	''' is currently populated with all AccountGroups that are available (even if not
	''' by name they refer to the whole thing as AccountGroups
	''' </summary>
	''' <returns></returns>
	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
	Public Function GetAllAccountGroups() As List(Of AccountGroupEntity)
		Return _accountDal.GetAllAccountGroups()
	End Function

	''' <summary>
	''' This is used by the processor for the RevenueSummary report. I have moved the sorting
	''' of AccountGroups processing to the DAL (but not the filtering for AccountGroups that 
	''' don't exist for documents...I have left that where it was.)
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function GetAccountGroupsForRevenueSummaryReport(showNumberOfPages As Boolean, showNumberOfInstruments As Boolean) As List(Of AccountGroupEntity)
		'I could get rid of all the +/- 1 junk if I hadn't started my ID's at -1 and -2 but instead had used these parameters in the stored procedure
		Dim accountGroups As List(Of AccountGroupEntity) = _accountDal.GetAllAccountGroups()

		' The Documents row must be inserted before the Pages row so that Pages ends up at index
		' 0.
		If showNumberOfInstruments Then
			For Each item In accountGroups
				item.Sort += 1
			Next
			accountGroups.Insert(0, New AccountGroupEntity() With {.Id = -2, .Description = "Number Of Documents", .ReportName = "Documents", .Sort = 1})
		End If

		If showNumberOfPages Then
			For Each item In accountGroups
				item.Sort += 1
			Next
			accountGroups.Insert(0, New AccountGroupEntity() With {.Id = -1, .Description = "Number Of Pages", .ReportName = "Pages", .Sort = 1})
		End If

		Return accountGroups
	End Function

	''' <summary>
	''' This is required for Order Based Charges
	''' </summary>
	''' <param name="documentIds"></param>
	''' <returns></returns>
	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
	Public Function GetRevenueAccountBreakdownsByDocumentId(documentIds As List(Of Integer)) As List(Of RevenueAccountBreakdown)
		Return _accountDal.GetRevenueAccountBreakdownsByDocumentId(documentIds)
	End Function

	''' <summary>
	''' An AccountId of 0 marks a new account, which is added; any other id is updated. With
	''' doValidation False the list stays empty and the write always happens.
	''' </summary>
	Public Function SaveAccountEntity(account As Account, doValidation As Boolean) As List(Of Core.ValidationItem)
		Dim validation As New List(Of Core.ValidationItem)
		If doValidation Then validation = _ValidateAccount(account)

		If Not validation.Any Then
			If account.AccountId = 0 Then
				_accountDal.AddAccount(account)
			Else
				_accountDal.UpdateAccount(account)
			End If
		End If

		Return validation
	End Function

	''' <summary>
	''' Any validation item blocks the save, including the Information item for a group with no
	''' accounts.
	''' </summary>
	Public Function SaveAccountGroup(accountGroup As AccountGroup, doValidation As Boolean) As List(Of Core.ValidationItem)
		Dim validation As New List(Of Core.ValidationItem)
		If doValidation Then validation = _ValidateAccountGroup(accountGroup)

		If Not validation.Any Then
			'Save most of properties of AccountGroupEntity
			If accountGroup.AccountGroupId = 0 Then
				' A new group's id is taken from the insert so the account links below point at
				' the saved row.
				accountGroup.AccountGroupId = _accountDal.AddAccountGroup(accountGroup)
			Else
				_accountDal.UpdateAccountGroup(accountGroup)
			End If

			Dim associatedRevenueAccountIds As List(Of Integer) = accountGroup.AssociatedRevenueAccounts.Select(Function(item) item.AccountId).ToList
			Dim associatedRevenueAccountIdsFromDb As List(Of Integer) = _accountDal.GetAccountIdsAssociatedToAccountGroup(accountGroup.AccountGroupId)

			' Reconciles the submitted account list against the database. With submitted {5,7} and
			' stored {3,5}, account 3 is cleared, 7 is linked and 5 is left alone.
			Dim recordsToClear As List(Of Integer) = associatedRevenueAccountIdsFromDb.Where(Function(id) Not associatedRevenueAccountIds.Contains(id)).ToList
			Dim recordsToAdd As List(Of Integer) = associatedRevenueAccountIds.Where(Function(id) Not associatedRevenueAccountIdsFromDb.Contains(id)).ToList

			For Each item In recordsToClear
				_accountDal.ClearAccountGroupId(item)
			Next

			For Each item In recordsToAdd
				_accountDal.UpdateAccountGroupIdForAccount(item, accountGroup.AccountGroupId)
			Next

		End If

		Return validation
	End Function

	''' <summary>
	''' Both duplicate checks pass the account's own id, so an account is not flagged for clashing
	''' with its stored self. All failures are collected rather than stopping at the first.
	''' </summary>
	Private Function _ValidateAccount(account As Account) As List(Of Core.ValidationItem)

		Dim returnList As New List(Of Core.ValidationItem)

		Dim accountNameExists As Boolean = _accountDal.IsAccountNameUsed(account.Name, account.AccountId)
		' The sort lookup runs only when SortOrder reads as numeric.
		Dim sortOrderExists As Boolean = IsNumeric(account.SortOrder) AndAlso _accountDal.DoesSortExist(account.SortOrder, account.AccountId)

		If accountNameExists Then returnList.Add(New Core.ValidationItem("Account name already exists. Please enter another name.", ErrorSeverity.Error))
		If sortOrderExists Then returnList.Add(New Core.ValidationItem("Account exists with entered sort order. Please enter a different sort order.", ErrorSeverity.Error))

		'Add checks for a required account number and account name
		If String.IsNullOrWhiteSpace(account.AccountNumber) Then returnList.Add(New Core.ValidationItem("Account Number is required. Please enter an account number.", ErrorSeverity.Error))
		If String.IsNullOrWhiteSpace(account.Name) Then returnList.Add(New Core.ValidationItem("Account Name is required. Please enter an account name.", ErrorSeverity.Error))

		Return returnList
	End Function

	''' <summary>
	''' ReportName and sort duplicate checks exclude the group's own id. The sort check runs only
	''' when SortOrder has a value; a missing sort instead yields "Sort cannot be blank".
	''' </summary>
	Private Function _ValidateAccountGroup(accountGroup As AccountGroup) As List(Of Core.ValidationItem)
		Dim returnList As New List(Of Core.ValidationItem)
		Dim reportNameExists As Boolean = _accountDal.IsAccountGroupNameUsed(accountGroup.ReportName, accountGroup.AccountGroupId)
		Dim sortOrderExists As Boolean = accountGroup.SortOrder.HasValue AndAlso _accountDal.IsAccountGroupSortUsed(accountGroup.SortOrder.Value, accountGroup.AccountGroupId)

		If String.IsNullOrWhiteSpace(accountGroup.ReportName) Then returnList.Add(New Core.ValidationItem("Report Name cannot be blank.", ErrorSeverity.Error))
		If Not accountGroup.SortOrder.HasValue Then returnList.Add(New Core.ValidationItem("Sort cannot be blank.", ErrorSeverity.Error))
		If reportNameExists Then returnList.Add(New Core.ValidationItem("Report name already exists. Please enter another name.", ErrorSeverity.Error))
		If sortOrderExists Then returnList.Add(New Core.ValidationItem("Sort already exists. Please enter another value.", ErrorSeverity.Error))
		If accountGroup.AssociatedRevenueAccounts.Count = 0 Then returnList.Add(New Core.ValidationItem("No accounts have been assigned to this group.", ErrorSeverity.Information))

		Return returnList
	End Function
End Class
