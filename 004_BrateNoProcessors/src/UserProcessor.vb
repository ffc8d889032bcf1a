Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.DAL
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO.Lookups

''' <summary>
''' Business facade over UserDal and CustomerDal. Most members pass straight through; only the
''' e-mail listing, selection list, role save and address-list update add logic here.
''' </summary>
Public Class UserProcessor

	''' <summary>
	''' Data access for user records; every user member of this class ends up calling it.
	''' </summary>
	Dim _userDal As UserDal
	''' <summary>
	''' Used only by GetUserEmailAddressListing, to read every customer e-mail address.
	''' </summary>
	Dim _customerDal As CustomerDal

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyInjection)>
	Public Sub New()
		' Creates both data-access objects through their parameterless constructors, so they use
		' their own default connection settings.
		_userDal = New UserDal()
		_customerDal = New CustomerDal()

	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyInjection)>
	Public Sub New(connectionString As String)
		_connectionString = connectionString
		' Both data-access objects get the same connection string, so user and customer reads go
		' to one database.
		_userDal = New UserDal(connectionString)
		_customerDal = New CustomerDal(connectionString)
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleBranching)>
	Public Sub AddUserEmailAddress(userId As Integer, emailAddress As String)
		' Passes the address through exactly as given, with no trimming and no existence check;
		' UpdateUserEmailAddressList does both before adding.
		_userDal.AddUserEmailAddress(userId, emailAddress)
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleBranching)>
	Public Function GetUserDepartments(username As String) As List(Of Integer)
		' Looks up departments by user name; the overload below does the same by numeric id.
		Return _userDal.GetUserDepartments(username)
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleBranching)>
	Public Function GetUser(userName As String) As UserEntity
		Return _userDal.GetUser(userName)
	End Function


	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleBranching)>
	Public Function GetUserDepartments(userId As Integer) As List(Of Integer)
		Return _userDal.GetUserDepartments(userId)
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleBranching)>
	Public Function GetUserDepartmentListing(userId As Integer) As List(Of DepartmentListItem)
		Return _userDal.GetUserDepartmentListing(userId)
	End Function

	Public Function GetUserEmailAddressListing(userID As Integer) As List(Of EmailAddress)
		' Starts from this user's own addresses; the list is changed in place below.
		Dim result As List(Of EmailAddress) = _userDal.GetUserEmailAddressListing(userID)

		' Fetches the customer addresses of all customers, not just those linked to this user.
		Dim customerAddresses As List(Of EmailAddress) = _customerDal.GetAllCustomerEmailAddresses()
		result.RemoveAll(Function(userAddress) customerAddresses.Exists(Function(customerAddress) customerAddress.EmailAddress.Equals(userAddress.EmailAddress, StringComparison.OrdinalIgnoreCase)))
		' OrderBy uses the default string comparer, which is culture-sensitive and not ordinal.
		Return (result.Union(customerAddresses)).OrderBy(Function(x) x.EmailAddress).ToList()
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleBranching)>
	Public Function GetUserId(username As String) As Integer
		Return _userDal.GetUserId(username)
	End Function

	Public Function GetUsersForSelection(userCriteria As UserCriteria) As List(Of StandardComboBoxItem)
		' The data layer's order is kept for the entries that follow.
		Dim list = _userDal.GetUsersForSelection(userCriteria)

		' A null IncludeAllUserEntry counts as false. The "All" entry goes first, with Value 0.
		If userCriteria.IncludeAllUserEntry.HasValue AndAlso userCriteria.IncludeAllUserEntry Then
			' For example, a data-layer result of [Bob, Ann] becomes [All (0), Bob, Ann], so
			' callers must treat Value 0 as "no user filter".
			list.Insert(0, New StandardComboBoxItem() With {.DisplayText = "All", .Value = 0})
		End If

		Return list
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleBranching)>
	Public Function GetUsersWithRoles() As List(Of UserWithRoles)
		Return _userDal.GetUsersWithRoles()
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleBranching)>
	Public Function IsPublicPrintingUser(userID As Long) As Boolean
		Return _userDal.IsPublicPrintingUser(userID)
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleBranching)>
	Public Function IsUserValid(userId As Integer, encryptedPassword As String) As Boolean
		' The password must already be encrypted by the caller; the comparison happens in the data
		' layer.
		Return _userDal.IsUserValid(userId, encryptedPassword)
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleBranching)>
	Public Sub RemoveUserEmailAddress(userId As Integer, emailAddressToRemove As String)
		_userDal.RemoveUserEmailAddress(userId, emailAddressToRemove)
	End Sub

	''' <summary>
	''' When hasRole is true, the existence check stops repeated saves from adding the role twice.
	''' When false, removal runs even if the role is absent.
	''' </summary>
	Public Sub SaveUserRole(userId As Integer, roleId As Long, hasRole As Boolean)
		If hasRole Then
			' The lookup runs before the insert so that a role the user already holds is not added
			' again.
			Dim roleExists As Boolean = _userDal.DoesUserRoleExist(userId, roleId)
			If Not roleExists Then
				_userDal.AddUserRole(userId, roleId)
			End If
		Else
			' Called even when the user lacks the role, so the data layer must handle removing a
			' row that does not exist.
			_userDal.RemoveUserRole(userId, roleId)
		End If
	End Sub
	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleBranching)>
	Public Sub UpdateUserEmailAddressLastUsed(userId As Integer, emailAddress As String)
		_userDal.UpdateUserEmailAddressLastUsed(userId, emailAddress)
	End Sub

	''' <summary>
	''' A null usedAddresses throws from Where.
	''' </summary>
	Public Sub UpdateUserEmailAddressList(usedAddresses As List(Of String), userId As Integer)
		' Blank and whitespace-only addresses are skipped. A known address only has its last-used
		' time refreshed, and an unknown one is stored trimmed.
		For Each address As String In usedAddresses.Where(Function(address1) Not String.IsNullOrWhiteSpace(address1))
			' The lookup and the last-used update use the address as it arrived, untrimmed.
			Dim addordid As Boolean = _userDal.DoesUserEmailAddressExist(userId, address)
			If addordid Then
				_userDal.UpdateUserEmailAddressLastUsed(userId, address)
			Else
				_userDal.AddUserEmailAddress(userId, address.Trim())
			End If
		Next
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleBranching)>
	Public Function GetEmailSignature(userId As Integer) As String
		' Returns whatever the data layer stores for this user, without changing it.
		Return _userDal.GetEmailSignature(userId)
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleBranching)>
	Public Sub SaveEmailSignature(userId As Integer, signature As String)
		' Saves the signature unchanged; no validation happens here.
		_userDal.SaveEmailSignature(userId, signature)
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleBranching)>
	Public Function GetUserDefaultDepartment(userId As Integer) As UserDepartment
		' The default department comes from the data layer, with no fallback here.
		Return _userDal.GetUserDefaultDepartment(userId)
	End Function

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleBranching)>
	Public Function GetUserDepartment(userId As Integer, departmentId As Integer) As UserDepartment
		' Looks up one specific user/department pairing by both ids.
		Return _userDal.GetUserDepartment(userId, departmentId)
	End Function

End Class
