' Stands in for SqlConnection/SqlCommand as Entity Framework holds them: a thin wrapper around the
' SQLite connection and its commands, so the program's SQL goes through the T-SQL rewrite and the
' SqlParameters the DAL hands to ExecuteSqlCommand/SqlQuery are taken (as SQLite parameters with the
' same name, value and direction).
Imports System.Data
Imports System.Data.Common
Imports System.Data.Entity.Core.Common
Imports System.Data.SQLite

Public NotInheritable Class TsqlConnection
    Inherits DbConnection

    Friend ReadOnly Inner As SQLiteConnection

    Public Sub New(connectionString As String)
        TSql.RegisterFunctions()
        Inner = New SQLiteConnection(connectionString)
        AllowNestedTransactions(Inner)
        AddHandler Inner.StateChange, Sub(sender, e) OnStateChange(e)
    End Sub

    Public Overrides Property ConnectionString As String
        Get
            Return Inner.ConnectionString
        End Get
        Set(value As String)
            Inner.ConnectionString = value
        End Set
    End Property

    Public Overrides ReadOnly Property Database As String
        Get
            Return Inner.Database
        End Get
    End Property

    Public Overrides ReadOnly Property DataSource As String
        Get
            Return Inner.DataSource
        End Get
    End Property

    Public Overrides ReadOnly Property ServerVersion As String
        Get
            Return Inner.ServerVersion
        End Get
    End Property

    Public Overrides ReadOnly Property State As ConnectionState
        Get
            Return Inner.State
        End Get
    End Property

    Protected Overrides ReadOnly Property DbProviderFactory As DbProviderFactory
        Get
            ' Gives SQLite's provider factory, where SqlConnection gives SqlClientFactory's, so
            ' anything EF makes through the factory is a plain SQLite object and not wrapped.
            Return SQLiteFactory.Instance
        End Get
    End Property

    Public Overrides Sub ChangeDatabase(databaseName As String)
        Inner.ChangeDatabase(databaseName)
    End Sub

    Public Overrides Sub Open()
        Inner.Open()
    End Sub

    Public Overrides Sub Close()
        RollBackOnClose(Inner)
        Inner.Close()
    End Sub

    Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
        Return New TsqlTransaction(Me, SqliteFiles.BeginTransaction(Inner, isolationLevel))
    End Function

    Protected Overrides Function CreateDbCommand() As DbCommand
        Return New TsqlCommand(Inner.CreateCommand()) With {.Connection = Me}
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
            RollBackOnClose(Inner)
            Inner.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class

Public NotInheritable Class TsqlTransaction
    Inherits DbTransaction

    Private ReadOnly _connection As TsqlConnection
    Friend ReadOnly Inner As SQLiteTransaction

    Friend Sub New(connection As TsqlConnection, inner As SQLiteTransaction)
        _connection = connection
        Me.Inner = inner
    End Sub

    Protected Overrides ReadOnly Property DbConnection As DbConnection
        Get
            Return _connection
        End Get
    End Property

    Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
        Get
            Return Inner.IsolationLevel
        End Get
    End Property

    Public Overrides Sub Commit()
        Inner.Commit()
    End Sub

    Public Overrides Sub Rollback()
        Inner.Rollback()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then Inner.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class

Public NotInheritable Class TsqlCommand
    Inherits DbCommand

    Friend ReadOnly Inner As SQLiteCommand
    Private _connection As DbConnection
    Private _transaction As DbTransaction
    Private ReadOnly _parameters As TsqlParameterCollection

    Friend Sub New(inner As SQLiteCommand)
        Me.Inner = inner
        _parameters = New TsqlParameterCollection(inner.Parameters)
    End Sub

    Public Overrides Property CommandText As String
        Get
            Return Inner.CommandText
        End Get
        Set(value As String)
            Inner.CommandText = value
        End Set
    End Property

    Public Overrides Property CommandTimeout As Integer
        Get
            Return Inner.CommandTimeout
        End Get
        Set(value As Integer)
            Inner.CommandTimeout = value
        End Set
    End Property

    Public Overrides Property CommandType As CommandType
        Get
            Return Inner.CommandType
        End Get
        Set(value As CommandType)
            Inner.CommandType = value
        End Set
    End Property

    ''' <summary>
    ''' Both properties are only stored and never reach the inner SQLite command; DesignTimeVisible
    ''' starts as False and UpdatedRowSource as None, where SqlCommand's defaults are True and Both.
    ''' </summary>
    Public Overrides Property DesignTimeVisible As Boolean
    Public Overrides Property UpdatedRowSource As UpdateRowSource

    Protected Overrides Property DbConnection As DbConnection
        Get
            Return _connection
        End Get
        Set(value As DbConnection)
            ' EF's own copies of a connection (made by the provider factory) are plain SQLite ones.
            _connection = value
            Inner.Connection = If(TypeOf value Is TsqlConnection, DirectCast(value, TsqlConnection).Inner, DirectCast(value, SQLiteConnection))
        End Set
    End Property

    Protected Overrides Property DbTransaction As DbTransaction
        Get
            Return _transaction
        End Get
        Set(value As DbTransaction)
            _transaction = value ' taken when the command runs (Rewrite)
        End Set
    End Property

    Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
        Get
            Return _parameters
        End Get
    End Property

    Public Overrides Sub Cancel()
        Inner.Cancel()
    End Sub

    Public Overrides Sub Prepare()
        Inner.Prepare()
    End Sub

    Protected Overrides Function CreateDbParameter() As DbParameter
        ' Hands out a SQLiteParameter, where SqlCommand's CreateParameter gives a SqlParameter.
        Return Inner.CreateParameter()
    End Function

    Private Sub Rewrite()
        Inner.CommandText = TSql.Rewrite(Inner.CommandText)
        Dim connection = If(TypeOf _connection Is TsqlConnection, DirectCast(_connection, TsqlConnection).Inner, DirectCast(_connection, SQLiteConnection))
        RunOn(Inner, connection, If(TypeOf _transaction Is TsqlTransaction, DirectCast(_transaction, TsqlTransaction).Inner, DirectCast(_transaction, SQLiteTransaction)))
    End Sub

    Public Overrides Function ExecuteNonQuery() As Integer
        Rewrite()
        Return Inner.ExecuteNonQuery()
    End Function

    Public Overrides Function ExecuteScalar() As Object
        Rewrite()
        Return Inner.ExecuteScalar()
    End Function

    Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
        Rewrite()
        Return Inner.ExecuteReader(behavior)
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then Inner.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class

''' <summary>The command's parameters; a parameter of another provider (SqlParameter) joins as a SQLite one.</summary>
Public NotInheritable Class TsqlParameterCollection
    Inherits DbParameterCollection

    Private ReadOnly _inner As SQLiteParameterCollection

    Friend Sub New(inner As SQLiteParameterCollection)
        _inner = inner
    End Sub

    Private Shared Function AsSqlite(value As Object) As SQLiteParameter
        Dim sqlite = TryCast(value, SQLiteParameter)
        If sqlite IsNot Nothing Then Return sqlite
        Dim other = CType(value, DbParameter)
        ' SqlParameterCollection takes only a SqlParameter, but here any DbParameter is taken by
        ' copying only its name, value and direction into a new SQLiteParameter. Its type, size,
        ' precision and scale are dropped, a Nothing value becomes DBNull.Value, and an output
        ' value lands on the copy rather than on the parameter the caller added.
        Return New SQLiteParameter(other.ParameterName, If(other.Value, DBNull.Value)) With {.Direction = other.Direction}
    End Function

    Public Overrides ReadOnly Property Count As Integer
        Get
            Return _inner.Count
        End Get
    End Property

    Public Overrides ReadOnly Property SyncRoot As Object
        Get
            Return _inner.SyncRoot
        End Get
    End Property

    Public Overrides Function Add(value As Object) As Integer
        Return _inner.Add(AsSqlite(value))
    End Function

    Public Overrides Sub AddRange(values As Array)
        For Each value In values
            Add(value)
        Next
    End Sub

    Public Overrides Sub Clear()
        _inner.Clear()
    End Sub

    Public Overrides Function Contains(value As Object) As Boolean
        Return _inner.Contains(value)
    End Function

    Public Overrides Function Contains(value As String) As Boolean
        Return _inner.Contains(value)
    End Function

    Public Overrides Sub CopyTo(array As Array, index As Integer)
        _inner.CopyTo(array, index)
    End Sub

    Public Overrides Function GetEnumerator() As IEnumerator
        Return _inner.GetEnumerator()
    End Function

    Public Overrides Function IndexOf(value As Object) As Integer
        Return _inner.IndexOf(value)
    End Function

    Public Overrides Function IndexOf(parameterName As String) As Integer
        Return _inner.IndexOf(parameterName)
    End Function

    Public Overrides Sub Insert(index As Integer, value As Object)
        _inner.Insert(index, AsSqlite(value))
    End Sub

    Public Overrides Sub Remove(value As Object)
        _inner.Remove(value)
    End Sub

    Public Overrides Sub RemoveAt(index As Integer)
        _inner.RemoveAt(index)
    End Sub

    Public Overrides Sub RemoveAt(parameterName As String)
        _inner.RemoveAt(parameterName)
    End Sub

    Protected Overrides Function GetParameter(index As Integer) As DbParameter
        Return _inner(index)
    End Function

    Protected Overrides Function GetParameter(parameterName As String) As DbParameter
        Return _inner(parameterName)
    End Function

    Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
        _inner(index) = AsSqlite(value)
    End Sub

    Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
        _inner(parameterName) = AsSqlite(value)
    End Sub

End Class

''' <summary>EF's command definitions hand out wrapped commands, which take the wrapped connection.</summary>
Friend NotInheritable Class TsqlCommandDefinition
    Inherits DbCommandDefinition

    Private ReadOnly _inner As DbCommandDefinition

    Friend Sub New(inner As DbCommandDefinition)
        _inner = inner
    End Sub

    Public Overrides Function CreateCommand() As DbCommand
        Return New TsqlCommand(CType(_inner.CreateCommand(), SQLiteCommand))
    End Function

End Class
