' Stands in for EF6's SQL Server configuration: contexts reach SQLite (System.Data.SQLite) through
' TsqlOnSqliteProviderServices, and a context made from a connection string gets a SQLite connection.
' A data-access assembly derives its DbConfiguration from this class so EF finds it beside the contexts.
Imports System.Data.Entity
Imports System.Data.SQLite
Imports System.Data.SQLite.EF6

Public Class TsqlOnSqliteConfiguration
    Inherits DbConfiguration

    Public Sub New()
        SetProviderFactory("System.Data.SQLite", SQLiteFactory.Instance)
        SetProviderFactory("System.Data.SQLite.EF6", SQLiteProviderFactory.Instance)
        SetProviderServices("System.Data.SQLite", TsqlOnSqliteProviderServices.Instance)
        SetProviderServices("System.Data.SQLite.EF6", TsqlOnSqliteProviderServices.Instance)
        SetDefaultConnectionFactory(New SqliteConnectionFactory())
    End Sub

End Class
