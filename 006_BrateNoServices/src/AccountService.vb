Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Core
Imports BrateNo.Processors
Imports BrateNo.Common.POCO.Lookups

''' <summary>
''' Facade over AccountProcessor. UtilitiesProcessor is consulted only for the revenue-summary
''' report options. Both are created lazily on first use and reuse the same connection-string
''' rule.
''' </summary>
Public Class AccountService
#Region " Properties "
    ''' <summary>
    ''' Each Lazy builds its processor at most once per service instance, and every account wrapper
    ''' below shares that one AccountProcessor. A Lazy made from a factory in its default mode also
    ''' caches an exception thrown by the factory, so a failed construction is rethrown on later
    ''' Value reads rather than retried.
    ''' </summary>
    Private _accountProcessor As Lazy(Of AccountProcessor)
    ''' <summary>
    ''' Only GetAccountGroupsForRevenueSummaryReport reads this field, so a service that never calls
    ''' that method never constructs a UtilitiesProcessor.
    ''' </summary>
    Private _utilitiesProcessor As Lazy(Of UtilitiesProcessor)
    ''' <summary>
    ''' Defaults to String.Empty so the parameterless constructor falls into the
    ''' IsNullOrWhiteSpace branch of each loader.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty
#End Region

#Region " Constructors "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBFunctionWrapper)>
    Public Sub New()
        ' With no connection string supplied, both loaders later take their default-constructor
        ' branch.
        _InitializeProcessors()
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBFunctionWrapper)>
    Public Sub New(connectionString As String)
        ' Stored as given. Nothing, empty or whitespace therefore behaves exactly like the
        ' parameterless constructor, because the loaders test IsNullOrWhiteSpace.
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub
#End Region

#Region " _InitializeProcessors "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBFunctionWrapper)>
    Private Sub _InitializeProcessors()
        ' The lambda captures Me and reads _connectionString only when Value is first used, not
        ' here. Because the field is ReadOnly and set only in a constructor, the value seen then
        ' is still the one passed at construction.
        _accountProcessor = New Lazy(Of AccountProcessor)(Function() _LoadAccountProcessor())
        ' Creating the Lazy wrappers constructs no processor, so any cost or failure of the
        ' processor constructors appears only on the first call to a service method that needs it.
        _utilitiesProcessor = New Lazy(Of UtilitiesProcessor)(Function() _LoadUtilitiesProcessor())
    End Sub
#End Region

#Region " _LoadAccountProcessor "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBFunctionWrapper)>
    Private Function _LoadAccountProcessor() As AccountProcessor
        ' Nothing, empty or whitespace selects the processor's default constructor. Any other
        ' text is handed over unchanged.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New AccountProcessor()
        End If
        ' Example: a value of only spaces returns at the branch above, while a value with real
        ' text plus surrounding spaces reaches this line and is passed with its spaces intact.
        Return New AccountProcessor(_connectionString)
    End Function
#End Region

#Region " _LoadUtilitiesProcessor "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBFunctionWrapper)>
    Private Function _LoadUtilitiesProcessor() As UtilitiesProcessor
        ' Kept identical to the account loader so both processors use the same source for one
        ' service instance.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New UtilitiesProcessor()
        End If
        Return New UtilitiesProcessor(_connectionString)
    End Function
#End Region

#Region " AddAccount "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Sub AddAccount(account As Account)
        ' The first call to any account wrapper runs _LoadAccountProcessor through the Lazy, and
        ' later calls reuse that same instance.
        _accountProcessor.Value.AddAccount(account)
    End Sub
#End Region

#Region " CreateAccountGroupsFromActiveAccounts "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Sub CreateAccountGroupsFromActiveAccounts()
        ' Takes no arguments, so which accounts count as active and how groups are formed is
        ' decided entirely inside the processor.
        _accountProcessor.Value.CreateAccountGroupsFromActiveAccounts()
    End Sub
#End Region

#Region " DeleteAccount "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function DeleteAccount(accountId As Integer) As List(Of ValidationItem)
        ' The ValidationItem list is returned exactly as the processor built it; this layer
        ' neither adds nor filters items.
        Return _accountProcessor.Value.DeleteAccount(accountId)
    End Function
#End Region

#Region " DeleteAccountGroup "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function DeleteAccountGroup(accountGroupID As Integer) As List(Of ValidationItem)
        ' Same pass-through as DeleteAccount: the id goes in unchanged and the processor's
        ' validation list comes back unchanged.
        Return _accountProcessor.Value.DeleteAccountGroup(accountGroupID)
    End Function
#End Region

#Region " DoAnyAccountGroupsExist "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function DoAnyAccountGroupsExist() As Boolean
        ' Even this existence check forces AccountProcessor construction if no earlier call has
        ' built it.
        Return _accountProcessor.Value.DoAnyAccountGroupsExist()
    End Function
#End Region

#Region " GetAccountGroupNameForAccount "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function GetAccountGroupNameForAccount(accountId As Integer) As String
        ' The account id is forwarded unchanged, and the processor's string result is returned
        ' unchanged.
        Return _accountProcessor.Value.GetAccountGroupNameForAccount(accountId)
    End Function
#End Region

#Region " GetAccountGroup "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function GetAccountGroup(accountGroupId As Integer) As AccountGroup
        Return _accountProcessor.Value.GetAccountGroup(accountGroupId)
    End Function
#End Region

#Region " GetAccountsCount "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function GetAccountsCount() As Integer
        ' The count comes straight from the processor; nothing is cached here, so each call asks
        ' again.
        Return _accountProcessor.Value.GetAccountsCount()
    End Function
#End Region

#Region " IsAccountNameUsed "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function IsAccountNameUsed(accountNameToCheck As String, accountIdToIgnore As Integer) As Boolean
        ' Both arguments are forwarded unchanged, with no trimming or case folding here, so any
        ' normalising of the name is left to the processor.
        Return _accountProcessor.Value.IsAccountNameUsed(accountNameToCheck, accountIdToIgnore)
    End Function
#End Region

#Region " GetAccountsForSelection "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function GetAccountsForSelection(criteria As AccountCriteria) As List(Of StandardComboBoxItem)
        ' The criteria object is forwarded as is, with no null check at this layer.
        Return _accountProcessor.Value.GetAccountsForSelection(criteria)
    End Function
#End Region

#Region " GetAccountGroupsForSelection "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function GetAccountGroupsForSelection(includeBlankEntry As Boolean) As List(Of StandardComboBoxItem)
        ' The flag is passed through; whether a blank item appears in the list is decided by the
        ' processor.
        Return _accountProcessor.Value.GetAccountGroupsForSelection(includeBlankEntry)
    End Function
#End Region

#Region " GetAccountGroupAssociatedAccountsList "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function GetAccountGroupAssociatedAccountsList() As List(Of AssociatedAccount)
        Return _accountProcessor.Value.GetAccountGroupAssociatedAccountsList()
    End Function
#End Region

#Region " GetAllAccounts "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function GetAllAccounts() As List(Of Account)
        ' Returns Account objects, whereas GetAllAccountGroups returns AccountGroupEntity rather
        ' than the AccountGroup type used by GetAccountGroup and SaveAccountGroup.
        Return _accountProcessor.Value.GetAllAccounts()
    End Function
#End Region

#Region " GetAllAccountGroups "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function GetAllAccountGroups() As List(Of AccountGroupEntity)
        Return _accountProcessor.Value.GetAllAccountGroups()
    End Function
#End Region

#Region " GetAccountGroupsForRevenueSummaryReport "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function GetAccountGroupsForRevenueSummaryReport() As List(Of AccountGroupEntity)
        ' The option keys are literal strings. Renaming a key in storage without changing it
        ' here silently changes what this report shows.
        Dim showPageCount = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria("rpt_rev_summary_show_page_count"))
        ' Both flags are read before the processor call, one lookup each, so
        ' UtilitiesProcessor is first created by this method if nothing else used it.
        Dim showInstrumentCount = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria("rpt_rev_summary_show_instrument_count"))
        ' The processor receives only the two flags; it does not read these options itself.
        Return _accountProcessor.Value.GetAccountGroupsForRevenueSummaryReport(showPageCount, showInstrumentCount)
    End Function
#End Region

#Region " SaveAccount "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function SaveAccount(account As Account, doValidation As Boolean) As List(Of ValidationItem)
        ' The public name SaveAccount maps to the processor's SaveAccountEntity. Both the account
        ' and doValidation are forwarded unchanged, and the resulting validation list is returned
        ' as is.
        Return _accountProcessor.Value.SaveAccountEntity(account, doValidation)
    End Function
#End Region

#Region " SaveAccountGroup "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function SaveAccountGroup(accountGroup As AccountGroup, doValidation As Boolean) As List(Of ValidationItem)
        ' Mirrors SaveAccount: doValidation is passed through, and whether validation runs depends
        ' only on how the processor treats that flag.
        Return _accountProcessor.Value.SaveAccountGroup(accountGroup, doValidation)
    End Function
#End Region

End Class
