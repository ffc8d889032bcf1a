Imports System.Data.Common
Imports System.Data.Entity.Infrastructure.Interception

Namespace Data

    ''' <summary>
    ''' When a context of this part opens a database file that has no tables yet, the file gets the
    ''' tables of that context's database from Schema.sql (BrateNoDatabase), once per file.
    ''' </summary>
    Friend Class NewDatabaseInterceptor
        Implements IDbConnectionInterceptor

        ''' <summary>
        ''' Holds the connection strings already handled in this process and is shared by every
        ''' instance. The comparison ignores case, so two strings that differ only in letter case
        ''' count as one file. Entries are never removed, so each connection string is checked at
        ''' most once per process.
        ''' </summary>
        Private Shared ReadOnly _checked As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>
        ''' Called after a DbConnection opens while this interceptor is registered. It picks a
        ''' database name from the contexts using the connection and hands the connection to
        ''' CreateTablesIfNone.
        ''' </summary>
        Public Sub Opened(connection As DbConnection, interceptionContext As DbConnectionInterceptionContext) Implements IDbConnectionInterceptor.Opened
            ' A failed open has nothing to create tables in, so this returns before _checked is
            ' touched, and the next successful open of that connection string is still checked.
            If interceptionContext.Exception IsNot Nothing Then Return
            ' EF's own contexts (migration history, model metadata) may come first in the list.
            Dim contexts = interceptionContext.DbContexts
            ' Stays Nothing for the three BrateNo contexts tested in the final ElseIf, and
            ' CreateTablesIfNone then receives Nothing as the database name.
            Dim database As String = Nothing
            ' The order decides the name when several contexts share the connection. For example,
            ' with both iDocCountyDataContext and PriteVikDataContext listed, database becomes
            ' "iDocCounty".
            If contexts.OfType(Of iDocCountyDataContext)().Any() Then
                database = "iDocCounty"
            ElseIf contexts.OfType(Of IDocMasterDBContext)().Any() Then
                database = "IDocMaster"
            ElseIf contexts.OfType(Of PriteVikDataContext)().Any() Then
                database = "PriteVik"
            ElseIf Not (contexts.OfType(Of BrateNoDataContext)().Any() OrElse contexts.OfType(Of BrateNoServiceLoggingDataContext)().Any() OrElse
                        contexts.OfType(Of BratenoAuditingDataContext)().Any()) Then
                ' A connection opened for any other context, or for none, is left alone and is not
                ' recorded in _checked, so it is tested again on every open.
                Return
            End If
            ' The lock makes the test and the add one step, so when two threads open the same
            ' connection string together, only one of them goes on to create tables.
            SyncLock _checked
                ' Add returns False for a string already present, so every later open of the same
                ' connection string ends here. The string is recorded before CreateTablesIfNone
                ' runs, so if that call throws, this process does not try that file again.
                If Not _checked.Add(connection.ConnectionString) Then Return
            End SyncLock
            ' Runs outside the lock, on the connection EF has just opened.
            BrateNoDatabase.CreateTablesIfNone(connection, database)
        End Sub

#Region "Not used"
        ''' <summary>
        ''' These members exist only to satisfy IDbConnectionInterceptor and do nothing, so the
        ''' other connection events pass through unchanged.
        ''' </summary>
        Public Sub BeganTransaction(connection As DbConnection, interceptionContext As BeginTransactionInterceptionContext) Implements IDbConnectionInterceptor.BeganTransaction
        End Sub
        Public Sub BeginningTransaction(connection As DbConnection, interceptionContext As BeginTransactionInterceptionContext) Implements IDbConnectionInterceptor.BeginningTransaction
        End Sub
        Public Sub Closed(connection As DbConnection, interceptionContext As DbConnectionInterceptionContext) Implements IDbConnectionInterceptor.Closed
        End Sub
        Public Sub Closing(connection As DbConnection, interceptionContext As DbConnectionInterceptionContext) Implements IDbConnectionInterceptor.Closing
        End Sub
        Public Sub ConnectionStringGetting(connection As DbConnection, interceptionContext As DbConnectionInterceptionContext(Of String)) Implements IDbConnectionInterceptor.ConnectionStringGetting
        End Sub
        Public Sub ConnectionStringGot(connection As DbConnection, interceptionContext As DbConnectionInterceptionContext(Of String)) Implements IDbConnectionInterceptor.ConnectionStringGot
        End Sub
        Public Sub ConnectionStringSet(connection As DbConnection, interceptionContext As DbConnectionPropertyInterceptionContext(Of String)) Implements IDbConnectionInterceptor.ConnectionStringSet
        End Sub
        Public Sub ConnectionStringSetting(connection As DbConnection, interceptionContext As DbConnectionPropertyInterceptionContext(Of String)) Implements IDbConnectionInterceptor.ConnectionStringSetting
        End Sub
        Public Sub ConnectionTimeoutGetting(connection As DbConnection, interceptionContext As DbConnectionInterceptionContext(Of Integer)) Implements IDbConnectionInterceptor.ConnectionTimeoutGetting
        End Sub
        Public Sub ConnectionTimeoutGot(connection As DbConnection, interceptionContext As DbConnectionInterceptionContext(Of Integer)) Implements IDbConnectionInterceptor.ConnectionTimeoutGot
        End Sub
        Public Sub DatabaseGetting(connection As DbConnection, interceptionContext As DbConnectionInterceptionContext(Of String)) Implements IDbConnectionInterceptor.DatabaseGetting
        End Sub
        Public Sub DatabaseGot(connection As DbConnection, interceptionContext As DbConnectionInterceptionContext(Of String)) Implements IDbConnectionInterceptor.DatabaseGot
        End Sub
        Public Sub DataSourceGetting(connection As DbConnection, interceptionContext As DbConnectionInterceptionContext(Of String)) Implements IDbConnectionInterceptor.DataSourceGetting
        End Sub
        Public Sub DataSourceGot(connection As DbConnection, interceptionContext As DbConnectionInterceptionContext(Of String)) Implements IDbConnectionInterceptor.DataSourceGot
        End Sub
        Public Sub Disposed(connection As DbConnection, interceptionContext As DbConnectionInterceptionContext) Implements IDbConnectionInterceptor.Disposed
        End Sub
        Public Sub Disposing(connection As DbConnection, interceptionContext As DbConnectionInterceptionContext) Implements IDbConnectionInterceptor.Disposing
        End Sub
        Public Sub EnlistedTransaction(connection As DbConnection, interceptionContext As EnlistTransactionInterceptionContext) Implements IDbConnectionInterceptor.EnlistedTransaction
        End Sub
        Public Sub EnlistingTransaction(connection As DbConnection, interceptionContext As EnlistTransactionInterceptionContext) Implements IDbConnectionInterceptor.EnlistingTransaction
        End Sub
        Public Sub Opening(connection As DbConnection, interceptionContext As DbConnectionInterceptionContext) Implements IDbConnectionInterceptor.Opening
        End Sub
        Public Sub ServerVersionGetting(connection As DbConnection, interceptionContext As DbConnectionInterceptionContext(Of String)) Implements IDbConnectionInterceptor.ServerVersionGetting
        End Sub
        Public Sub ServerVersionGot(connection As DbConnection, interceptionContext As DbConnectionInterceptionContext(Of String)) Implements IDbConnectionInterceptor.ServerVersionGot
        End Sub
        Public Sub StateGetting(connection As DbConnection, interceptionContext As DbConnectionInterceptionContext(Of System.Data.ConnectionState)) Implements IDbConnectionInterceptor.StateGetting
        End Sub
        Public Sub StateGot(connection As DbConnection, interceptionContext As DbConnectionInterceptionContext(Of System.Data.ConnectionState)) Implements IDbConnectionInterceptor.StateGot
        End Sub
#End Region

    End Class

End Namespace
