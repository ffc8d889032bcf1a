' Writes audit rows to the EventLog table with a title, the current user's ID, a timestamp,
' details, an item type and ID, and the machine name. The batch and single overloads each open
' their own OleDb connection from DBConStr and start a transaction. They call the overload that
' takes a connection and transaction to do the insert, then commit, and dispose everything in
' Finally. A separate overload adds the row through a ServerDataDC context instead.
Option Explicit On

Imports System.Collections.Generic
Imports BrateNo.Common.Enums
Namespace BrateNo
Module LogEvents

    ''' <summary>
    ''' All messages go into one transaction. If any insert throws, nothing is committed and the
    ''' caller's list is not reset, so it keeps its entries. After a successful commit, the ByRef
    ''' list is replaced with a new empty one.
    ''' </summary>
    Public Sub LogEvent(ByRef messages As List(Of LoggingMessage))
        Dim con As New System.Data.OleDb.OleDbConnection
        con.ConnectionString = DBConStr
        con.Open()
        Dim trans As System.Data.OleDb.OleDbTransaction
        trans = con.BeginTransaction
        Try
            For Each l In messages
                LogEvent(l.Title, l.Message, l.EventType, l.ItemID, con, trans)
            Next
            trans.Commit()
        Finally
            trans.Dispose()
            trans = Nothing
            con.Close()
            con.Dispose()
        End Try

        messages = New List(Of LoggingMessage)()
    End Sub


    ''' <summary>
    ''' Logs a system-level event with item ID 0.
    ''' </summary>
    Public Sub LogEvent(ByVal Title As String, ByVal Details As String)
        LogEvent(Title, Details, EventItemTypes.System, 0)
    End Sub


    Public Sub LogEvent(ByVal Title As String, ByVal Details As String, ByVal ItemType As EventItemTypes, ByVal ItemID As Integer)
        Dim con As New System.Data.OleDb.OleDbConnection
        con.ConnectionString = DBConStr
        con.Open()
        Dim trans As System.Data.OleDb.OleDbTransaction
        trans = con.BeginTransaction
        Try
            LogEvent(Title, Details, ItemType, ItemID, con, trans)
            trans.Commit()
        Finally
            trans.Dispose()
            trans = Nothing
            con.Close()
            con.Dispose()
        End Try

    End Sub

    Public Function LogEvent(ByVal Title As String, ByVal Details As String, ByVal ItemType As EventItemTypes, ByVal ItemID As Integer, ByVal con As System.Data.Common.DbConnection, ByVal trans As System.Data.OleDb.OleDbTransaction) As Integer
        'Title
        'UserID
        'EventDateTime
        'Details
        'ItemType
        'ItemID
        'Workstation

        Dim sqlCmd As New System.Data.OleDb.OleDbCommand
        Dim iLogItemID As Integer
        ' Now is formatted by the current culture and wrapped in <DT> markers, which are still in
        ' the text when it is handed to SQLCompat.
        Dim currDate As String = Now.ToString
        Dim SQL As String = "INSERT INTO EventLog ([Title], [UserID], [EventDateTime], [Details], [ItemType], [ItemID], [Workstation]) VALUES ('" & SQLSafe(Title, False) & "', " & CurrentUser.UserID & ", <DT>" & currDate & "</DT>, '" & SQLSafe(Details, False) & "', " & ItemType & ", " & ItemID & ", '" & GetMachineName() & "'); SELECT @@IDENTITY"

        sqlCmd.Connection = con
        sqlCmd.CommandText = SQLCompat(SQL)
        sqlCmd.Transaction = trans

        iLogItemID = sqlCmd.ExecuteScalar()
        sqlCmd.Dispose()
        sqlCmd = Nothing
        Return iLogItemID
    End Function

    ''' <summary>
    ''' Calls SubmitChanges at once, so the row is sent right away, along with any other changes
    ''' already pending on db.
    ''' </summary>
    Public Sub LogEvent(ByVal db As ServerDataDC, ByVal Title As String, ByVal Details As String, ByVal ItemType As EventItemTypes, ByVal ItemID As Integer)
        Dim ev As New EventLog
        With ev
            .Title = Title
            .UserID = CurrentUser.UserID
            .EventDateTime = Now
            .Details = Details
            .ItemType = ItemType
            .ItemID = ItemID
            .Workstation = GetMachineName()

        End With
        db.EventLogs.InsertOnSubmit(ev)
        db.SubmitChanges()
    End Sub

End Module
End Namespace
