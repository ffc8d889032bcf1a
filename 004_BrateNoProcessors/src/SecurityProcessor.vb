Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.DAL

''' <summary>
''' Answers the security questions the services ask: does a user hold a security key (through one
''' of their roles), and do a user name and password sign in. The DAL is built on the first call.
''' </summary>
Public Class SecurityProcessor
    Private _userDal As Lazy(Of UserDal)
    Private ReadOnly _connectionString As String

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LoadOperation)>
    Public Sub New()
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LoadOperation)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LoadOperation)>
    Private Sub _InitializeDals()
        _userDal = New Lazy(Of UserDal)(Function()
                                            If String.IsNullOrWhiteSpace(_connectionString) Then Return New UserDal()
                                            Return New UserDal(_connectionString)
                                        End Function)
    End Sub

    ''' <summary>
    ''' True when one of the user's roles carries the key (RoleKeys.KeyID).
    ''' </summary>
    Public Function IsUserAuthorized(userId As Integer, securityKey As String) As Boolean
        Return _userDal.Value.IsUserAuthorized(userId, securityKey)
    End Function

    ''' <summary>
    ''' A numeric user name is taken as the user id; any other name is looked up first.
    ''' </summary>
    Public Function IsUserAuthorized(username As String, securityKey As String) As Boolean
        Return _userDal.Value.IsUserAuthorized(username, securityKey)
    End Function

    ''' <summary>
    ''' True for an active user whose stored password is the MD5 hash of the one given (a user
    ''' with no password signs in with an empty one).
    ''' </summary>
    Public Function IsValidUser(username As String, password As String) As Boolean
        Dim user = _userDal.Value.GetUser(username)
        If user Is Nothing Then Return False

        Return _userDal.Value.IsUserValid(user.UserId, _Hash(password))
    End Function

    ''' <summary>
    ''' The MD5 hash of the value as lower-case hex, the form passwords are stored in; an empty value
    ''' gives an empty string.
    ''' </summary>
    Private Shared Function _Hash(value As String) As String
        If String.IsNullOrEmpty(value) Then Return String.Empty
        Using md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
            Return String.Concat(md5.ComputeHash(Text.Encoding.Default.GetBytes(value)).Select(Function(item) item.ToString("x2")))
        End Using
    End Function

End Class
