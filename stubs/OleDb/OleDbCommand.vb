' Stands in for System.Data.OleDb.OleDbCommand: runs the program's T-SQL on the SQLite connection
' behind its OleDbConnection, rewritten by the SQL Server stand-in (SqlServer.TSql.Rewrite); the
' parameters fill the ? marks in order, as OLE DB does (named @p0 parameters, as LINQ to SQL
' writes them, go by name).
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Data.SQLite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbCommand
        Inherits SqlServer.HandOnCommand(Of DbConnection) ' Any stand-in connection, also one made by another project's linked copy (see SqlServer.IHandOnConnection).
        Implements ICloneable

        Private _transaction As OleDbTransaction
        Private ReadOnly _parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection, ByVal transaction As OleDbTransaction)
            Me.New(cmdText, connection)
            _transaction = transaction
        End Sub

        Public Shadows Property Transaction As OleDbTransaction
            Get
                Return _transaction
            End Get
            Set(value As OleDbTransaction)
                _transaction = value
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return _transaction
            End Get
            Set(value As DbTransaction)
                _transaction = CType(value, OleDbTransaction)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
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
            Return New OleDbParameter()
        End Function

        Public Shadows Function CreateParameter() As OleDbParameter
            Return New OleDbParameter()
        End Function

        ''' <summary>The SQLite command that runs this one: the text rewritten, the parameters unnamed and in order.</summary>
        Protected Overrides Function ToSqlite() As SQLiteCommand
            Dim command = NewSqliteCommand(SqlServer.TSql.Rewrite(CommandText), If(_transaction Is Nothing, Nothing, _transaction.Inner))
            ' Text with ? marks takes its parameters in order; other text (LINQ to SQL's @p0) by name.
            Dim byName As Boolean = Not CommandText.Contains("?")
            For Each p As OleDbParameter In _parameters
                Dim value As Object = StoredValue(p)
                Dim parameter As New SQLiteParameter()
                If byName Then parameter.ParameterName = p.ParameterName
                ' Parameters named in the text (LINQ to SQL's @p0, @p1) are bound by name.
                If Not String.IsNullOrEmpty(p.ParameterName) AndAlso p.ParameterName.StartsWith("@") AndAlso command.CommandText.Contains(p.ParameterName) Then parameter.ParameterName = p.ParameterName
                If p.TypeSet AndAlso Not TypeOf value Is Date Then parameter.DbType = p.DbType
                parameter.Value = value
                command.Parameters.Add(parameter)
            Next
            Return command
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Dim command = ToSqlite()
            Dim closeConnection As DbConnection = If((behavior And CommandBehavior.CloseConnection) <> 0, Connection, Nothing)
            Return New OleDbDataReader(command, command.ExecuteReader(behavior And Not CommandBehavior.CloseConnection), closeConnection)
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function

        Public Function Clone() As Object Implements ICloneable.Clone
            Dim copy As New OleDbCommand(CommandText) With {.Connection = Connection, .Transaction = _transaction, .CommandTimeout = CommandTimeout, .CommandType = CommandType}
            For Each p As OleDbParameter In _parameters
                Dim parameter = copy.Parameters.Add(New OleDbParameter(p.ParameterName, p.Value) With {.Direction = p.Direction, .Size = p.Size, .SourceColumn = p.SourceColumn, .SourceVersion = p.SourceVersion})
                If p.TypeSet Then parameter.DbType = p.DbType
            Next
            Return copy
        End Function
    End Class

End Namespace
