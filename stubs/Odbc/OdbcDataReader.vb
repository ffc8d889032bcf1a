' Stands in for System.Data.Odbc.OdbcDataReader: reads the rows of a query an OdbcCommand ran on
' the text files of its connection (see OdbcCommand.vb);
' the reading itself is stubs/SqlServer's HandOnDataReader.
Imports System.Data.SQLite

Namespace Global.System.Data.Odbc

    Public NotInheritable Class OdbcDataReader
        Inherits SqlServer.HandOnDataReader

        Friend Sub New(ByVal command As SQLiteCommand, ByVal inner As SQLiteDataReader, ByVal closeConnection As OdbcConnection)
            MyBase.New(command, inner, closeConnection)
        End Sub

    End Class

End Namespace
