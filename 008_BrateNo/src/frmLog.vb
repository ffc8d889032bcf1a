' Shows rows of the ConversionLog table in a grid, lets the user filter them by document number,
' section, type and action taken, and writes changed ActionTaken values back. Every query runs
' through the shared OleDb connection, with filter values passed as positional ? parameters. The
' filter combo boxes are filled with a blank entry followed by distinct column values, and
' choosing a section narrows the type list. An edit to a single action cell is queued in dtUpdate
' and saved at once by SaveLog, while a multi-row selection can be updated together from
' cboActionTaken. Both paths then refresh the action filter list.
Imports System.Data.OleDb
Imports BrateNo.Classes
Imports DevExpress.XtraReports

Namespace BrateNo
Public Class frmLog
    Dim IdDoc As Integer = 0
    Dim ActionTkn As String = String.Empty
    Dim corrct As Boolean = False
    ''' <summary>
    ''' Row count of the last LoadLogInfo result.
    ''' </summary>
    Dim iRecordCount As Integer
    ''' <summary>
    ''' Pending LogId/Action pairs. Its two columns are added in frmLog_Load, so it must exist
    ''' before any cell edit ends; SaveLog writes the pairs and then empties it.
    ''' </summary>
    Dim dtUpdate As DataTable
    Private _serverName As String
    Private _databaseName As String
    ''' <summary>
    ''' Bound as the grid's data source. LoadLogInfo clears and refills this same instance rather
    ''' than replacing it, so the grid binding stays in place.
    ''' </summary>
    Dim dtLog As New DataTable
    ''' <summary>
    ''' Set only while cboSection receives a new list, so cboSection_SelectedValueChanged can ignore
    ''' the selection change that binding causes.
    ''' </summary>
    Dim loadingSections As Boolean


    Property ServerName() As String
        Get
            Return _serverName
        End Get
        Set(ByVal Value As String)
            _serverName = Value
        End Set

    End Property

    Property DatabaseName() As String
        Get
            Return _databaseName
        End Get
        Set(ByVal Value As String)
            _databaseName = Value
        End Set

    End Property

    ''' <summary>
    ''' Builds a WHERE clause from whichever of the four filter controls are non-empty, joining the
    ''' first with WHERE and later ones with AND. OleDb binds ? placeholders by position, so each
    ''' parameter is added in the same order as its clause and the parameter names play no part.
    ''' Example: doc 123 and section A give " WHERE DocNumber = ? AND ConversionSection = ?" with
    ''' parameters 123 then A. With no filters, wh stays empty and the whole table is returned.
    ''' </summary>
    Public Sub LoadLogInfo()
        Dim cmd As New OleDbCommand
        Dim da As New OleDbDataAdapter
        cmd.Connection = SharedConnection
        Dim wh As String = String.Empty
        Dim iDocNumber As String = txtDoc.Text
        Dim sSection As String = cboSection.Text
        Dim sErrorType As String = cboError.Text
        Dim sActionTaken As String = cboAction.Text
        Dim lstWher As New List(Of String)
        Dim bl As Boolean = True
        Dim strWh As String = String.Empty
        dtLog.Clear()
        If Not String.IsNullOrEmpty(sSection) _
            Or Not String.IsNullOrEmpty(sErrorType) _
            Or Not String.IsNullOrEmpty(sActionTaken) _
            Or Not String.IsNullOrEmpty(iDocNumber) Then
            If Not String.IsNullOrEmpty(iDocNumber) Then
                lstWher.Add("DocNumber = ?")
                cmd.Parameters.AddWithValue("@DocNumber", iDocNumber)
            End If
            If Not String.IsNullOrEmpty(sSection) Then
                lstWher.Add("ConversionSection = ?")
                cmd.Parameters.AddWithValue("@ConversionSection", sSection)
            End If
            If Not String.IsNullOrEmpty(sErrorType) Then
                lstWher.Add("Type = ?")
                cmd.Parameters.AddWithValue("@Type", sErrorType)
            End If
            If Not String.IsNullOrEmpty(sActionTaken) Then
                lstWher.Add("ActionTaken = ?")
                cmd.Parameters.AddWithValue("@ActionTaken", sActionTaken)
            End If
            Dim str As String = String.Empty
            For Each s As String In lstWher
                If bl Then
                    str = " WHERE "
                    bl = False
                Else
                    str = " AND "

                End If
                wh &= str & s
            Next


        End If

        Dim strSQL As String = "SELECT * FROM ConversionLog" & wh
        cmd.CommandText = strSQL
        da.SelectCommand = cmd
        ' Fill opens the connection itself if it is closed; the Close afterwards leaves it closed
        ' for the next caller.
        da.Fill(dtLog)
        gridLog.DataSource = dtLog
        iRecordCount = dtLog.Rows.Count
        cmd.Dispose()
        SharedConnection.Close()

    End Sub

    ''' <summary>
    ''' Rebuilds cboSection from the distinct sections in the log, with a blank first entry that
    ''' stands for no section filter.
    ''' </summary>
    Public Sub LoadSectionsFilter()
        Dim cmd As New OleDbCommand
        Dim da As New OleDbDataAdapter
        cmd.Connection = SharedConnection
        Dim lstSection As New List(Of String)
        Dim dt As New DataTable
        Dim strSQL As String = "SELECT DISTINCT ConversionSection FROM ConversionLog"
        cmd.CommandText = strSQL
        da.SelectCommand = cmd
        da.Fill(dt)
        lstSection.Add("")
        For Each dr In dt.Rows
            lstSection.Add(dr("ConversionSection"))
        Next
        ' The new list selects its blank entry, which would reload the sections again.
        loadingSections = True
        cboSection.DataSource = lstSection
        loadingSections = False

    End Sub


    ''' <summary>
    ''' Fills cboError with the distinct types other than 'Record Balancing'. When a section is
    ''' chosen, it is appended as a second condition with one positional parameter, so the list
    ''' shows only that section's types.
    ''' </summary>
    Public Sub LoadTypesFilter()
        Dim cmd As New OleDbCommand
        Dim da As New OleDbDataAdapter
        cmd.Connection = SharedConnection
        Dim lstTypes As New List(Of String)
        Dim dt As New DataTable
        Dim strSQL As String
        Dim wh As String = String.Empty
        If Not String.IsNullOrWhiteSpace(cboSection.Text) Then
            wh = " AND ConversionSection = ?"
            cmd.Parameters.AddWithValue("@ConversionSection", cboSection.Text)
        End If
        strSQL = "SELECT DISTINCT Type FROM ConversionLog WHERE Type <> 'Record Balancing'" & wh
        cmd.CommandText = strSQL
        da.SelectCommand = cmd
        da.Fill(dt)
        lstTypes.Add("")
        For Each dr In dt.Rows
            lstTypes.Add(dr("Type"))
        Next

        cboError.DataSource = lstTypes
    End Sub

    ''' <summary>
    ''' Fills cboAction with a blank entry and the distinct ActionTaken values currently stored; it
    ''' is re-run after saves so newly written values appear.
    ''' </summary>
    Public Sub LoadActionsFilter()
        Dim cmd As New OleDbCommand
        Dim da As New OleDbDataAdapter
        cmd.Connection = SharedConnection
        Dim lstActions As New List(Of String)
        Dim dt As New DataTable
        Dim strSQL As String = "SELECT DISTINCT ActionTaken FROM ConversionLog"
        cmd.CommandText = strSQL
        da.SelectCommand = cmd
        da.Fill(dt)
        lstActions.Add("")
        For Each dr In dt.Rows
            lstActions.Add(dr("ActionTaken"))
        Next
        cboAction.DataSource = lstActions
    End Sub


    ''' <summary>
    ''' Does the work of the three filter loaders in one pass over a single command and adapter.
    ''' Unlike LoadTypesFilter, its type query keeps 'Record Balancing' and uses WHERE rather than
    ''' AND for the section.
    ''' </summary>
    Public Sub LoadFilters()
        Dim cmd As New OleDbCommand
        Dim da As New OleDbDataAdapter
        cmd.Connection = SharedConnection
        'Sections
        Dim dt As New DataTable
        Dim lstSection As New List(Of String)
        Dim strSQL As String
        strSQL = "SELECT DISTINCT ConversionSection FROM ConversionLog"
        cmd.CommandText = strSQL
        da.SelectCommand = cmd
        da.Fill(dt)
        lstSection.Add("")
        For Each dr In dt.Rows
            lstSection.Add(dr("ConversionSection"))
        Next
        cboSection.DataSource = lstSection
        'Types
        dt = New DataTable
        Dim lstTypes As New List(Of String)
        Dim wh As String = String.Empty
        If Not String.IsNullOrWhiteSpace(cboSection.Text) Then
            wh = " WHERE ConversionSection = ?"
            cmd.Parameters.AddWithValue("@ConversionSection", cboSection.Text)
        End If
        strSQL = "SELECT DISTINCT Type FROM ConversionLog" & wh
        cmd.CommandText = strSQL
        da.SelectCommand = cmd
        da.Fill(dt)

        lstTypes.Add("")
        For Each dr In dt.Rows
            lstTypes.Add(dr("Type"))
        Next
        cboError.DataSource = lstTypes

        'Actions
        dt = New DataTable
        Dim lstActions As New List(Of String)
        strSQL = "SELECT DISTINCT ActionTaken FROM ConversionLog"
        ' The command is shared across the three queries, so a section parameter left from the
        ' type query must be removed before the action query, which has no placeholder.
        cmd.Parameters.Clear()
        cmd.CommandText = strSQL
        da.SelectCommand = cmd
        da.Fill(dt)
        lstActions.Add("")
        For Each dr In dt.Rows
            lstActions.Add(dr("ActionTaken"))
        Next
        cboAction.DataSource = lstActions
    End Sub


    ''' <summary>
    ''' Fixed choices for cboActionTaken, blank first; unlike cboAction, they do not come from the
    ''' database.
    ''' </summary>
    Public Sub LoadActions()
        Dim lstActions As New List(Of String)
        lstActions.Add("")
        lstActions.Add("New")
        lstActions.Add("Fixed")
        lstActions.Add("No Action")
        cboActionTaken.DataSource = lstActions
    End Sub

    ''' <summary>
    ''' Writes each queued pair as one UPDATE and clears the parameter list per row, so only the
    ''' current action is bound; the LogId is placed directly in the SQL text. Concatenating with an
    ''' empty string turns a DBNull into "", and Val("") gives 0. The queue is emptied afterwards so
    ''' that rows are not written twice.
    ''' </summary>
    Public Sub SaveLog()
        Dim cmd As New OleDbCommand
        cmd.Connection = SharedConnection
        Dim num As Integer = 0
        If dtUpdate.Rows.Count > 0 Then
            For Each odrUp In dtUpdate.Rows
                Dim action As String = odrUp("Action") & ""
                Dim id As Integer = Val(odrUp("LogId") & "")
                Dim strupdate As String = "UPDATE ConversionLog SET ActionTaken = ? WHERE LogId = " & id
                cmd.CommandText = strupdate
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ActionTaken", action)
                cmd.ExecuteNonQuery()

            Next
        End If

        dtUpdate.Clear()
        cmd.Dispose()
    End Sub



    ''' <summary>
    ''' Loads the grid before the filter lists, then creates dtUpdate. btnOK is enabled only when
    ''' HasRecordBalancing finds a 'Record Balancing' row.
    ''' </summary>
    Private Sub frmLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadLogInfo()
        LoadSectionsFilter()
        LoadTypesFilter()
        LoadActionsFilter()
        btnUpdate.Enabled = False
        cboActionTaken.Enabled = False
        dtUpdate = New DataTable
        ' LogId is typed Int32, while Action takes the default String column type.
        dtUpdate.Columns.Add("LogId", System.Type.GetType("System.Int32"))
        dtUpdate.Columns.Add("Action")
        btnOK.Enabled = HasRecordBalancing(SharedConnection)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim countForm As New frmBalanceReport
        countForm.Show()
    End Sub

    Private Sub gridLog_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridLog.CellClick

    End Sub
    ''' <summary>
    ''' Reads the LogId from cell 12 and the edited action from cell 4 of the current row, queues
    ''' them and saves at once, so each finished edit becomes one UPDATE.
    ''' </summary>
    Private Sub gridLog_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles gridLog.CellEndEdit
        Dim logId As Integer = gridLog.CurrentRow.Cells(12).Value
        Dim act As String = gridLog.CurrentRow.Cells(4).Value
        Dim odrU As DataRow = dtUpdate.NewRow
        odrU("LogId") = logId
        odrU("Action") = act
        dtUpdate.Rows.Add(odrU)
        SaveLog()
        LoadActionsFilter()

    End Sub

    Private Sub gridLog_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles gridLog.CellEnter
        ShowFieldData()
    End Sub

    Private Sub gridLog_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles gridLog.CellValueChanged


    End Sub

    Private Sub gridLog_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles gridLog.ColumnHeaderMouseClick

    End Sub

    ''' <summary>
    ''' Cell 11 holds the document id. A single selected row is preferred; otherwise the current row
    ''' is used. An id of 0 or less shows a message instead of opening anything.
    ''' </summary>
    Private Sub gridLog_DoubleClick(sender As Object, e As EventArgs) Handles gridLog.DoubleClick
        Dim DocId As Integer = 0
        If gridLog.SelectedRows.Count = 1 Then
            DocId = gridLog.SelectedRows(0).Cells(11).Value
        Else
            DocId = gridLog.CurrentRow.Cells(11).Value
        End If
        If DocId > 0 Then
            FormOpenAndClose.OpenDocument(DocId, EnumsAndStructs.DocOpenSource.Grid, Nothing, False)
        Else
            MessageBox.Show("There is no record in MelriBex for the selected document")
        End If

    End Sub

    Private Sub gridLog_Leave(sender As Object, e As EventArgs) Handles gridLog.Leave

    End Sub

    Private Sub gridLog_LostFocus(sender As Object, e As EventArgs) Handles gridLog.LostFocus

    End Sub

    Private Sub gridLog_MouseClick(sender As Object, e As MouseEventArgs) Handles gridLog.MouseClick
        ShowFieldData()
    End Sub

    Private Sub gridLog_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles gridLog.RowEnter

    End Sub

    Private Sub gridLog_RowLeave(sender As Object, e As DataGridViewCellEventArgs) Handles gridLog.RowLeave

    End Sub

    ''' <summary>
    ''' Draws a 1-based row number in the row header, right-aligned and vertically centred: RowIndex
    ''' 0 shows "1". The font and format are disposed after each row is painted.
    ''' </summary>
    Private Sub gridLog_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles gridLog.RowPostPaint
        Dim grid As DataGridView = DirectCast(sender, DataGridView)
        Dim rowIndex As String = (e.RowIndex + 1).ToString
        Using font As New Font("Tahoma", 8, FontStyle.Regular, GraphicsUnit.Point, 0), centerFormat As New StringFormat()
        centerFormat.Alignment = StringAlignment.Far
        centerFormat.LineAlignment = StringAlignment.Center
        Dim rec As New Rectangle(e.RowBounds.Left, e.RowBounds.Top, grid.RowHeadersWidth, e.RowBounds.Height)
        e.Graphics.DrawString(rowIndex, font, SystemBrushes.ControlText, rec, centerFormat)
        End Using
    End Sub

    Private Sub gridLog_SelectionChanged(sender As Object, e As EventArgs) Handles gridLog.SelectionChanged
        ShowFieldData()
    End Sub

    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        LoadLogInfo()
    End Sub


    ''' <summary>
    ''' Copies the current row's comment (cell 3), original and new values (cells 7 and 8),
    ''' exception (cell 9) and detail (cell 10) into the text boxes. Appending "" maps Nothing or
    ''' DBNull to an empty string. Cell enter, mouse click and selection change all call it, so it
    ''' must tolerate a missing row.
    ''' </summary>
    Sub ShowFieldData()
        If gridLog.CurrentRow Is Nothing Then Exit Sub
        ' Mono's grid enters a row's cell while binding it, before the row has its values.
        Dim Comment As String = gridLog.CurrentRow.Cells(3).Value & ""
        Dim OriginalValue As String = gridLog.CurrentRow.Cells(7).Value & ""
        Dim NewValue As String = gridLog.CurrentRow.Cells(8).Value & ""
        Dim EValue As String = gridLog.CurrentRow.Cells(9).Value & ""
        Dim iValue As String = gridLog.CurrentRow.Cells(10).Value & ""
        Dim Row As Integer = gridLog.CurrentCellAddress.Y + 1
        txtComment.Text = Comment
        txtOriginalValue.Text = OriginalValue
        txtNewValue.Text = NewValue
        txtException.Text = EValue
        txtDetail.Text = iValue
        ' Shows the total row count of the result, not the position of the current row.
        lblRow.Text = dtLog.Rows.Count & " rows"
    End Sub


    ''' <summary>
    ''' Checking the box enables the bulk update controls and refills their fixed list; unchecking
    ''' it also blanks the chosen action.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles chkUpdateAction.CheckedChanged
        If chkUpdateAction.Checked Then
            cboActionTaken.Enabled = True
            btnUpdate.Enabled = True
            LoadActions()
        Else
            cboActionTaken.Text = String.Empty
            cboActionTaken.Enabled = False
            btnUpdate.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Collects LogIds from cell 12 only when more than one row is selected; with one row or none,
    ''' no UPDATE runs and the grid is not reloaded. After writing, the grid is reloaded and the
    ''' bulk update controls are reset.
    ''' </summary>
    Sub UpdateActionTaken()
        Dim rows As New List(Of Integer)
        If gridLog.SelectedRows.Count > 1 Then
            For Each r In gridLog.SelectedRows
                Dim rw As Integer = r.Cells(12).Value
                rows.Add(rw)
            Next

        End If

        Dim cmd As New OleDbCommand
        cmd.Connection = SharedConnection
        Dim sql As String
        Dim actTkn As String = cboActionTaken.Text
        If rows.Count > 0 Then
            For Each id In rows
                sql = "UPDATE ConversionLog SET ActionTaken = ? WHERE LogID = " & id
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ActionTaken", actTkn)
                cmd.ExecuteNonQuery()
            Next

            LoadLogInfo()
            chkUpdateAction.Checked = False
            cboActionTaken.Text = ""
            btnUpdate.Enabled = False
        End If

        cmd.Dispose()
        ' Runs in both cases so that the action filter shows any value just written.
        LoadActionsFilter()
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        UpdateActionTaken()
    End Sub

    ''' <summary>
    ''' Choosing a section only narrows the type list, while choosing the blank entry rebuilds all
    ''' three filter lists.
    ''' </summary>
    Private Sub cboSection_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboSection.SelectedValueChanged
        If loadingSections Then Exit Sub
        If Not String.IsNullOrWhiteSpace(cboSection.Text) Then
            LoadTypesFilter()
        Else
            LoadSectionsFilter()
            LoadTypesFilter()
            LoadActionsFilter()
        End If
    End Sub

    ''' <summary>
    ''' ExecuteScalar returns the first LogId found, or Nothing when there is none. Appending "" and
    ''' applying Val turn Nothing or DBNull into 0, so the result is True only for a positive id.
    ''' </summary>
    Function HasRecordBalancing(con As OleDbConnection) As Boolean
        Dim bl As Boolean = False
        Dim cmd As New OleDbCommand
        cmd.Connection = con
        Dim sql As String = "SELECT LogId FROM ConversionLog WHERE Type = 'Record Balancing'"
        cmd.CommandText = sql
        Dim id As Integer = Val(cmd.ExecuteScalar & "")
        bl = id > 0
        cmd.Dispose()
        Return bl
    End Function

End Class

End Namespace
