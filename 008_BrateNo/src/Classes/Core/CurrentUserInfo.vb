Imports System.Data.OleDb

Namespace BrateNo
    ''' <summary>
    ''' The user who logged in (modMain.CurrentUser): who it is, its department and cash drawer,
    ''' and the security keys its roles grant.
    ''' </summary>
    Public Class CurrentUserInfo
        ''' <summary>
        ''' Holds the logged-in user's identity and permissions as Login builds them. Login matches
        ''' the user row and then calls Load, which picks the current department and gathers the
        ''' security keys of all the user's roles into a set that HasRights checks. The keys are
        ''' filled only during that Load, so role changes are seen only by a later Login.
        ''' </summary>
        Public Property UserID As Integer
        Public Property UserName As String = String.Empty
        Public Property FullName As String = String.Empty
        Public Property CashDrawerID As Integer
        Public Property CurrentDeptID As Integer
        Public Property CurrentDept As String = String.Empty

        ''' <summary>
        ''' The comparer is case-insensitive, so HasRights("abc") matches a stored key "ABC".
        ''' </summary>
        Private ReadOnly _keys As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>
        ''' Looks the user up by name and password (an empty stored password matches an empty
        ''' one); an inactive or unknown user, or a wrong password, gives Nothing.
        ''' </summary>
        Public Shared Function Login(ByVal userName As String, ByVal password As String) As CurrentUserInfo
            Dim user As CurrentUserInfo = Nothing
            ' The second branch lets an empty stored password accept only an empty typed one.
            ' Otherwise the stored value must equal the MD5 hash of what was typed.
            Using cmd As New OleDbCommand(SQLCompat("SELECT UserID, UserName, FullName, CashDrawerID FROM Users " &
                                                    "WHERE UserName = ? AND Active = <TRUE /> AND (Password = ? OR (Password = '' AND ? = ''))"), SharedConnection)
                ' The three values follow the three "?" in order: name, hash, then the typed text
                ' for the empty check.
                cmd.Parameters.AddWithValue("@UserName", userName)
                cmd.Parameters.AddWithValue("@Password", GetMD5Hash(password))
                cmd.Parameters.AddWithValue("@Typed", password)
                Using rdr As OleDbDataReader = cmd.ExecuteReader()
                    ' Only the first matching row is used. Without a match, user stays Nothing.
                    If rdr.Read() Then
                        user = New CurrentUserInfo With {
                            .UserID = CInt(rdr("UserID")),
                            .UserName = rdr("UserName").ToString(),
                            .FullName = rdr("FullName").ToString(),
                            .CashDrawerID = If(IsDBNull(rdr("CashDrawerID")), 0, CInt(rdr("CashDrawerID")))}
                    End If
                End Using
            End Using
            ' Departments and keys are loaded only for a successful login.
            If user IsNot Nothing Then user.Load()
            Return user
        End Function

        Private Sub Load()
            ' Default DESC puts the user's default department first, then the rest by name, and
            ' only the first row is read. A user with no departments keeps 0 and "".
            Using cmd As New OleDbCommand("SELECT Departments.DeptID, Departments.DeptName FROM UserDept INNER JOIN Departments ON UserDept.DeptID = Departments.DeptID " &
                                          "WHERE UserDept.UserID = ? ORDER BY UserDept.[Default] DESC, Departments.DeptName", SharedConnection)
                cmd.Parameters.AddWithValue("@UserID", UserID)
                Using rdr As OleDbDataReader = cmd.ExecuteReader()
                    If rdr.Read() Then
                        CurrentDeptID = CInt(rdr("DeptID"))
                        CurrentDept = rdr("DeptName").ToString()
                    End If
                End Using
            End Using
            ' A key granted by several roles is stored once.
            Using cmd As New OleDbCommand("SELECT DISTINCT RoleKeys.KeyID FROM UserRoles INNER JOIN RoleKeys ON UserRoles.RoleID = RoleKeys.RoleID WHERE UserRoles.UserID = ?", SharedConnection)
                cmd.Parameters.AddWithValue("@UserID", UserID)
                Using rdr As OleDbDataReader = cmd.ExecuteReader()
                    While rdr.Read()
                        _keys.Add(rdr("KeyID").ToString())
                    End While
                End Using
            End Using
        End Sub

        ''' <summary>True when one of the user's roles holds the security key.</summary>
        Public Function HasRights(ByVal key As String) As Boolean
            ' An unknown key gives False.
            Return _keys.Contains(key)
        End Function
    End Class
End Namespace
