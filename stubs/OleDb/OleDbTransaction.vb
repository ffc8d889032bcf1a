' Stands in for System.Data.OleDb.OleDbTransaction: a transaction on the SQLite connection behind
' an OleDbConnection (see OleDbConnection.vb).
Imports System.Data.Common
Imports System.Data.SQLite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Unlike the framework's OleDbTransaction, this stub has no Begin methods for nested
    ''' transactions.
    ''' </summary>
    Public NotInheritable Class OleDbTransaction
        Inherits DbTransaction

        Private ReadOnly _connection As OleDbConnection
        Friend ReadOnly Inner As SQLiteTransaction

        Friend Sub New(ByVal connection As OleDbConnection, ByVal inner As SQLiteTransaction)
            _connection = connection
            Me.Inner = inner
        End Sub

        Public Shadows ReadOnly Property Connection As OleDbConnection
            Get
                Return _connection
            End Get
        End Property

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

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
