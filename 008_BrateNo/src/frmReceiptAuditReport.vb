' Builds and previews a receipt audit log report from the event log tables through OleDb. When the
' form loads, user accounts fill both the combo box and a collection keyed by the same display
' text, so a chosen entry can be turned back into a user ID. The preview button validates the
' criteria, locks the controls and calls DoReport. DoReport takes its data set from GetReportData,
' which also sets bData and the criteria caption that the report prints. Activation clears the
' caption and unlocks the form, so each run starts from a fresh criteria string.
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace BrateNo
Public Class frmReceiptAuditReport
    ''' <summary>
    ''' Human-readable summary of the filters used. GetReportData rebuilds it, and it is emptied
    ''' each time the form is activated.
    ''' </summary>
    Dim sCriteria As String
    ''' <summary>
    ''' GetReportData sets this when the main query returns at least one row, and DoReport reads it
    ''' to choose between showing the preview and the no-records message.
    ''' </summary>
    Dim bData As Boolean
    ''' <summary>
    ''' User pairs keyed by their "UserName [FullName]" text, which is also what the combo shows, so
    ''' the selected text finds its UserID.
    ''' </summary>
    Dim colUsers As New Collection
    ''' <summary>
    ''' Normalises whatever was typed into the date box through AutoFormatDate when focus leaves.
    ''' </summary>
    Private Sub txtDateStart_Leave(sender As Object, e As System.EventArgs)
        StartDatePicker.Text = AutoFormatDate(StartDatePicker.Text)
    End Sub

    Private Sub txtDateEnd_LostFocus(sender As Object, e As System.EventArgs)
        EndDatePicker.Text = AutoFormatDate(EndDatePicker.Text)
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Sub LoadUsers()
        Dim olecmd As New OleDbCommand
        Dim oleConn As New OleDbConnection
        Dim oleRs As OleDbDataReader
        Dim dtReceiptDate As DateTime
        Dim nvUser As NameValuePair

        oleConn.ConnectionString = DBConStr
        oleConn.Open()

        olecmd.Connection = oleConn
        '
        ' Load users
        '
        olecmd.CommandText = "SELECT * FROM Users ORDER BY UserName"
        oleRs = olecmd.ExecuteReader
        ' A blank first entry lets the report run without a user filter.
        cboUsers.Items.Add("")
        Do While oleRs.Read
            ' Collection.Add raises an error on a key that is already present, so two users with
            ' the same name and full name would stop the load here.
            colUsers.Add(New NameValuePair(oleRs("UserName") & " [" & oleRs("FullName") & "]", oleRs("UserID")), oleRs("UserName") & " [" & oleRs("FullName") & "]")
            cboUsers.Items.Add(New NameValuePair(oleRs("UserName") & " [" & oleRs("FullName") & "]", oleRs("UserID") & ""))

        Loop
        oleRs.Close()
        ' Display and value members map to the Name and Value properties of NameValuePair.
        cboUsers.DisplayMember = "Name"
        cboUsers.ValueMember = "Value"

        oleConn.Close()
        oleConn.Dispose()

    End Sub
    Private Sub frmReceiptAuditReport_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        SetFormLockState(False)
        sCriteria = ""
    End Sub

    Private Sub frmReceiptAuditReport_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LoadUsers()

    End Sub

    Private Function DoReport(Preview As Boolean) As Boolean
        Dim rpt As New rptReceiptAuditLog
        Dim prevw As frmPreview
        Dim bReportExists As Boolean

        ' Cleared first so a value left from an earlier run cannot make an empty result look like
        ' data.
        bData = False ' reset data flag

        rpt.DataSource = GetReportData()
        rpt.DataMember = "EventLogs"
        'set criteria string
        rpt.CriteriaString = sCriteria
        ' Pass the parameter values
        rpt.DoShading = RadShade.Checked

        If bData = True Then
            prevw = New frmPreview(Me)
            rpt.Run()
            Application.DoEvents()

            ' The report runs before its document is handed to the preview viewer. The preview is
            ' parented to this form's owner, and the True result lets the caller hide this form.
            prevw.arView.Document = rpt.Document
            prevw.Text = "Receipt Audit Log"
            prevw.MdiParent = Owner
            prevw.Show()
            Return True
        Else
            ' Nothing is shown, so the report object is disposed here, and False tells the caller
            ' to unlock the form.
            rpt.Dispose()
            MessageBox.Show("No records found")
            Return False
        End If

    End Function

    Public Function GetReportData() As DataSet
        Dim oleconn As New OleDbConnection
        Dim olecmd As New OleDbCommand
        Dim da As New OleDbDataAdapter
        Dim dr As OleDbDataReader
        Dim ds As New DataSet
        Dim dt As DataTable
        Dim StartDate As DateTime
        Dim EndDate As DateTime
        Dim nvUser As NameValuePair
        Dim row As DataRow
        Dim queryString As String
        Dim cWhere As String = ""
        Dim sDocStart As String
        Dim sDocEnd As String
        Dim sDoc As String
        Dim EntryID As String = ""
        Dim EntryStr As String = ""
        Dim DocStr As String = ""
        Dim sKey As String
        Dim sEntryIDs As New Collection
        Dim iDocID As Integer
        Dim strCriteria As String
        Dim strTemplate As String
        Dim strDocNum As String
        Dim strReceiptDetail As String
        Dim strDocDetail As String
        Dim iFieldID As Integer
        Dim DetailRows() As DataRow
        Dim DetailRow As DataRow
        Dim strFieldName As String
        Dim strOldValue As String
        Dim strNewValue As String

        ' Either date alone turns on the date filter: a missing start falls back to 1/1/1700 and a
        ' missing end falls back to today.
        If IsDate(StartDatePicker.Text) Or IsDate(EndDatePicker.Text) Then
            If IsDate(StartDatePicker.Text) Then
                StartDate = DateValue(StartDatePicker.Text)
            Else
                StartDate = DateValue("1/1/1700")
            End If
            If IsDate(EndDatePicker.Text) Then
                EndDate = DateValue(EndDatePicker.Text)
            Else
                EndDate = Now.Date
            End If

            sCriteria = "By Change Date: " & StartDate.ToShortDateString & " - " & EndDate.ToShortDateString

            ' One day is added and compared with < so that events at any time on the end day
            ' count; an end of 3/5 gives EventDateTime < 3/6 at midnight.
            EndDate = DateAdd(DateInterval.Day, 1, EndDate)
            ' Each clause starts with AND because it is appended after the fixed title condition.
            ' The dates sit inside <DT> markers, and the full query passes through SQLCompat
            ' before it runs.
            cWhere = "AND EventLog.EventDateTime >= <DT>" & StartDate.ToString & "</DT> AND EventLog.EventDateTime < <DT>" & EndDate.ToString & "</DT> "

        End If


        If Not txtDocStart.Text = "" Then
            sDocStart = txtDocStart.Text
            If Not txtDocEnd.Text = "" Then
                sDocEnd = txtDocEnd.Text
            Else
                ' A blank end number means a single receipt number: a start of 1050 gives the
                ' range 1050 - 1050.
                sDocEnd = sDocStart
            End If
            If sCriteria = "" Then
                sCriteria = "By Number: " & sDocStart & " - " & sDocEnd
            Else
                sCriteria = sCriteria & "; By Number: " & sDocStart & " - " & sDocEnd
            End If
            ' Receipt numbers are compared as quoted text with single quotes doubled, so ordering
            ' is by character; for example, '100' comes before '99'.
            cWhere = cWhere & "AND Receipts.ReceiptNumber >= '" & sDocStart.Replace("'", "''") & "' AND Receipts.ReceiptNumber <= '" & sDocEnd.Replace("'", "''") & "' "
        End If
        Dim sUser As String = cboUsers.Text
        If Not cboUsers.Text = "" Then
            ' The combo text is used as the collection key, matching the key built in LoadUsers.
            nvUser = colUsers(sUser)

            cWhere = cWhere & "AND LogUsers.UserID = " & nvUser.Value & " "
            If sCriteria = "" Then
                sCriteria = "User: " & nvUser.Name
            Else
                sCriteria = sCriteria & "; User: " & nvUser.Name
            End If
        End If


        ' Only event log rows of ItemType 3 with one of the listed titles are returned. Each is
        ' joined to its receipt, the receipt's user and the user who logged the event, oldest
        ' first.
        dt = New DataTable
        'append voids
        queryString = "SELECT Receipts.ReceiptNumber, Receipts.ReceiptDateTime, ReceiptUsers.UserName AS RecUser, Receipts.CreateDateTime, " _
        & "Receipts.Memo, EventLog.EntryID, EventLog.EventDateTime, LogUsers.UserName AS LogUser, EventLog.Title, EventLog.Details " _
        & "FROM EventLog INNER JOIN Receipts ON EventLog.ItemID = Receipts.ReceiptID " _
        & "INNER JOIN Users AS ReceiptUsers ON Receipts.UserID = ReceiptUsers.UserID " _
        & "INNER JOIN Users AS LogUsers ON EventLog.UserID = LogUsers.UserID " _
        & "WHERE (EventLog.Title = 'Receipt Voided' OR EventLog.Title = 'Receipt Changed' OR EventLog.Title = 'Receipt Modified' " _
        & "OR EventLog.Title = 'Modified' OR EventLog.Title = 'Item Removed' OR EventLog.Title = 'Item Added' OR EventLog.Title = 'POA Voided') " _
        & cWhere _
        & "AND EventLog.ItemType = 3 ORDER BY EventLog.EventDateTime"


        oleconn.ConnectionString = DBConStr
        oleconn.Open()
        olecmd.Connection = oleconn
        olecmd.CommandText = SQLCompat(queryString)
        Debug.WriteLine(SQLCompat(queryString))
        da.SelectCommand = olecmd
        da.Fill(dt)
        If dt.Rows.Count > 0 Then
            bData = True
        End If
        Application.DoEvents()
        For Each row In dt.Rows

            ' Each EntryID is gathered for the detail query that follows.
            sEntryIDs.Add(row("EntryID"))


        Next

        dt.TableName = "EventLogs"

        ds.Tables.Add(dt)
        'add detail records
        For Each sKey In sEntryIDs
            EntryID = sKey
            If EntryStr = "" Then
                EntryStr = EntryStr & EntryID
            Else
                EntryStr = EntryStr & ", " & EntryID
            End If
        Next
        ' The detail query runs only when there were log rows, so EntryStr is never empty inside
        ' IN().
        If bData = True Then
            dt = New DataTable
            queryString = "SELECT EventLogReceiptDetails.EntryID, EventLogFields.Name, EventLogFields.Template, EventLogReceiptDetails.OldValue, EventLogReceiptDetails.NewValue, ReceiptItems.DocID, ReceiptItems.Description " _
            & "FROM EventLogReceiptDetails INNER JOIN EventLogFields ON EventLogReceiptDetails.FieldID = EventLogFields.FieldID " _
            & "LEFT JOIN ReceiptItems ON EventLogReceiptDetails.ReceiptItemID = ReceiptItems.ReceiptItemID " _
            & "WHERE EventlogReceiptDetails.EntryID IN(" & EntryStr & ")"

            olecmd.Connection = oleconn
            olecmd.CommandText = SQLCompat(queryString)
            Debug.WriteLine(SQLCompat(queryString))
            da.SelectCommand = olecmd
            da.Fill(dt)
            ' Details is a computed column filled below, not read from the database.
            dt.Columns.Add("Details")
            For Each row In dt.Rows
                strFieldName = row("Name") & ""
                strOldValue = row("OldValue") & ""
                strNewValue = row("NewValue") & ""
                ' A null DocID becomes an empty string, which Val turns into 0.
                iDocID = Val(row("DocID") & "")
                strDocNum = GetDocNum(iDocID)
                strTemplate = row("Template") & ""

                ' Only items described as Document with a DocID above zero get the document
                ' suffix.
                If row("Description") & "" = "Document" And iDocID > 0 Then
                    strDocDetail = " for Document " & strDocNum
                Else
                    strDocDetail = ""
                End If
                strTemplate = strTemplate.Replace("[old]", strOldValue)
                strTemplate = strTemplate.Replace("[new]", strNewValue)
                ' Example: the template "Price changed from [old] to [new]" with 5 and 7 gives
                ' "Price changed from 5 to 7", followed by " for Document " and the number when
                ' the suffix applies.
                row("Details") = strTemplate.Replace("[old]", strOldValue).Replace("[new]", strNewValue) & strDocDetail
            Next

            dt.TableName = "EventDetails"

            ds.Tables.Add(dt)

            ' Links each log row to its detail rows by EntryID. Every detail EntryID came from the
            ' IN list, so each one has a parent row in EventLogs.
            ds.Relations.Add("ReceiptEventDetails", ds.Tables("EventLogs").Columns("EntryID"), ds.Tables("EventDetails").Columns("EntryID"))
        End If

        olecmd.Dispose()
        oleconn.Close()
        oleconn.Dispose()

        Return ds
    End Function

    Private Sub btnPreview_Click(sender As Object, e As System.EventArgs) Handles btnPreview.Click
        If Not IsValid() Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' Locking before the report runs keeps the criteria and buttons out of use while the query
        ' and rendering are underway.
        SetFormLockState(True)
        ' Mono raises no Activated when the message box closes: with no records the window unlocks as Activated does.
        If DoReport(True) Then Me.Hide() Else frmReceiptAuditReport_Activated(Me, EventArgs.Empty) ' preview
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    Private Function IsValid() As Boolean

        IsValid = False

        ' At least one of a start date, an end date or either document number must be given.
        If StartDatePicker.Date Is Nothing And EndDatePicker.Date Is Nothing And txtDocStart.Text.Trim = "" And txtDocEnd.Text.Trim = "" Then
            MessageBox.Show("You must enter either a date range or a document range for the report.", "Missing Criteria", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        End If

        ' An end date without a start date is rejected, while a start date alone is allowed and
        ' runs to today.
        If StartDatePicker.Text = "" And EndDatePicker.Text <> "" Then
            MessageBox.Show("You must enter a starting date for the date range.", "Missing Criteria", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Function
        End If

        ' Document numbers must be both filled or both empty; a start of 1050 with a blank end
        ' fails here.
        If (txtDocStart.Text.Trim = "" Or txtDocEnd.Text.Trim = "") And txtDocStart.Text.Trim & txtDocEnd.Text.Trim <> "" Then
            MessageBox.Show("You must enter a starting and ending value for document range.", "Missing Criteria", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Function
        End If

        IsValid = True

    End Function

    Public Sub SetFormLockState(ByVal Locked As Boolean)
        Dim bFlag As Boolean

        ' Controls are enabled exactly when the form is not locked.
        bFlag = Not (Locked)

        gbDateRange.Enabled = bFlag
        gbNumberRange.Enabled = bFlag
        gbFilter.Enabled = bFlag
        gbRecordSep.Enabled = bFlag
        btnPreview.Enabled = bFlag
        btnCancel.Enabled = bFlag

        ' DoEvents lets the new enabled state repaint before long work begins.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Opens its own connection for each call and looks up one document number by DocID.
    ''' GetReportData calls it once per detail row.
    ''' </summary>
    Public Function GetDocNum(DocID As Integer) As String
        Dim oleconn As New OleDbConnection
        Dim olecmd As New OleDbCommand

        Dim queryString As String
        Dim strDocNum As String

            With oleconn
                .ConnectionString = DBConStr
                .Open()
            End With

            olecmd.Connection = oleconn

        queryString = "SELECT DocNumber FROM Documents WHERE DocID = " & DocID

        olecmd.CommandText = queryString

        ' Appending an empty string turns a missing row or a null DocNumber into an empty string
        ' instead of Nothing.
        strDocNum = olecmd.ExecuteScalar & ""

        olecmd.Dispose()
        oleconn.Dispose()
        oleconn.Close()
        Return strDocNum

    End Function
    Private Sub txtDocStart_Leave(sender As Object, e As EventArgs) Handles txtDocStart.Leave
    End Sub

    Private Sub txtDocEnd_LostFocus(sender As Object, e As EventArgs) Handles txtDocEnd.LostFocus
    End Sub

End Class
End Namespace
