' Stands in for System.Data.Odbc.OdbcDataAdapter: fills DataTables from an OdbcCommand on the text
' driver (see OdbcCommand.vb).
Imports System.Data.Common

Namespace Global.System.Data.Odbc

    ''' <summary>
    ''' Unlike the framework class, InsertCommand, UpdateCommand and DeleteCommand stay
    ''' DbCommand-typed here.
    ''' </summary>
    Public NotInheritable Class OdbcDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As OdbcCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OdbcConnection)
            Me.SelectCommand = New OdbcCommand(selectCommandText, selectConnection)
        End Sub

        Public Shadows Property SelectCommand As OdbcCommand
            Get
                Return CType(MyBase.SelectCommand, OdbcCommand)
            End Get
            Set(value As OdbcCommand)
                MyBase.SelectCommand = value
            End Set
        End Property
    End Class

End Namespace
