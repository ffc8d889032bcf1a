Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Processors

''' <summary>
''' Passes calls through to UserProcessor, which is built on first use with the same connection
''' string rule as the other services.
''' </summary>
Public Class UserService
    ''' <summary>
    ''' Both constructors fill this through _InitializeProcessors, so every public member can read
    ''' .Value without a Nothing check. The Lazy(Of T) constructor taking only a factory uses
    ''' ExecutionAndPublication, so concurrent first calls still build just one UserProcessor.
    ''' </summary>
    Private _userProcessor As Lazy(Of UserProcessor)
    ''' <summary>
    ''' Read only inside _LoadUserProcessor, at the moment .Value is first evaluated rather than at
    ''' construction. Being ReadOnly, it cannot change between the constructor and that later
    ''' moment.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty

#Region "Constructor"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New()
        ' _connectionString keeps its String.Empty initializer here, so the factory later takes
        ' the parameterless UserProcessor branch.
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New(connectionString As String)
        ' A blank value here is the same as using the parameterless constructor.
        _connectionString = connectionString
        ' No processor exists after this call; building it, and any failure in its constructor, is
        ' deferred to the first public member that reads .Value.
        _InitializeProcessors()
    End Sub

#End Region

#Region "Public Methods"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function IsPublicPrintingUser(userID As Long) As Boolean
        ' Unlike the other members, this one takes the user id as Long, and it forwards it
        ' unchanged.
        Return _userProcessor.Value.IsPublicPrintingUser(userID)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function IsUserValid(userId As Integer, encryptedPassword As String) As Boolean
        Return _userProcessor.Value.IsUserValid(userId, encryptedPassword)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetUser(userName As String) As UserEntity
        Return _userProcessor.Value.GetUser(userName)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetUsers() As List(Of UserEntity)
        Return _userProcessor.Value.GetUsers
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetUserDepartments(userId As Integer) As List(Of Integer)
        Return _userProcessor.Value.GetUserDepartments(userId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetUserDepartmentListing(userId As Integer) As List(Of DepartmentListItem)
        Return _userProcessor.Value.GetUserDepartmentListing(userId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetUserEmailAddressListing(userID As Integer) As List(Of EmailAddress)
        Return _userProcessor.Value.GetUserEmailAddressListing(userID)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetUsersForSelection(userCriteria As UserCriteria) As List(Of StandardComboBoxItem)
        ' A Nothing userCriteria is rejected before the processor is built.
        Argument.IsNotNull(userCriteria, "User Criteira")
        Return _userProcessor.Value.GetUsersForSelection(userCriteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function IsUserInRole(userId As Integer, roleId As Integer) As Boolean
        Return _userProcessor.Value.IsUserInRole(userId, roleId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetUsersWithRoles() As List(Of UserWithRoles)
        Return _userProcessor.Value.GetUsersWithRoles
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetUserDefaultDepartment(userId As Integer) As UserDepartment
        Return _userProcessor.Value.GetUserDefaultDepartment(userId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetUserDepartment(userId As Integer, departmentId As Integer) As UserDepartment
        Return _userProcessor.Value.GetUserDepartment(userId, departmentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub RemoveUserEmailAddress(userId As Integer, emailAddressToRemove As String)
        ' No argument checks are made here, unlike SaveUserRole and UpdateUserEmailAddressList, so
        ' zero ids or blank addresses reach the processor.
        _userProcessor.Value.RemoveUserEmailAddress(userId, emailAddressToRemove)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub SaveUserRole(userId As Integer, roleId As Integer, hasRole As Boolean)
        ' Checks run in order, so with userId 0 and roleId 0 only the userId failure is raised. In
        ' either case the lazy processor has not yet been built.
        Argument.IsNumericAndGreaterThanZero(userId, NameOf(userId))
        Argument.IsNumericAndGreaterThanZero(roleId, NameOf(roleId))
        ' hasRole is passed on unchecked; both True and False reach the processor.
        _userProcessor.Value.SaveUserRole(userId, roleId, hasRole)
    End Sub

    ''' <summary>
    ''' userId must be above zero and every address non-blank before the processor is reached. An
    ''' empty list passes the loop and goes to the processor as is. A Nothing list raises
    ''' NullReferenceException at For Each, still before the processor is touched.
    ''' </summary>
    Public Sub UpdateUserEmailAddressList(usedAddresses As List(Of String), userId As Integer)
        Argument.IsNumericAndGreaterThanZero(userId, NameOf(userId))
        ' The whole list is checked before the processor call. For a three-item list whose second
        ' item is whitespace, the exception is raised on that item and the processor never sees
        ' any of the three.
        For Each emailAddress As String In usedAddresses
            Argument.IsNotNullOrWhiteSpace(emailAddress, NameOf(emailAddress))
        Next
        ' The same list instance that was validated is handed on, with no copy or filtering.
        _userProcessor.Value.UpdateUserEmailAddressList(usedAddresses, userId)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetEmailSignature(userId As Integer) As String
        Return _userProcessor.Value.GetEmailSignature(userId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub SaveEmailSignature(userId As Integer, signature As String)
        ' Neither userId nor signature is checked here, so Nothing or an empty signature is
        ' forwarded as is.
        _userProcessor.Value.SaveEmailSignature(userId, signature)
    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Both constructors call this, and it is the only place _userProcessor is assigned.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Sub _InitializeProcessors()
        ' Lazy caches any exception thrown by the UserProcessor constructor, so every later call
        ' rethrows it.
        _userProcessor = New Lazy(Of UserProcessor)(Function() _LoadUserProcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Function _LoadUserProcessor() As UserProcessor
        ' Nothing, empty and whitespace all select the parameterless processor.
        If Not String.IsNullOrWhiteSpace(_connectionString) Then
            ' Selected for any value with at least one non-whitespace character. The string is
            ' passed exactly as stored, without trimming.
            Return New UserProcessor(_connectionString)
        Else
            ' Reached both from the parameterless constructor and from a blank value passed to the
            ' string constructor.
            Return New UserProcessor()
        End If
    End Function

#End Region

End Class
