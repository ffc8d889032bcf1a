Imports System.Data.OleDb

Namespace BrateNo
    ''' <summary>
    ''' The details of a receipt, document or title: every entry its event log holds, newest first
    ''' (a title's from the titles event log, its action as the event; the others' from the event
    ''' log by item type and id).
    ''' </summary>
    Public Class frmDocInfo
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' A read-only grid filling the form, with one row per log entry.
        ''' </summary>
        Friend ReadOnly EventsGrid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
                                                            .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
        ''' <summary>
        ''' The type and id are kept from the constructor for LoadEvents. LoadEvents runs on Load
        ''' and, being public, can be called again to refresh.
        ''' </summary>
        Private ReadOnly _itemType As EventLogItemType
        Private ReadOnly _itemId As Integer

        ''' <summary>The item's log; item is the object shown when the caller has it (not read).</summary>
        Public Sub New(ByVal itemType As EventLogItemType, ByVal itemId As Integer, ByVal item As Object)
            _itemType = itemType
            _itemId = itemId
            Me.Text = "Details"
            Me.ClientSize = New Size(700, 350)
            Me.Controls.Add(EventsGrid)
        End Sub

        Private Sub frmDocInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            LoadEvents()
        End Sub

        ''' <summary>
        ''' Each call builds a new table and rebinds the grid, so calling it again replaces the rows
        ''' instead of adding to them.
        ''' </summary>
        Public Sub LoadEvents()
            Dim events As New DataTable
            events.Columns.Add("Date/Time", GetType(Date))
            events.Columns.Add("User", GetType(String))
            events.Columns.Add("Event", GetType(String))
            events.Columns.Add("Details", GetType(String))
            events.Columns.Add("Workstation", GetType(String))
            ' User ids are mapped to names once, up front, rather than looked up for each row.
            Dim userNames As New Dictionary(Of Integer, String)
            Using cmd As New OleDbCommand("SELECT UserID, UserName FROM Users", SharedConnection), rdr = cmd.ExecuteReader()
                While rdr.Read()
                    userNames(CInt(rdr("UserID"))) = rdr("UserName") & ""
                End While
            End Using
            ' Nothing, DBNull, or an id with no Users row gives an empty name; for example, a
            ' UserID of 7 missing from Users shows a blank User cell.
            Dim userName = Function(id As Object) If(IsDBNull(id) OrElse id Is Nothing OrElse Not userNames.ContainsKey(CInt(id)), "", userNames(CInt(id)))

            ' Titles read their log through the titles service on the SQL connection string. Every
            ' other item type reads the EventLog table on the shared OLE DB connection.
            If _itemType = EventLogItemType.Title Then
                For Each entry In New Services.TitlesService(SqlConnectionString).GetEventLogs(_itemId)
                    ' A missing EventDateTime goes in as DBNull, which the Date column accepts.
                    ' Title rows keep the order the service returns them in; no sort is applied
                    ' here.
                    events.Rows.Add(If(entry.EventDateTime, CObj(DBNull.Value)), userName(entry.UserId), entry.ActionType, entry.Details, entry.Workstation)
                Next
            Else
                ' The positional ? parameters are bound in the order they are added: type, then
                ' id. EntryID DESC fixes the order among entries that share a timestamp.
                Using cmd As New OleDbCommand("SELECT EventDateTime, UserID, Title, Details, Workstation FROM EventLog WHERE ItemType = ? AND ItemID = ? ORDER BY EventDateTime DESC, EntryID DESC", SharedConnection)
                    cmd.Parameters.AddWithValue("@ItemType", CInt(_itemType))
                    cmd.Parameters.AddWithValue("@ItemID", _itemId)
                    Using rdr = cmd.ExecuteReader()
                        While rdr.Read()
                            ' Appending "" turns DBNull text into empty strings. EventDateTime is
                            ' stored as read, DBNull included.
                            events.Rows.Add(rdr("EventDateTime"), userName(rdr("UserID")), rdr("Title") & "", rdr("Details") & "", rdr("Workstation") & "")
                        End While
                    End Using
                End Using
            End If
            EventsGrid.DataSource = events
        End Sub

    End Class
End Namespace
