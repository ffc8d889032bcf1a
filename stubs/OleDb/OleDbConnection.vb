' Stands in for System.Data.OleDb.OleDbConnection (Mono has no OLE DB): the program's OleDb code
' reaches the SQLite database of the SQL Server stand-in (stubs/SqlServer). The OLE DB connection
' string ("Provider=SQLOLEDB;Data Source=server;Initial Catalog=BrateNo;...") names the database
' file by its catalog. Linked as source into the projects that use it.
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Data.SQLite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbConnection
        Inherits SqlServer.HandOnConnection
        Implements ICloneable

        Public Sub New()
            MyBase.New(String.Empty)
        End Sub

        Public Sub New(ByVal connectionString As String)
            MyBase.New(connectionString)
        End Sub

        Public ReadOnly Property Provider As String
            Get
                Return Part("Provider")
            End Get
        End Property

        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return BeginTransaction(IsolationLevel.Unspecified)
        End Function

        Public Shadows Function BeginTransaction(ByVal isolationLevel As IsolationLevel) As OleDbTransaction
            Return New OleDbTransaction(Me, SqlServer.SqliteFiles.BeginTransaction(Inner, isolationLevel))
        End Function

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Return BeginTransaction(isolationLevel)
        End Function

        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand(String.Empty, Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

        Public Function Clone() As Object Implements ICloneable.Clone
            Return New OleDbConnection(ConnectionString)
        End Function
    End Class

End Namespace
