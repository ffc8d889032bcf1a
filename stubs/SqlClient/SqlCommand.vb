' Stands in for System.Data.SqlClient.SqlCommand: runs the program's T-SQL on the SQLite connection
' behind its SqlConnection (see SqlConnection.vb), rewritten by the SQL Server stand-in
' (SqlServer.TSql.Rewrite); the @name parameters go to SQLite by name.
Imports System.Data.Common
Imports System.Data.SQLite

Namespace Global.System.Data.SqlClient

    Public NotInheritable Class SqlCommand
        Inherits SqlServer.HandOnCommand(Of SqlConnection)

        Private _transaction As DbTransaction
        Private ReadOnly _parameters As New SqlParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As SqlConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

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
        Protected Overrides Function ToSqlite() As SQLiteCommand
            Dim command = NewSqliteCommand(SqlServer.TSql.Rewrite(CommandText), TryCast(_transaction, SQLiteTransaction))
            For Each p As SqlParameter In _parameters
                command.Parameters.Add(New SQLiteParameter(p.ParameterName, StoredValue(p)))
            Next
            Return command
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return ToSqlite().ExecuteReader(behavior)
        End Function
    End Class

End Namespace
