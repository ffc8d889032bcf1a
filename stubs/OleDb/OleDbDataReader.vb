' Stands in for System.Data.OleDb.OleDbDataReader: reads the rows of a SQLite query run by an
' OleDbCommand (see OleDbCommand.vb);
' the reading itself is stubs/SqlServer's HandOnDataReader.
Imports System.Data.SQLite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbDataReader
        Inherits SqlServer.HandOnDataReader

        Friend Sub New(ByVal command As SQLiteCommand, ByVal inner As SQLiteDataReader, ByVal closeConnection As System.Data.Common.DbConnection)
            MyBase.New(command, inner, closeConnection)
        End Sub

    End Class

End Namespace
