' Reads and writes revenue accounts and account groups through Entity Framework. Each public
' method opens its own BrateNoDataContext on the connection string fixed at construction, does one
' query or change, and disposes the context before returning, so no tracked state survives between
' calls and any entities returned are detached. The add methods copy values from the POCO objects
' onto new entities and write the generated keys back onto the passed objects. The "is used"
' checks take an id to ignore, so a record being edited does not clash with itself.
' GetAccountGroup fills its account list by calling GetAccountEntities, which opens a second
' context.
Imports System.Data.Entity
Imports BrateNo.Common
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.Data

Namespace DAL
Public Class AccountDal

#Region "Constructors"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataContext)>
    Public Sub New()
        ' The parameterless constructor takes the connection string from application settings, and
        ' every method of the instance builds its context from it.
        _connectionString = My.Settings.PrimaryConnectionString
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataContext)>
    Public Sub New(ByVal connectionString As String)
        _connectionString = connectionString
    End Sub
#End Region

#Region "Properties"

    ''' <summary>
    ''' Set once by either constructor and never changed, so all calls on one instance reach the
    ''' same database.
    ''' </summary>
    ReadOnly _connectionString As String

#End Region

#Region "Methods"

#Region "Public Methods"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IncompleteTests)>
    Public Sub AddAccount(account As Account)
        'Arrange
        Dim accountEntity = New AccountEntity

        'Act
        Using myContext = New BrateNoDataContext(_connectionString)

            accountEntity.AccountNumber = account.AccountNumber
            ' RevenueAccountType is stored as a nullable integer column, so the value is converted
            ' with CType before assignment.
            accountEntity.AccountType = CType(account.RevenueAccountType, Integer?)
            accountEntity.Name = account.Name
            accountEntity.SortOrder = account.SortOrder
            accountEntity.Active = account.Active
            accountEntity.GroupId = account.AccountGroupId
            myContext.AccountEntities.Add(accountEntity)
            ' SaveChanges inserts the row, and Entity Framework fills the store-generated
            ' AccountId on the entity, which is copied back onto the caller's Account after the
            ' context is disposed.
            myContext.SaveChanges()
        End Using

        'Assert
        account.AccountId = accountEntity.AccountId

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IncompleteTests)>
    Public Function AddAccountGroup(accountGroup As AccountGroup) As Integer

        Dim accountGroupEntity As New AccountGroupEntity

        Using myContext As New BrateNoDataContext(_connectionString)

            accountGroupEntity.Description = accountGroup.Description
            accountGroupEntity.ReportName = accountGroup.ReportName
            ' SortOrder is read with .Value unconditionally, so the caller must supply a sort
            ' before adding a group.
            accountGroupEntity.Sort = accountGroup.SortOrder.Value
            myContext.AccountGroupEntities.Add(accountGroupEntity)
            myContext.SaveChanges()
            ' The new key is written onto the passed group and is also the function's return
            ' value.
            accountGroup.AccountGroupId = accountGroupEntity.Id

        End Using

        Return accountGroupEntity.Id

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ComplexType)>
    Public Sub ClearAccountGroupId(accountId As Integer)

        Using myContext = New BrateNoDataContext(_connectionString)

            ' SingleOrDefault yields Nothing when no account has this id and throws if more than
            ' one row matches.
            Dim account = (From accountEntity In myContext.AccountEntities
                           Where accountEntity.AccountId = accountId
                           Select accountEntity).SingleOrDefault

            ' An unknown account id is silently ignored, and nothing is saved.
            If account IsNot Nothing Then
                account.GroupId = Nothing
                myContext.SaveChanges()
            End If

        End Using

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DeleteMethod)>
    Public Sub DeleteAccount(ByVal accountId As Integer)

        'Act
        Using myContext As New BrateNoDataContext(_connectionString)

            'Arrange
            Dim account As AccountEntity = (From a In myContext.AccountEntities
                                            Where a.AccountId = accountId).SingleOrDefault

            ' An unknown id makes this a no-op. This method does not check for fee items or
            ' transactions itself; IsAccountAssociated does that.
            If account IsNot Nothing Then
                myContext.AccountEntities.Remove(account)
                myContext.SaveChanges()
            End If

        End Using

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DeleteMethod)>
    Public Sub DeleteAccountGroup(accountGroupID As Integer)

        Using myContext As New BrateNoDataContext(_connectionString)

            Dim accountGroup = (From a In myContext.AccountGroupEntities
                                Where a.Id = accountGroupID).SingleOrDefault

            ' Only the group row is removed here. Accounts whose GroupId points at it are not
            ' touched by this method; ClearAccountGroupId clears one account at a time.
            If accountGroup IsNot Nothing Then
                myContext.AccountGroupEntities.Remove(accountGroup)
                myContext.SaveChanges()
            End If

        End Using

    End Sub

    Public Function DoAnyAccountGroupsExist() As Boolean

        Using myContext As New BrateNoDataContext(_connectionString)

            ' Any is translated into an existence query, so no group rows are loaded, only true or
            ' false.
            Return myContext.AccountGroupEntities.Any()

        End Using

    End Function

    Public Function DoesSortExist(sortOrderToCheck As Integer, accountIdToIgnore As Integer) As Boolean

        Using myContext As New BrateNoDataContext(_connectionString)

            ' accountIdToIgnore excludes the account being edited. For example, if account 3 has
            ' SortOrder 5, the call (5, 3) returns False but (5, 7) returns True. For a new
            ' account, pass an id that matches no row.
            Dim accountQuery = (From accountEntity In myContext.AccountEntities
                                Where accountEntity.SortOrder = sortOrderToCheck And
                                accountEntity.AccountId <> accountIdToIgnore
                                Select accountEntity.Name).ToList()

            ' The matching names are loaded only so they can be counted; any other account with
            ' the same sort makes this True.
            Return accountQuery.Count > 0

        End Using

    End Function

    Public Function GetAccountsCount() As Integer


        Using myContext As New BrateNoDataContext(_connectionString)

            Dim entityQuery = From accountEntity In myContext.AccountEntities
                              Select accountEntity.AccountId

            ' Count on the projected query runs as a single count on the database.
            Return entityQuery.Count


        End Using

    End Function

    Public Function IsAccountAssociated(ByVal accountId As Integer) As Boolean

        'Use this to check if accounts can be deleted or disabled - if an account is linked to a fee item or transaction it can't be disabled or deleted.
        Using myContext = New BrateNoDataContext(_connectionString)

            ' Each table is checked with its own existence query, and the non-short-circuit Or
            ' means both queries run even when the first is already True.
            Dim hasAssociatedFee As Boolean = (From fi In myContext.FeeItemEntities
                                               Where fi.AccountId = accountId).Any()
            Dim hasTransactions As Boolean = (From t In myContext.TransactionEntities
                                              Where t.AccountId = accountId).Any()

            Return hasAssociatedFee Or hasTransactions

        End Using

    End Function

    Public Function IsAccountNameUsed(accountNameToCheck As String, accountIdToIgnore As Integer) As Boolean

        Using myContext As New BrateNoDataContext(_connectionString)

            ' The name comparison runs in the database, so case sensitivity follows the column's
            ' collation rather than .NET string rules.
            Dim accountQuery = (From accountEntity In myContext.AccountEntities
                                Where accountEntity.Name = accountNameToCheck _
                                And accountEntity.AccountId <> accountIdToIgnore
                                Select accountEntity.Name).ToList

            Return accountQuery.Count > 0

        End Using

    End Function

    Public Function IsAccountGroupNameUsed(accountGroupNameToCheck As String, accountGroupIdToIgnore As Integer) As Boolean

        Using myContext As New BrateNoDataContext(_connectionString)

            ' Group uniqueness is judged on ReportName, which is the text shown in selection
            ' lists; Description is not checked.
            Dim accountGroupQuery = (From accountGroupEntity In myContext.AccountGroupEntities
                                     Where accountGroupEntity.ReportName = accountGroupNameToCheck _
                                     And accountGroupEntity.Id <> accountGroupIdToIgnore
                                     Select accountGroupEntity.ReportName).ToList

            Return accountGroupQuery.Count > 0

        End Using

    End Function

    Public Function IsAccountGroupSortUsed(sortToCheck As Integer, accountGroupIdToIgnore As Integer) As Boolean

        Using myContext As New BrateNoDataContext(_connectionString)

            ' Works like DoesSortExist but on the group Sort column; ReportName is selected only
            ' so the matches can be counted.
            Dim accountGroupQuery = (From accountGroupEntity In myContext.AccountGroupEntities
                                     Where accountGroupEntity.Sort = sortToCheck _
                                     And accountGroupEntity.Id <> accountGroupIdToIgnore
                                     Select accountGroupEntity.ReportName).ToList

            Return accountGroupQuery.Count > 0

        End Using

    End Function

    Public Function GetAccountsForSelection(accountCriteria As AccountCriteria) As List(Of StandardComboBoxItem)

        Dim accounts As List(Of StandardComboBoxItem) = Nothing

        Using myContext As New BrateNoDataContext(_connectionString)

            ' This base projection is ordered by name. Each filter below wraps it, and the query
            ' is not executed until ToList.
            Dim entityQuery = (From accountEntity In myContext.AccountEntities
                               Order By accountEntity.Name
                               Select accountEntity.Active,
                                   DisplayText = accountEntity.Name,
                                   Type = accountEntity.AccountType,
                                   Value = accountEntity.AccountId,
                                   accountEntity.GroupId)

            'Apply the criteria!

            If accountCriteria.IncludeInactive IsNot Nothing AndAlso accountCriteria.IncludeInactive = False Then
                ' Only an explicit False is filtered out; accounts whose Active is Nothing are
                ' kept as active. When IncludeInactive is Nothing or True, no filter is applied.
                entityQuery = From result In entityQuery
                              Where (result.Active.HasValue AndAlso result.Active) OrElse Not result.Active.HasValue
            End If


            If accountCriteria.RevenueAccountTypeFilter IsNot Nothing Then
                ' The enum filter is compared as its integer value because AccountType is stored
                ' as an integer.
                entityQuery = From result In entityQuery
                              Where result.Type = CType(accountCriteria.RevenueAccountTypeFilter.Value, Integer)
            End If

            If accountCriteria.IncludeAccountGroupInName = True Then
                ' Group Join with DefaultIfEmpty is a left outer join, so accounts with no group
                ' keep their plain name. For example, "Water" in group "Utilities" becomes "Water
                ' (Utilities)". The projection keeps the same property names and order as the base
                ' query, so its anonymous type matches and it can be assigned back to entityQuery.
                entityQuery = From result In entityQuery
                              Group Join age In myContext.AccountGroupEntities
                                    On result.GroupId Equals age.Id
                              Into foundGroup = Group
                              From age In foundGroup.DefaultIfEmpty
                              Select result.Active,
                                     DisplayText = If(age IsNot Nothing,
                                                      result.DisplayText & " (" & age.ReportName & ")",
                                                      result.DisplayText),
                                     result.Type, Value = result.Value, result.GroupId
            End If

            ' Get the results
            Dim comboItems = From result In entityQuery
                             Select item = New StandardComboBoxItem With {
                                 .DisplayText = result.DisplayText,
                                 .Value = result.Value
                             }
                             Order By item.DisplayText

            ' The final Order By sorts on the possibly suffixed DisplayText. ToList runs the whole
            ' composed query while the context is still open.
            accounts = comboItems.ToList

        End Using

        Return accounts

    End Function

    Public Function GetAccountGroupsForSelection() As List(Of StandardComboBoxItem)

        Dim AccountGroups As List(Of StandardComboBoxItem) = Nothing


        Using myContext As New BrateNoDataContext(_connectionString)

            'Assign the entities!
            Dim entityQuery = From accountGroupEntity In myContext.AccountGroupEntities
                              Order By accountGroupEntity.Sort

            'Get the results
            Dim comboItems = From item In entityQuery
                             Select New StandardComboBoxItem With {
                                 .DisplayText = item.ReportName,
                                 .Value = item.Id
                                 }

            ' Groups are listed in their Sort order, not alphabetically, and the list is
            ' materialized before the context is disposed.
            AccountGroups = comboItems.ToList

        End Using

        Return AccountGroups

    End Function

    Public Function GetAccountEntities(criteria As AccountCriteria) As List(Of AccountEntity)

        Dim resultsList As List(Of AccountEntity) = Nothing

        Using myContext As New BrateNoDataContext(_connectionString)

            'Assign the entities!
            Dim entityQuery = From accountEntity In myContext.AccountEntities
                              Order By accountEntity.SortOrder
                              Select accountEntity

            ' Converted to Integer? so the comparison matches the nullable AccountType column.
            If criteria.RevenueAccountTypeFilter IsNot Nothing Then
                entityQuery = From account In entityQuery
                              Where account.AccountType = CType(criteria.RevenueAccountTypeFilter, Integer?)
            End If

            ' When both filters are set they combine, and only accounts of that type in that group
            ' are returned, still ordered by SortOrder.
            If criteria.AccountGroupID IsNot Nothing Then
                entityQuery = From account In entityQuery
                              Where account.GroupId = criteria.AccountGroupID
            End If

            ' The returned entities are detached once the context is disposed.
            ' UpdateAccount(AccountEntity) attaches such an entity to a new context to save it.
            resultsList = entityQuery.ToList()

        End Using

        Return resultsList

    End Function

    Public Function GetAccountGroup(accountGroupId As Integer) As AccountGroup

        'Assign the entities!
        Dim accountGroup As AccountGroup = Nothing

        Using myContext As New BrateNoDataContext(_connectionString)

            ' Filters to the one group id before the projection so that SingleOrDefault works on
            ' at most the matching row.
            Dim accountGroupEntityQuery = From accountGroupEntity In myContext.AccountGroupEntities
                                          Where accountGroupEntity.Id = accountGroupId

            Dim comboItems = From accountGroupEntity In accountGroupEntityQuery
                             Select New AccountGroup With {
                                 .ReportName = accountGroupEntity.ReportName,
                                 .AccountGroupId = accountGroupEntity.Id,
                                 .Description = accountGroupEntity.Description,
                                 .SortOrder = accountGroupEntity.Sort
                             }

            ' Nothing is returned for an unknown id, and more than one row with the id would
            ' throw.
            accountGroup = comboItems.SingleOrDefault()

        End Using

        ' The accounts are loaded only when the group exists; a missing group is returned as
        ' Nothing without a second query.
        If accountGroup IsNot Nothing Then
            ' We want to hydrate the object with the list of accounts associated to the group!
            Dim criteria = New AccountCriteria With {.AccountGroupID = accountGroupId}
            ' GetAccountEntities opens its own context and orders by SortOrder, so
            ' AssociatedRevenueAccounts follows the accounts' sort order rather than their names.
            Dim associatedAccounts = GetAccountEntities(criteria)

            For Each accountEntity In associatedAccounts
                ' Only the id and name of each account are copied into the lightweight AccountLite
                ' entries appended to the group.
                accountGroup.AssociatedRevenueAccounts.Add(
                        New AccountLite With {
                        .AccountId = accountEntity.AccountId,
                        .Name = accountEntity.Name}
                            )
            Next

        End If

        Return accountGroup

    End Function

    Public Function GetAccountGroupAssociatedAccountsList() As List(Of AssociatedAccount)

        Dim listOfAssociatedAccounts As List(Of AssociatedAccount)

        Using myContext As New BrateNoDataContext(_connectionString)

            ' Every account is returned, including ungrouped ones. AssociatedObjectId carries the
            ' account's GroupId, which is Nothing for an account whose group was cleared.
            Dim associatedAccountsQuery = From accountEntity In myContext.AccountEntities
                                          Order By accountEntity.Name
                                          Select New AssociatedAccount With {
                                              .AssociatedObjectId = accountEntity.GroupId,
                                              .AccountId = accountEntity.AccountId,
                                              .AccountName = accountEntity.Name,
                                              .AccountNumber = accountEntity.AccountNumber
                                          }

            listOfAssociatedAccounts = associatedAccountsQuery.ToList

        End Using

        Return listOfAssociatedAccounts

    End Function

    Public Function GetAccountGroupNameForAccount(accountId As Integer) As String

        Dim accountGroupName As String

        accountGroupName = String.Empty

        Using myContext As New BrateNoDataContext(_connectionString)

            ' An inner join, so an account with no group, or an unknown account id, produces no
            ' rows.
            Dim accountGroupNameQuery = From ae In myContext.AccountEntities
                                        Join age In myContext.AccountGroupEntities On ae.GroupId Equals age.Id
                                        Where ae.AccountId = accountId
                                        Select age.ReportName

            ' Any and SingleOrDefault each run a query; when nothing matches, the empty string set
            ' above is returned.
            If accountGroupNameQuery.Any() Then
                accountGroupName = accountGroupNameQuery.SingleOrDefault
            End If

        End Using

        Return accountGroupName

    End Function

    Public Function GetAccountIdsAssociatedToAccountGroup(accountGroupId As Integer) As List(Of Integer)

        Dim listOfAccountIDs As List(Of Integer)

        Using myContext As New BrateNoDataContext(_connectionString)

            ' Returns only the ids, ordered by the accounts' SortOrder; an unknown group gives an
            ' empty list.
            Dim accountsQuery = From accountEntity In myContext.AccountEntities
                                Where accountEntity.GroupId = accountGroupId
                                Order By accountEntity.SortOrder
                                Select accountEntity.AccountId

            listOfAccountIDs = accountsQuery.ToList

        End Using

        Return listOfAccountIDs

    End Function


    Public Function GetAllAccountGroups() As List(Of AccountGroupEntity)

        Dim resultsList As List(Of AccountGroupEntity)

        Using myContext As New BrateNoDataContext(_connectionString)

            'Assign the entities!
            Dim entityQuery = From accountGroupEntity In myContext.AccountGroupEntities
                              Order By accountGroupEntity.Sort
                              Select accountGroupEntity

            ' The group entities are detached once the context is disposed, so changes made to
            ' them are not saved by this class.
            resultsList = entityQuery.ToList()

        End Using

        Return resultsList

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ComplexType)>
    Public Sub UpdateAccount(accountEntity As AccountEntity)

        Using myContext As New BrateNoDataContext(_connectionString)

            ' Attaching and then marking the entity Modified makes SaveChanges update every mapped
            ' column from the passed object, so any property left at a default value overwrites
            ' the stored one.
            myContext.AccountEntities.Attach(accountEntity)
            myContext.Entry(accountEntity).State = EntityState.Modified
            myContext.SaveChanges()

        End Using

    End Sub

    ''' <summary>
    ''' This overload loads the stored row and copies the POCO values onto it, so only the columns
    ''' set below are written. An unknown AccountId saves nothing.
    ''' </summary>
    Public Sub UpdateAccount(account As Account)

        Using myContext As New BrateNoDataContext(_connectionString)

            Dim accountEntity = (From entity In myContext.AccountEntities
                                 Where account.AccountId = entity.AccountId
                                 Select entity).SingleOrDefault()

            If accountEntity IsNot Nothing Then
                accountEntity.AccountNumber = account.AccountNumber
                ' AccountType is assigned as an Integer conversion of the enum here, whereas
                ' AddAccount converts it to Integer?.
                accountEntity.AccountType = CType(account.RevenueAccountType, Integer)
                accountEntity.Active = account.Active
                accountEntity.Name = account.Name
                accountEntity.SortOrder = account.SortOrder
                accountEntity.GroupId = account.AccountGroupId
                myContext.SaveChanges()
            End If
        End Using
    End Sub


    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ComplexType)>
    Public Sub UpdateAccountGroup(accountGroup As AccountGroup)

        Using myContext As New BrateNoDataContext(_connectionString)

            Dim accountGroupEntity = (From entity In myContext.AccountGroupEntities
                                      Where entity.Id = accountGroup.AccountGroupId
                                      Select entity).SingleOrDefault()

            If accountGroupEntity IsNot Nothing Then
                accountGroupEntity.ReportName = accountGroup.ReportName
                accountGroupEntity.Description = accountGroup.Description
                ' As in AddAccountGroup, SortOrder must have a value, because .Value is read
                ' without a check.
                accountGroupEntity.Sort = accountGroup.SortOrder.Value
                myContext.SaveChanges()
            End If
        End Using

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ComplexType)>
    Public Sub UpdateAccountGroupIdForAccount(accountId As Integer, accountGroupId As Integer)

        Using myContext As New BrateNoDataContext(_connectionString)

            Dim accountEntity = (From entity In myContext.AccountEntities
                                 Where entity.AccountId = accountId
                                 Select entity).SingleOrDefault()

            If accountEntity IsNot Nothing Then
                ' The group id is written as given; this method does not check that a group with
                ' that id exists.
                accountEntity.GroupId = accountGroupId
                myContext.SaveChanges()
            End If
        End Using

    End Sub


#End Region

#End Region

End Class
End Namespace
