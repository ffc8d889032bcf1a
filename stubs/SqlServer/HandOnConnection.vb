' Part of the stand-ins for System.Data.OleDb and System.Data.Odbc: the SQLite connection behind a
' stand-in connection. The OleDb stand-in is linked as source into each project that uses it, so
' a command of one project can be handed a connection made in another (008 hands its connection
' to 003's Exporter); the command finds the SQLite connection through this.
Imports System.Data.SQLite

Public Interface IHandOnConnection
    ReadOnly Property SqliteConnection As SQLiteConnection
End Interface
