Imports System.Data.OleDb

Namespace BrateNo
    ''' <summary>
    ''' The Options table (modMain.AppOptions): options for the whole office, for one workstation
    ''' or for one user. A missing option reads as an empty string.
    ''' </summary>
    Public Class ApplicationOptions

        ''' <summary>The rows of an office-wide option name no workstation and no user.</summary>
        Private Const OfficeScope As String = "ISNULL(Workstation, '') = '' AND ISNULL(UserID, 0) = 0"

        ''' <summary>
        ''' Reads and writes option rows by key in one of three scopes: office (no workstation, no
        ''' user), workstation (this machine's name, no user) or user (a user ID, no workstation).
        ''' Each public member picks a scope and hands it to _Read or _Write. A read never falls
        ''' back to another scope, so a user option missing for that user reads as empty even when
        ''' an office value exists. Writes use the shared connection unless a connection or
        ''' transaction is passed in.
        ''' </summary>
        Public Function GetOption(ByVal key As String) As String
            Return _Read(key, OfficeScope, Nothing)
        End Function

        Public Function GetOptionByWorkstation(ByVal key As String) As String
            Return _Read(key, "Workstation = ? AND ISNULL(UserID, 0) = 0", GetMachineName())
        End Function

        Public Function GetOptionByUser(ByVal key As String, Optional ByVal userID As Integer = -1) As String
            ' A userID of -1 means the logged-in user.
            Return _Read(key, "UserID = ? AND ISNULL(Workstation, '') = ''", If(userID = -1, CurrentUser.UserID, userID))
        End Function

        ''' <summary>
        ''' Receipt.Save calls this after its own transaction has ended, with neither optional
        ''' argument, so the write goes through the shared connection.
        ''' </summary>
        Public Sub SetOption(ByVal key As String, ByVal value As String, Optional ByVal connection As OleDbConnection = Nothing, Optional ByVal transaction As OleDbTransaction = Nothing)
            _Write(key, value, Nothing, Nothing, connection, transaction)
        End Sub

        Public Sub SetOptionByWorkstation(ByVal key As String, ByVal value As String)
            _Write(key, value, GetMachineName(), Nothing, Nothing, Nothing)
        End Sub

        Public Sub SetOptionByUser(ByVal key As String, ByVal userID As Integer, ByVal value As String, Optional ByVal transaction As OleDbTransaction = Nothing)
            _Write(key, value, Nothing, userID, Nothing, transaction)
        End Sub

        Private Function _Read(ByVal key As String, ByVal scope As String, ByVal scopeValue As Object) As String
            ' The scope fragment holds at most one "?", which follows the key's, so the parameters
            ' are added in that order.
            Using cmd As New OleDbCommand("SELECT OptionValue FROM Options WHERE OptionKey = ? AND " & scope, SharedConnection)
                cmd.Parameters.AddWithValue("@OptionKey", key)
                If scopeValue IsNot Nothing Then cmd.Parameters.AddWithValue("@Scope", scopeValue)
                ' ExecuteScalar returns Nothing when no row matches and the first row's value when
                ' several match.
                Dim value As Object = cmd.ExecuteScalar()
                Return If(value Is Nothing OrElse IsDBNull(value), String.Empty, value.ToString())
            End Using
        End Function

        ''' <summary>Updates the option's row in its scope, or adds the row when there is none.</summary>
        Private Sub _Write(ByVal key As String, ByVal value As String, ByVal workstation As String, ByVal userID As Integer?,
                           ByVal connection As OleDbConnection, ByVal transaction As OleDbTransaction)
            ' The connection is chosen in this order: the one passed in, then the transaction's,
            ' then the shared one.
            If connection Is Nothing Then connection = If(transaction IsNot Nothing, transaction.Connection, SharedConnection)
            ' For example, SetOptionByUser(key, 5, value) gives "ISNULL(Workstation, '') = '' AND
            ' UserID = ?".
            Dim scope As String = If(workstation Is Nothing, "ISNULL(Workstation, '') = ''", "Workstation = ?") & " AND " &
                                  If(userID.HasValue, "UserID = ?", "ISNULL(UserID, 0) = 0")
            Using cmd As New OleDbCommand("UPDATE Options SET OptionValue = ? WHERE OptionKey = ? AND " & scope, connection, transaction)
                cmd.Parameters.AddWithValue("@OptionValue", value)
                cmd.Parameters.AddWithValue("@OptionKey", key)
                ' The parameters follow the placeholder order: value, key, workstation, user.
                If workstation IsNot Nothing Then cmd.Parameters.AddWithValue("@Workstation", workstation)
                If userID.HasValue Then cmd.Parameters.AddWithValue("@UserID", userID.Value)
                ' The option is updated when its row exists; only when no row changed does the
                ' insert below run.
                If cmd.ExecuteNonQuery() > 0 Then Return
            End Using
            Using cmd As New OleDbCommand("INSERT INTO Options (OptionKey, OptionValue, Workstation, UserID) VALUES (?, ?, ?, ?)", connection, transaction)
                cmd.Parameters.AddWithValue("@OptionKey", key)
                cmd.Parameters.AddWithValue("@OptionValue", value)
                ' A null workstation is stored as DBNull, which the ISNULL scope tests read as
                ' empty.
                cmd.Parameters.AddWithValue("@Workstation", If(workstation, CObj(DBNull.Value)))
                ' An office or workstation option belongs to user 0, as the data access layer writes it.
                cmd.Parameters.AddWithValue("@UserID", If(userID.HasValue, userID.Value, 0))
                cmd.ExecuteNonQuery()
            End Using
        End Sub
    End Class
End Namespace
