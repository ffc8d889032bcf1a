' Lets the user pick a print date range, optional start and end times, a user filter and a summary
' or detail layout, then builds a printing statistics report and shows it in a preview window. On
' load a background worker fetches the user list and the saved control state, which the completion
' handler binds and restores. The Preview button saves the current state back per user, fills in
' default times, queries print records over OleDb and hands the table to the chosen report. The
' date and time fields feed both the query parameters and the criteria text printed on the report.
Imports BrateNo.Forms.Reports

Namespace BrateNo.Forms.ReportDialogs
Public Class UserPrintsReportForm

    ''' <summary>
    ''' Hold the combined date-and-time bounds of the latest query; each data fetch rewrites them
    ''' from the picker date plus the time text.
    ''' </summary>
    Private _startDate As Date
    Private _endDate As Date
    Private _formInitializationWorker As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Saves and restores the values of the controls registered with it in the worker completion
    ''' handler; its state string is stored per user under rep_state_usrprnt.
    ''' </summary>
    Private ReadOnly _css As New ControlStateSerialization()

#Region " Constructor"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Builds the criteria text from the raw picker and time text rather than the converted bounds,
    ''' so the report shows exactly what was entered. The report runs before its document is
    ''' attached to the preview, and the preview becomes an MDI child of this dialog's owner.
    ''' </summary>
    Private Sub _DoSummaryReport()
        Dim RptClass As UserPrintsSummaryReport
        Dim NewForm As frmPreview
        Dim startDate, endDate, crit As String

        startDate = PrintDateFromPicker.Date & " " & txtStartTime.Text
        endDate = PrintDateToPicker.Date & " " & txtEndTime.Text
        ' SelectedItem must be a StandardComboBoxItem, as bound from the initialization info; its
        ' DisplayText names the user filter on the report.
        crit = "Print Date Range: " & startDate & " - " & endDate & "; User: " & CType(ComboBoxUsers.SelectedItem, BrateNo.Common.POCO.Lookups.StandardComboBoxItem).DisplayText

        RptClass = New UserPrintsSummaryReport()
        NewForm = New frmPreview(Me)

        RptClass.DataSource = _GetSummaryReportData()
        RptClass.CriteriaString = crit
        RptClass.Run()
        NewForm.arView.Document = RptClass.Document
        NewForm.Text = "Printing Statistics Summary"
        NewForm.MdiParent = Me.Owner
        NewForm.Show()
    End Sub

    ''' <summary>
    ''' Same flow as the summary, differing only in report class, data query and window title.
    ''' </summary>
    Private Sub _DoDetailReport()
        Dim RptClass As UserPrintsDetailReport
        Dim NewForm As frmPreview
        Dim startDate, endDate, crit As String

        startDate = PrintDateFromPicker.Date & " " & txtStartTime.Text
        endDate = PrintDateToPicker.Date & " " & txtEndTime.Text
        crit = "Print Date Range: " & startDate & " - " & endDate & "; User: " & CType(ComboBoxUsers.SelectedItem, BrateNo.Common.POCO.Lookups.StandardComboBoxItem).DisplayText

        RptClass = New UserPrintsDetailReport()
        NewForm = New frmPreview(Me)

        RptClass.DataSource = _GetDetailReportData()
        RptClass.CriteriaString = crit
        RptClass.Run()
        NewForm.arView.Document = RptClass.Document
        NewForm.Text = "Printing Statistics Detail"
        NewForm.MdiParent = Me.Owner
        NewForm.Show()
    End Sub

    ''' <summary>
    ''' Returns one row per user name with the number of print records in the inclusive DateStamp
    ''' range. Opens its own connection from modMain.DBConStr and closes it after the adapter fills
    ''' the table.
    ''' </summary>
    Private Function _GetSummaryReportData() As DataTable
        Dim Conn As New OleDb.OleDbConnection()
        Dim Cmd As New OleDb.OleDbCommand()
        Dim DataAdapter As New OleDb.OleDbDataAdapter()
        Dim Data As New DataTable()

        Conn.ConnectionString = modMain.DBConStr
        Conn.Open()
        Cmd.Connection = Conn

        ' The picker date and time text are joined with a space and converted implicitly to Date;
        ' a start time of 12:00 AM gives the very start of that day.
        _startDate = PrintDateFromPicker.Date & " " & txtStartTime.Text
        _endDate = PrintDateToPicker.Date & " " & txtEndTime.Text

        Dim cmdText As String

        ' OleDb binds parameters by position to the ? markers, not by name, so they must be added
        ' in the order start, end, then user ID.
        Cmd.Parameters.AddWithValue("@StartDate", _startDate)
        Cmd.Parameters.AddWithValue("@EndDate", _endDate)

        ' The first combo entry applies no user filter, so every user's prints are counted; any
        ' other entry adds a UserID condition bound to the selected value.
        If ComboBoxUsers.SelectedIndex = 0 Then
            cmdText = "SELECT UserName, COUNT(UserPrintID) AS PrintCount FROM UserPrints INNER JOIN Users ON Users.UserID = UserPrints.UserID " & _
                       "WHERE DateStamp >= ? AND DateStamp <= ? GROUP BY UserName ORDER BY UserName"
        Else
            cmdText = "SELECT UserName, COUNT(UserPrintID) AS PrintCount FROM UserPrints INNER JOIN Users ON Users.UserID = UserPrints.UserID " & _
                      "WHERE DateStamp >= ? AND DateStamp <= ? " & _
                      "AND UserPrints.UserID = ? " & _
                      "GROUP BY UserName ORDER BY UserName"
            Cmd.Parameters.AddWithValue("@UserID", ComboBoxUsers.SelectedValue)
        End If

        Cmd.CommandText = cmdText

        DataAdapter.SelectCommand = Cmd
        DataAdapter.Fill(Data)

        Cmd.Dispose()
        Conn.Close()
        Conn.Dispose()

        Return Data
    End Function

    ''' <summary>
    ''' Returns every column of each print record in range plus its document number and user name,
    ''' sorted by user. The inner joins leave out prints whose user or document row has no match.
    ''' </summary>
    Private Function _GetDetailReportData() As DataTable
        Dim Conn As New OleDb.OleDbConnection()
        Dim Cmd As New OleDb.OleDbCommand()
        Dim DataAdapter As New OleDb.OleDbDataAdapter()
        Dim Data As New DataTable()

        Conn.ConnectionString = modMain.DBConStr
        Conn.Open()
        Cmd.Connection = Conn

        _startDate = PrintDateFromPicker.Date & " " & txtStartTime.Text
        _endDate = PrintDateToPicker.Date & " " & txtEndTime.Text

        Dim cmdText As String

        Cmd.Parameters.AddWithValue("@StartDate", _startDate)
        Cmd.Parameters.AddWithValue("@EndDate", _endDate)

        ' As in the summary query, index 0 means no user condition; otherwise the third positional
        ' parameter carries the selected user ID.
        If ComboBoxUsers.SelectedIndex = 0 Then
            cmdText = "SELECT UserPrints.*, Documents.DocNumber, Users.UserName FROM UserPrints INNER JOIN Users ON Users.UserID = UserPrints.UserID INNER JOIN Documents ON Documents.DocID = UserPrints.DocID " & _
                                   "WHERE DateStamp >= ? AND DateStamp <= ? ORDER BY UserName"
        Else
            cmdText = "SELECT UserPrints.*, Documents.DocNumber, Users.UserName FROM UserPrints INNER JOIN Users ON Users.UserID = UserPrints.UserID INNER JOIN Documents ON Documents.DocID = UserPrints.DocID " & _
                                  "WHERE DateStamp >= ? AND DateStamp <= ? " & _
                                  "AND UserPrints.UserID = ? " & _
                                  "ORDER BY UserName"
            Cmd.Parameters.AddWithValue("@UserID", ComboBoxUsers.SelectedValue)
        End If

        Cmd.CommandText = cmdText

        DataAdapter.SelectCommand = Cmd
        DataAdapter.Fill(Data)

        Cmd.Dispose()
        Conn.Close()
        Conn.Dispose()

        Return Data
    End Function

#End Region

#Region " Event Handlers "

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' State is saved before the date check, so even a rejected attempt keeps the latest choices
    ''' for next time. Empty times are filled so the range spans whole days: start at midnight, end
    ''' at 11:59 PM, with seconds added when the use_long_time_format option is yes.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreview.Click

        'Save the state as userdefined property
        Dim oState = _css.GetState()
        AppOptions.SetOptionByUser("rep_state_usrprnt", CurrentUser.UserID, oState, Nothing)

        If PrintDateFromPicker.Text <> "" AndAlso PrintDateToPicker.Text <> "" Then
            'Validate text contents for time fields
            If txtStartTime.Text = "" Then
                If AppOptions.GetOption("use_long_time_format") = "yes" Then
                    txtStartTime.Text = AutoFormatTime("12:00:00 AM", False)
                Else
                    txtStartTime.Text = AutoFormatTime("12:00 AM", False)
                End If
            End If

            If txtEndTime.Text = "" Then
                If AppOptions.GetOption("use_long_time_format") = "yes" Then
                    txtEndTime.Text = AutoFormatTime("11:59:59 PM", False)
                Else
                    txtEndTime.Text = AutoFormatTime("11:59 PM", False)
                End If
            End If

            ' The wait cursor covers both the query and the report run, which happen on the UI
            ' thread.
            If radSummary.Checked Then
                Me.Cursor = Cursors.WaitCursor
                _DoSummaryReport()
                Me.Cursor = Cursors.Default
            Else
                Me.Cursor = Cursors.WaitCursor

                _DoDetailReport()

                Me.Cursor = Cursors.[Default]
            End If

            ' The dialog is hidden rather than closed once a report is shown.
            Me.Hide()
        Else
            MessageBox.Show("Please enter a date range")
        End If
    End Sub


    ''' <summary>
    ''' Pressing Enter or leaving the box passes the typed time through AutoFormatTime, so the field
    ''' holds a normalized time before a query uses it.
    ''' </summary>
    Private Sub txtStartTime_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtStartTime.KeyDown
        If e.KeyCode = Keys.Return Then
            txtStartTime.Text = AutoFormatTime(txtStartTime.Text, False)
        End If
    End Sub

    Private Sub txtStartTime_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtStartTime.Leave
        txtStartTime.Text = AutoFormatTime(txtStartTime.Text, False)
    End Sub


    Private Sub txtEndTime_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtEndTime.KeyDown
        If e.KeyCode = Keys.Return Then
            txtEndTime.Text = AutoFormatTime(txtEndTime.Text, False)
        End If
    End Sub

    Private Sub txtEndTime_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtEndTime.Leave
        txtEndTime.Text = AutoFormatTime(txtEndTime.Text, False)
    End Sub

    ''' <summary>
    ''' Detaches the worker's handlers when the form closes.
    ''' </summary>
    Private Sub UserPrintsReportForm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        RemoveHandler _formInitializationWorker.DoWork, New System.ComponentModel.DoWorkEventHandler(AddressOf _formInitializationWorker_DoWork)
        RemoveHandler _formInitializationWorker.RunWorkerCompleted, New System.ComponentModel.RunWorkerCompletedEventHandler(AddressOf _formInitializationWorker_RunWorkerCompleted)
    End Sub

    ''' <summary>
    ''' The user list and saved state load off the UI thread so the form appears at once; the
    ''' worker's completion handler finishes setup.
    ''' </summary>
    Private Sub UserPrintsReportForm_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        _formInitializationWorker = New System.ComponentModel.BackgroundWorker
        AddHandler _formInitializationWorker.DoWork, AddressOf _formInitializationWorker_DoWork
        AddHandler _formInitializationWorker.RunWorkerCompleted, AddressOf _formInitializationWorker_RunWorkerCompleted
        _formInitializationWorker.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Leaving the from-date with no start time defaults it to midnight, in long or short format
    ''' per the use_long_time_format option.
    ''' </summary>
    Private Sub PrintDateFromPicker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintDateFromPicker.Leave
        If txtStartTime.Text = "" Then
            If AppOptions.GetOption("use_long_time_format") = "yes" Then
                txtStartTime.Text = AutoFormatTime("12:00:00 AM", False)
            Else
                txtStartTime.Text = AutoFormatTime("12:00 AM", False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaving the to-date with an empty end time defaults it to the last minute of the day, or
    ''' last second under the long format.
    ''' </summary>
    Private Sub PrintDateToPicker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintDateToPicker.Leave
        If txtEndTime.Text = "" Then
            If AppOptions.GetOption("use_long_time_format") = "yes" Then
                txtEndTime.Text = AutoFormatTime("11:59:59 PM", False)
            Else
                txtEndTime.Text = AutoFormatTime("11:59 PM", False)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Repeats the Leave default on LostFocus; either event fills the box only while it is still
    ''' empty.
    ''' </summary>
    Private Sub PrintDateToPicker_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintDateToPicker.LostFocus
        If txtEndTime.Text = "" Then
            If AppOptions.GetOption("use_long_time_format") = "yes" Then
                txtEndTime.Text = AutoFormatTime("11:59:59 PM", False)
            Else
                txtEndTime.Text = AutoFormatTime("11:59 PM", False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork. Controls are registered with _css before the saved state
    ''' is applied to them.
    ''' </summary>
    Private Sub _formInitializationWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        _css.AddControl(txtStartTime)
        _css.AddControl(txtEndTime)
        _css.AddControl(radSummary)
        _css.AddControl(radDetail)

        If TypeOf e.Result Is BrateNo.Common.Reports.InitializationInfo.UserPrintsReportCriteriaFormInitializationInfo Then
            Dim info = CType(e.Result, BrateNo.Common.Reports.InitializationInfo.UserPrintsReportCriteriaFormInitializationInfo)

            ComboBoxUsers.DataSource = info.UserFilters

            ' DisplayText is shown and Value becomes SelectedValue, which the queries pass as the
            ' user ID.
            ComboBoxUsers.DisplayMember = "DisplayText"
            ComboBoxUsers.ValueMember = "Value"

            If Not String.IsNullOrWhiteSpace(info.FormState) Then
                _css.SetState(info.FormState)
            End If

            ' When the saved state does not mention radSummary, such as on first use, the summary
            ' layout is selected by default.
            If Not info.FormState.Contains("radSummary") Then
                radSummary.Checked = True
            End If
        End If

        ' Focus is requested a second time if the first request is refused.
        If Not PrintDateFromPicker.Focus() Then
            PrintDateFromPicker.Focus()
        End If

    End Sub


    ''' <summary>
    ''' Runs on a worker thread and touches no controls; it loads the user filter list and saved
    ''' form state for the current user through ReportsService, which takes SqlConnectionString
    ''' rather than the OleDb string used by the report queries.
    ''' </summary>
    Private Sub _formInitializationWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Dim initInfo As BrateNo.Common.Reports.InitializationInfo.UserPrintsReportCriteriaFormInitializationInfo

        Dim service = New Services.ReportsService(SqlConnectionString)
        initInfo = service.GetUserPrintsCriteriaFormInitializationInfo(CurrentUser.UserID)
        e.Result = initInfo
    End Sub

#End Region
End Class
End Namespace
