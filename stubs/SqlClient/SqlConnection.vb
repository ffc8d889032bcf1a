' Stands in for System.Data.SqlClient.SqlConnection (Mono's SqlClient needs a SQL Server): the
' program's SqlClient code reaches the SQLite database of the SQL Server stand-in (stubs/SqlServer),
' the same file its OleDb and LINQ to SQL code reach. The connection string ("Data Source=server;
' Initial Catalog=BrateNo;...", also the OLE DB one the program's settings hold) names the database
' file by its catalog; as on SQL Server, a database that does not exist cannot be opened. Linked as
' source into the projects that use it.
Imports System.Data.Common
Imports System.Data.SQLite

Namespace Global.System.Data.SqlClient

    Public NotInheritable Class SqlConnection
        Inherits SqlServer.HandOnConnection

        Public Sub New()
            MyBase.New(String.Empty)
        End Sub

        Public Sub New(ByVal connectionString As String)
            MyBase.New(connectionString)
        End Sub

        Protected Overrides Function OpenSqlite() As SQLiteConnection
            Dim file As New SQLiteConnectionStringBuilder(SqlServer.SqliteFiles.ToSqliteConnectionString(ConnectionString))
            file.FailIfMissing = True
            Return SqlServer.TSql.OpenConnection(file.ConnectionString)
        End Function

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Return SqlServer.SqliteFiles.BeginTransaction(Inner, isolationLevel)
        End Function

        Public Shadows Function CreateCommand() As SqlCommand
            Return New SqlCommand With {.Connection = Me}
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function
    End Class

End Namespace
