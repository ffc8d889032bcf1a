' Reads and updates users, their roles, departments, e-mail addresses and e-mail signatures
' through the BrateNoDataContext. The only state kept between calls is the connection string; each
' method opens its own context, runs its query, and disposes the context before returning. Because
' of that, every query is forced to run with ToList, Any, FirstOrDefault or SingleOrDefault inside
' the Using block, so callers never get a query that still needs the disposed context. One method
' calls another in two places: IsUserAuthorized calls GetUserId to turn a name into an id, and
' UpdateUserEmailAddressLastUsed calls AddUserEmailAddress to write the replacement row.
Imports System.Linq.Expressions
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.Data
Imports MoreLinq

Namespace DAL
    Public Class UserDal
        ''' <summary>
        ''' Set once by a constructor and then only read. Every method creates a new data context
        ''' from it.
        ''' </summary>
        Private ReadOnly _connectionString As String

        ''' <summary>
        ''' Takes the connection string from the PrimaryConnectionString application setting.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
        Public Sub New()
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        ''' <summary>
        ''' Lets a caller supply the connection string instead of the application setting.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
        Public Sub New(connectionString As String)
            _connectionString = connectionString
        End Sub


        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseInsert)>
        Public Sub AddUserEmailAddress(userId As Integer, emailAddress As String)
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim userEmail As UserEmailAddressEntity = New UserEmailAddressEntity
                userEmail.UserID = userId
                userEmail.EmailAddress = emailAddress.Trim.ToLower
                userEmail.LastUsedDateTime = Now
                dpdc.UserEmailAddressEntities.Add(userEmail)
                dpdc.SaveChanges()
            End Using
        End Sub


        ''' <summary>
        ''' Adds the link row and saves it at once. It does not check for an existing pair first;
        ''' DoesUserRoleExist answers that question.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseInsert)>
        Public Sub AddUserRole(userId As Integer, roleId As Long)
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim userRole As UserRoleEntity = New UserRoleEntity
                userRole.UserId = userId
                userRole.RoleId = roleId
                dpdc.UserRoleEntities.Add(userRole)
                dpdc.SaveChanges()
            End Using
        End Sub


        ''' <summary>
        ''' Returns True when any link row exists for this user and department. IsDefaultDepartment
        ''' is selected, but Any only tests whether a row exists, so its value has no effect on the
        ''' result.
        ''' </summary>
        Public Function CanUserAccessDepartment(userID As Long, publicPrintingDepartment As Long) As Boolean
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Return (From userDepartmentEntity In dpdc.UserDepartmentEntities
                    Where userDepartmentEntity.UserId = userID And userDepartmentEntity.DepartmentId = publicPrintingDepartment
                    Select userDepartmentEntity.IsDefaultDepartment).Any()
            End Using

        End Function

        ''' <summary>
        ''' Existence test on the user-role link table alone. Unlike IsUserInRole, it does not join
        ''' to the user table.
        ''' </summary>
        Public Function DoesUserRoleExist(userId As Integer, roleId As Long) As Boolean
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Return (From ure In dpdc.UserRoleEntities Where ure.UserId = userId And ure.RoleId = roleId Select ure).Any()
            End Using
        End Function


        ''' <summary>
        ''' Needs an exact UserName match and Active = True. Returns Nothing when no active user has
        ''' that name.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseQuery)>
        Public Function GetUser(username As String) As UserEntity

            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Return (From u In dpdc.UserEntities
                        Where u.UserName = username AndAlso u.Active = True).FirstOrDefault

            End Using
        End Function

        ''' <summary>
        ''' The inner join to UserEntities drops link rows whose user row is missing. Rows with a
        ''' null DepartmentId are skipped, so .Value cannot fail.
        ''' </summary>
        Public Function GetUserDepartments(userId As Integer) As List(Of Integer)
            Dim result As New List(Of Integer)

            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                result = (From userDepartment In dpdc.UserDepartmentEntities
                            Join user In dpdc.UserEntities On userDepartment.UserId Equals user.UserId
                            Where userDepartment.UserId = userId And userDepartment.DepartmentId IsNot Nothing
                          Select userDepartment.DepartmentId.Value).ToList
            End Using

            Return result
        End Function

        ''' <summary>
        ''' Both joins are inner joins, so a link to a department that has no row in
        ''' DepartmentEntities is left out. Each nullable Boolean on the department is read as False
        ''' when it is null.
        ''' </summary>
        Public Function GetUserDepartmentListing(userId As Integer) As List(Of DepartmentListItem)
            Dim result As New List(Of DepartmentListItem)

            'Get all the departments that belong to the user
            'We join the department list to get the department code and name
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)

                result = (From userDepartment In dpdc.UserDepartmentEntities
                          Join user In dpdc.UserEntities On userDepartment.UserId Equals user.UserId
                          Where userDepartment.UserId = userId And userDepartment.DepartmentId IsNot Nothing
                          Join departmentEntity In dpdc.DepartmentEntities On userDepartment.DepartmentId Equals departmentEntity.DepartmentId
                          Select New DepartmentListItem() With
                              {
                                  .Code = departmentEntity.DepartmentCode,
                                  .DepartmentId = departmentEntity.DepartmentId,
                                  .Format = departmentEntity.DocumentNumberFormat,
                                  .ExportToDALDADEX = departmentEntity.ExportToDALDADEX.HasValue AndAlso departmentEntity.ExportToDALDADEX.Value,
                                  .ExportToiDoc = departmentEntity.ExportToiDoc.HasValue AndAlso departmentEntity.ExportToiDoc.Value,
                                  .Name = departmentEntity.DepartmentName,
                                  .NextIncremental = departmentEntity.NextAvailableNumber,
                                  .ResetIncrementalAtStartOfYear = departmentEntity.ResetNextAvailableDocumentNumberYearly,
                                  .UseAutoNumber = departmentEntity.UseAutoNumber.HasValue AndAlso departmentEntity.UseAutoNumber.Value,
                                  .UseAutoNumberForDirectIndexing = departmentEntity.UseAutoNumberDirectIndex.HasValue AndAlso departmentEntity.UseAutoNumberDirectIndex.Value
                              }).ToList
            End Using

            Return result

        End Function


        ''' <summary>
        ''' Names are compared after ToUpper on both sides, so "jdoe" matches "JDOE". The result is
        ''' a plain list of department ids, as in the overload that takes a user id.
        ''' </summary>
        Public Function GetUserDepartments(username As String) As List(Of Integer)

            Dim result As New List(Of Integer)

            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                result = (From userDepartment In dpdc.UserDepartmentEntities
                            Join user In dpdc.UserEntities On userDepartment.UserId Equals user.UserId
                            Where user.UserName.ToUpper = username.ToUpper _
                            And Not userDepartment.DepartmentId Is Nothing
                          Select userDepartment.DepartmentId.Value).ToList
            End Using

            Return result
        End Function

        Public Function DoesUserEmailAddressExist(userID As Integer, emailAddress As String) As Boolean
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Return (From userEmail In dpdc.UserEmailAddressEntities Where userEmail.UserID = userID _
                                    And userEmail.EmailAddress.Trim = emailAddress.Trim Select userEmail.EmailAddress.Trim _
                                    ).Any

            End Using
        End Function

        ''' <summary>
        ''' Each address is lower-cased and trimmed. The same text is used for both the display text
        ''' and the value of each item.
        ''' </summary>
        Public Function GetUserEmailAddressListing(userID As Integer) As List(Of EmailAddress)
            Dim result As List(Of EmailAddress)

            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                result = (From userEmail In dpdc.UserEmailAddressEntities Where userEmail.UserID = userID
                          Select New EmailAddress() With {.DisplayText = userEmail.EmailAddress.ToLower.Trim,
                              .EmailAddress = userEmail.EmailAddress.ToLower.Trim}).ToList
            End Using

            Return result
        End Function


        ''' <summary>
        ''' Matches the user name exactly and ignores the Active flag. When nothing matches,
        ''' FirstOrDefault on an Integer column returns 0.
        ''' </summary>
        Public Function GetUserId(username As String) As Integer
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Return (From u In dpdc.UserEntities
                            Where u.UserName = username
                            Select u.UserId).FirstOrDefault
            End Using
        End Function

        ''' <summary>
        ''' Builds combo-box items from users, narrowed by whichever filters are set in the
        ''' criteria. Each filter that is set narrows the previous query further, so filters combine
        ''' with AND. RoleKeysFilters and DepartmentFilters are read with Any, so both must be
        ''' non-null lists.
        ''' </summary>
        Public Function GetUsersForSelection(userCriteria As UserCriteria) As List(Of StandardComboBoxItem)
            Dim items As List(Of StandardComboBoxItem)

            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                ' Projects only the three columns that the filters and the combo items need. The
                ' query stays composable until DistinctBy is called.
                Dim tmpResult = (From userEntity In dpdc.UserEntities
                                Select New With {userEntity.TrackPrinting, userEntity.UserId, userEntity.UserName})

                ' A null TrackPrinting counts as not tracking, so those users are left out when
                ' this filter is on.
                If userCriteria.OnlyTrackingPrintsUsers.HasValue AndAlso userCriteria.OnlyTrackingPrintsUsers.Value Then
                    tmpResult = (From result In tmpResult
                                 Where CBool(result.TrackPrinting.HasValue AndAlso result.TrackPrinting))
                End If

                ' Keeps users who hold at least one role that has any of the requested key ids.
                ' fullResult is still a query here, so the join below is made on the database
                ' side.
                If userCriteria.RoleKeysFilters.Any() Then
                    Dim fullResult = (From rk In dpdc.RoleKeyEntities
                                      Join ur In dpdc.UserRoleEntities On rk.RoleId Equals ur.RoleId
                                      Where userCriteria.RoleKeysFilters.Contains(rk.KeyId)
                                      Select ur.UserId)

                    tmpResult = (From r In tmpResult
                                Join rq In fullResult On r.UserId Equals rq
                                Select r)

                End If

                ' Keeps users linked to any of the requested departments. Link rows with a null
                ' DepartmentId never match.
                If userCriteria.DepartmentFilters.Any() Then
                    tmpResult = (From r In tmpResult
                                 Join ud In dpdc.UserDepartmentEntities On r.UserId Equals ud.UserId
                                 Where ud.DepartmentId IsNot Nothing AndAlso userCriteria.DepartmentFilters.Contains(ud.DepartmentId.Value)
                                 Select r)

                End If

                ' The role and department joins can return one row per match. For example, a user
                ' in two of the filtered departments comes back twice, and DistinctBy on UserId
                ' keeps one of those rows. Items are then sorted by user name.
                items = tmpResult.DistinctBy(Function(r) r.UserId) _
                                 .Select(Function(result) New StandardComboBoxItem() With {.DisplayText = result.UserName, .Value = result.UserId}) _
                                 .OrderBy(Function(result) result.DisplayText).ToList

            End Using

            Return items
        End Function

        ''' <summary>
        ''' True only when the user row exists and has a link to the role, because the inner join
        ''' needs both.
        ''' </summary>
        Public Function IsUserInRole(userIdToCheck As Integer, roleId As Integer) As Boolean
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim result = (From userEntity In dpdc.UserEntities
                              Join ur In dpdc.UserRoleEntities On userEntity.UserId Equals ur.UserId
                              Where userEntity.UserId = userIdToCheck AndAlso ur.RoleId = roleId
                              Select userEntity.UserId).Any()

                Return result
            End Using
        End Function

        ''' <summary>
        ''' Returns active users, ordered by name. A null Active counts as inactive.
        ''' </summary>
        Public Function GetUsersWithRoles() As List(Of UserWithRoles)
            Dim result As New List(Of UserWithRoles)
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                result = (From userEntity In dpdc.UserEntities
                          Where userEntity.Active.HasValue AndAlso userEntity.Active
                          Order By userEntity.UserName
                    Select New UserWithRoles() With {
                            .UserId = userEntity.UserId,
                            .Username = userEntity.UserName}).ToList()

                ' Runs one more roles query for each user while the context is still open. A user
                ' with no roles gets an empty list, not Nothing.
                For Each userEntity In result
                    userEntity.Roles = (From userRoleEntity In dpdc.UserRoleEntities
                            Join roleEntity In dpdc.RoleEntities On userRoleEntity.RoleId Equals roleEntity.RoleId
                            Where userRoleEntity.UserId = userEntity.UserId
                            Select New UserRole() With {
                                .RoleId = roleEntity.RoleId,
                                    .RoleName = roleEntity.RoleName}).ToList
                Next

            End Using

            Return result
        End Function
        ''' <summary>
        ''' Checks to see if this user is a Public Printing User.
        ''' </summary>
        Public Function IsPublicPrintingUser(userID As Long) As Boolean
            ' Holds the matching user name. SingleOrDefault leaves it Nothing when the user is not
            ' flagged PublicPrinting, and the method then returns False.
            Dim result As String

            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                result = (From userEntity In dpdc.UserEntities
                              Where userEntity.UserId = userID _
                                     And userEntity.PublicPrinting
                              Select userEntity.UserName).SingleOrDefault
                ' A user who is flagged but whose name is blank also gives False, because the test
                ' is on the name text.
                Return Not String.IsNullOrWhiteSpace(result)
            End Using
        End Function

        ''' <summary>
        ''' Accepts either a numeric id or a user name. A numeric string is converted straight to
        ''' the Integer id, so "42" becomes 42. Any other string goes through GetUserId, which gives
        ''' 0 for an unknown name. The chosen id is then passed to the Integer overload.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Delegation)>
        Public Function IsUserAuthorized(username As String, securityKey As String) As Boolean
            Dim isNumericUser As Boolean = IsNumeric(username)
            Dim userID As Integer

            If (isNumericUser) Then
                userID = username
            Else
                userID = GetUserId(username)
            End If

            Return IsUserAuthorized(userID, securityKey)
        End Function

        ''' <summary>
        ''' The password argument is compared as-is with the stored Password column, so the caller
        ''' must pass it already in the stored encrypted form. The user must also be Active, and a
        ''' null Active fails the check. The result comes from the second query, which uses Any.
        ''' </summary>
        Public Function IsUserValid(userId As Integer, encryptedPassword As String) As Boolean
            Dim result As Boolean
            Dim username As String

            Try
                Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                    username = (From userEntity In dpdc.UserEntities
                                  Where userEntity.UserId = userId _
                                      AndAlso userEntity.Password = encryptedPassword _
                                      And userEntity.Active.HasValue _
                                      AndAlso userEntity.Active.Value
                                  Select activeUserName = userEntity.UserName).SingleOrDefault
                    result = (From userEntity In dpdc.UserEntities
                                  Where userEntity.UserId = userId _
                                      AndAlso userEntity.Password = encryptedPassword _
                                      And userEntity.Active.HasValue _
                                      AndAlso userEntity.Active.Value
                                  Select activeUserName = userEntity.UserName).Any
                End Using
            Catch ex As Exception
                ' Rethrows with the original stack, so database errors reach the caller unchanged.
                Throw

            End Try

            Return result
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseDelete)>
        Public Sub RemoveUserEmailAddress(userId As Integer, emailAddressToRemove As String)
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim result = (From emailEntity In dpdc.UserEmailAddressEntities Where emailEntity.UserID = userId _
                                And emailEntity.EmailAddress = emailAddressToRemove Select emailEntity).SingleOrDefault()

                If Not result Is Nothing Then
                    dpdc.UserEmailAddressEntities.Remove(result)
                    dpdc.SaveChanges()
                End If
            End Using
        End Sub


        ''' <summary>
        ''' Deletes the single link row for this user and role. A missing row is ignored; duplicate
        ''' rows make SingleOrDefault throw.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseDelete)>
        Public Sub RemoveUserRole(userId As Integer, roleId As Long)
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim result = (From userRoleEntity In dpdc.UserRoleEntities Where userRoleEntity.UserId = userId _
                                  And userRoleEntity.RoleId = roleId Select userRoleEntity).SingleOrDefault()

                If Not result Is Nothing Then
                    dpdc.UserRoleEntities.Remove(result)
                    dpdc.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Finds the address with trimmed comparison, as DoesUserEmailAddressExist does. More than
        ''' one match throws, and no match does nothing.
        ''' </summary>
        Public Sub UpdateUserEmailAddressLastUsed(userID As Integer, emailAddress As String)
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim result = (From userEmail In dpdc.UserEmailAddressEntities Where userEmail.UserID = userID _
                                    And userEmail.EmailAddress.Trim = emailAddress.Trim Select userEmail).SingleOrDefault

                If Not result Is Nothing Then
                    'Because of a problem in Private office, the email address may have a space in fromt of it. 
                    If result.EmailAddress.StartsWith(" ") Then
                        dpdc.UserEmailAddressEntities.Remove(result)
                        dpdc.SaveChanges()
                        AddUserEmailAddress(userID, emailAddress)
                    Else
                        ' When the stored address has no leading space, the row is kept and only
                        ' its timestamp is updated.
                        result.LastUsedDateTime = Now
                        dpdc.SaveChanges()
                    End If
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Returns an empty string, never Nothing, when the user is not found or the signature is
        ''' null or whitespace.
        ''' </summary>
        Public Function GetEmailSignature(userId As Integer) As String
            Dim result As String = String.Empty

            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim userEntity = (From users In dpdc.UserEntities Where users.UserId = userId).SingleOrDefault
                If Not userEntity Is Nothing Then
                    result = If(String.IsNullOrWhiteSpace(userEntity.EmailSignature), String.Empty, userEntity.EmailSignature)
                End If
            End Using

            Return result

        End Function

        ''' <summary>
        ''' Saves the signature as given, with no trimming. An unknown user id is ignored without an
        ''' error.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseUpdate)>
        Public Sub SaveEmailSignature(userId As Integer, signature As String)
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim userEntity = (From users In dpdc.UserEntities Where users.UserId = userId).SingleOrDefault
                If Not userEntity Is Nothing Then
                    userEntity.EmailSignature = signature
                    dpdc.SaveChanges()
                End If
            End Using
        End Sub

    End Class
End Namespace
