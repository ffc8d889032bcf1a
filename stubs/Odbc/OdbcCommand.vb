' Stands in for System.Data.Odbc.OdbcCommand on the text driver (see OdbcConnection.vb): the files
' the query names after FROM or JOIN are read into tables first, then the query runs on them.
Imports System.Data.Common
Imports System.Data.SQLite
Imports System.Text.RegularExpressions

Namespace Global.System.Data.Odbc

    Public NotInheritable Class OdbcCommand
        Inherits SqlServer.HandOnCommand(Of OdbcConnection)

        Private ReadOnly _parameters As New SQLiteParameterCollectionHolder

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OdbcConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return Nothing
            End Get
            Set(value As DbTransaction)
            End Set
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters.Parameters
            End Get
        End Property

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SQLiteParameter()
        End Function

        ' The query on the connection's tables: each file named after FROM or JOIN is loaded and its
        ' name bracketed, since a name like titles.txt would read as schema.table.
        Protected Overrides Function ToSqlite() As SQLiteCommand
            Dim command = NewSqliteCommand(String.Empty, Nothing)
            command.CommandText = Regex.Replace(CommandText, "\b(FROM|JOIN)\s+(\[[^\]]+\]|[^\s,;()]+)", Function(m)
                                                                                                          Dim name = m.Groups(2).Value.Trim("["c, "]"c)
                                                                                                          Connection.LoadFile(name)
                                                                                                          Return m.Groups(1).Value & " [" & name & "]"
                                                                                                      End Function, RegexOptions.IgnoreCase)
            For Each p As SQLiteParameter In _parameters.Parameters
                command.Parameters.Add(New SQLiteParameter With {.Value = If(p.Value, DBNull.Value)})
            Next
            Return command
        End Function

        Public Shadows Function ExecuteReader() As OdbcDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(ByVal behavior As CommandBehavior) As OdbcDataReader
            Dim command = ToSqlite()
            Dim closeConnection As OdbcConnection = If((behavior And CommandBehavior.CloseConnection) <> 0, Connection, Nothing)
            Return New OdbcDataReader(command, command.ExecuteReader(behavior And Not CommandBehavior.CloseConnection), closeConnection)
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function
    End Class

    ' Holds the command's parameters in a SQLite parameter collection, which has no public constructor.
    Friend NotInheritable Class SQLiteParameterCollectionHolder
        Private ReadOnly _command As New SQLiteCommand()

        Public ReadOnly Property Parameters As SQLiteParameterCollection
            Get
                Return _command.Parameters
            End Get
        End Property
    End Class

End Namespace
