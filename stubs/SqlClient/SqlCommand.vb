' Stands in for System.Data.SqlClient.SqlCommand: runs the program's T-SQL on the SQLite connection
' behind its SqlConnection (see SqlConnection.vb), rewritten by the SQL Server stand-in
' (SqlServer.TSql.Rewrite); the @name parameters go to SQLite by name.
Imports System.Data.Common
Imports System.Data.SQLite

Namespace Global.System.Data.SqlClient

    Public NotInheritable Class SqlCommand
        Inherits DbCommand

        Private _connection As SqlConnection
        Private _transaction As DbTransaction
        Private ReadOnly _parameters As New SqlParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As SqlConnection)
            CommandText = cmdText
            _connection = connection
        End Sub

        Public Overrides Property CommandText As String = String.Empty
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both

        Public Shadows Property Connection As SqlConnection
            Get
                Return _connection
            End Get
            Set(value As SqlConnection)
                _connection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
            Set(value As DbConnection)
                _connection = CType(value, SqlConnection)
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return _transaction
            End Get
            Set(value As DbTransaction)
                _transaction = value
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As SqlParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SqlParameter()
        End Function

        ''' <summary>The SQLite command that runs this one: the text rewritten, the parameters by name.</summary>
        Private Function _ToSqlite() As SQLiteCommand
            If _connection Is Nothing OrElse _connection.Inner Is Nothing Then
                Throw New InvalidOperationException("The command needs an open connection.")
            End If
            Dim command As SQLiteCommand = _connection.Inner.CreateCommand()
            command.CommandText = SqlServer.TSql.Rewrite(CommandText)
            command.CommandTimeout = CommandTimeout
            command.Transaction = TryCast(_transaction, SQLiteTransaction)
            For Each p As SqlParameter In _parameters
                command.Parameters.Add(New SQLiteParameter(p.ParameterName, SqlServer.TSql.StoreValue(If(p.Value, DBNull.Value))))
            Next
            Return command
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using command = _ToSqlite()
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using command = _ToSqlite()
                Return command.ExecuteScalar()
            End Using
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return _ToSqlite().ExecuteReader(behavior)
        End Function

        Public Overrides Sub Prepare()
        End Sub

        Public Overrides Sub Cancel()
        End Sub
    End Class

End Namespace
