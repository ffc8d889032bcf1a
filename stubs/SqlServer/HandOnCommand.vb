' Part of the stand-ins for System.Data.OleDb, System.Data.SqlClient and System.Data.Odbc: what their
' commands and parameters share. A command runs as a SQLite command on the SQLite connection behind
' its stand-in connection (see HandOnConnection.vb), of the stand-in's connection type; each stand-in
' binds its parameters its own way.
Imports System.Collections
Imports System.Data.Common
Imports System.Data.SQLite

Public MustInherit Class HandOnCommand(Of TConnection As DbConnection)
    Inherits DbCommand

    Private _connection As TConnection

    Public Shadows Property Connection As TConnection
        Get
            Return _connection
        End Get
        Set(value As TConnection)
            _connection = value
        End Set
    End Property

    Protected Overrides Property DbConnection As DbConnection
        Get
            Return _connection
        End Get
        Set(value As DbConnection)
            _connection = CType(value, TConnection)
        End Set
    End Property

    Public Overrides Property CommandText As String = String.Empty
    Public Overrides Property CommandTimeout As Integer = 30
    Public Overrides Property CommandType As CommandType = CommandType.Text
    Public Overrides Property DesignTimeVisible As Boolean
    Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both

    ''' <summary>The SQLite command that runs this one, its parameters bound.</summary>
    Protected MustOverride Function ToSqlite() As SQLiteCommand

    ''' <summary>A SQLite command of the given text on the open connection behind this command's stand-in connection.</summary>
    Protected Function NewSqliteCommand(ByVal text As String, ByVal transaction As SQLiteTransaction) As SQLiteCommand
        Dim handOn = TryCast(_connection, IHandOnConnection)
        If handOn Is Nothing OrElse handOn.SqliteConnection Is Nothing Then
            Throw New InvalidOperationException("The command needs an open connection.")
        End If
        Dim command As SQLiteCommand = handOn.SqliteConnection.CreateCommand()
        command.CommandText = text
        command.CommandTimeout = CommandTimeout
        RunOn(command, handOn.SqliteConnection, transaction)
        Return command
    End Function

    ''' <summary>A parameter's value as the SQL Server stand-in stores it (see TSql.StoreValue).</summary>
    Protected Shared Function StoredValue(ByVal parameter As DbParameter) As Object
        Return TSql.StoreValue(If(parameter.Value, DBNull.Value))
    End Function

    Public Overrides Function ExecuteNonQuery() As Integer
        Using command = ToSqlite()
            Return command.ExecuteNonQuery()
        End Using
    End Function

    Public Overrides Function ExecuteScalar() As Object
        Using command = ToSqlite()
            Return command.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Prepare does nothing here, whereas SqlCommand.Prepare prepares the statement on the server;
    ''' calling it changes nothing about how the command later runs.
    ''' </summary>
    Public Overrides Sub Prepare()
    End Sub

    ''' <summary>
    ''' Cancel does nothing here, whereas a real command's Cancel tries to stop a command that is
    ''' running.
    ''' </summary>
    Public Overrides Sub Cancel()
    End Sub
End Class

''' <summary>A stand-in command's parameter; SQLite keeps each value as it is given.</summary>
Public MustInherit Class HandOnParameter
    Inherits DbParameter

    Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
    Public Overrides Property IsNullable As Boolean
    Public Overrides Property ParameterName As String = String.Empty
    Public Overrides Property Size As Integer
    Public Overrides Property SourceColumn As String = String.Empty
    Public Overrides Property SourceColumnNullMapping As Boolean
    Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
    Public Overrides Property Value As Object
End Class

''' <summary>A stand-in command's parameters, in the order they were added; names match without regard to case.</summary>
Public MustInherit Class HandOnParameterCollection(Of T As DbParameter)
    Inherits DbParameterCollection

    Protected ReadOnly Items As New List(Of T)

    Public Overloads Function Add(ByVal parameter As T) As T
        Items.Add(parameter)
        Return parameter
    End Function

    ''' <summary>
    ''' SqlParameterCollection throws ArgumentNullException for Nothing and ArgumentException for a
    ''' parameter already held by another collection; this Add stores either as given.
    ''' </summary>
    Public Overrides Function Add(ByVal value As Object) As Integer
        Items.Add(CType(value, T))
        Return Items.Count - 1
    End Function

    Public Overrides Sub AddRange(ByVal values As Array)
        For Each value In values
            Add(value)
        Next
    End Sub

    Public Overrides ReadOnly Property Count As Integer
        Get
            Return Items.Count
        End Get
    End Property

    Public Overrides ReadOnly Property SyncRoot As Object
        Get
            Return CType(Items, ICollection).SyncRoot
        End Get
    End Property

    Public Overrides Sub Clear()
        Items.Clear()
    End Sub

    Public Overrides Function Contains(ByVal value As Object) As Boolean
        Return Items.Contains(TryCast(value, T))
    End Function

    Public Overrides Function Contains(ByVal value As String) As Boolean
        Return IndexOf(value) >= 0
    End Function

    Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
        CType(Items, ICollection).CopyTo(array, index)
    End Sub

    Public Overrides Function GetEnumerator() As IEnumerator
        Return Items.GetEnumerator()
    End Function

    Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
        Return Items(index)
    End Function

    Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
        ' A name that is not held makes IndexOf return -1, so the list throws
        ' ArgumentOutOfRangeException, where SqlParameterCollection throws
        ' IndexOutOfRangeException.
        Return Items(IndexOf(parameterName))
    End Function

    Public Overrides Function IndexOf(ByVal value As Object) As Integer
        Return Items.IndexOf(TryCast(value, T))
    End Function

    Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
        Return Items.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
    End Function

    Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
        Items.Insert(index, CType(value, T))
    End Sub

    Public Overrides Sub Remove(ByVal value As Object)
        Items.Remove(CType(value, T))
    End Sub

    Public Overrides Sub RemoveAt(ByVal index As Integer)
        Items.RemoveAt(index)
    End Sub

    Public Overrides Sub RemoveAt(ByVal parameterName As String)
        Items.RemoveAt(IndexOf(parameterName))
    End Sub

    Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
        Items(index) = CType(value, T)
    End Sub

    Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
        Items(IndexOf(parameterName)) = CType(value, T)
    End Sub
End Class
