' Lets the user pick one day and shows the documents recorded on that day, with their instruments,
' in a report preview window. The preview button checks the date, locks the form and calls
' DoReport, which calls GetReportData. GetReportData queries the database into a DataTable and
' sets two fields, sCriteria and bTimeCheck, that DoReport reads afterwards, so the query must run
' before they are used. When rows come back, the report is run and its document is shown in a
' preview form parented to this form's owner.
Imports System.Data.OleDb
Namespace BrateNo
Public Class frmTimeCheckReport
    ''' <summary>
    ''' Caption text for the report, built by GetReportData from the chosen date.
    ''' </summary>
    Private sCriteria As String
    ''' <summary>
    ''' Set to True by GetReportData when the query returns rows; DoReport uses it to decide between
    ''' showing the report and showing a message.
    ''' </summary>
    Private bTimeCheck As Boolean

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmTimeCheckReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.RecordDateStart.DateTextBox.SelectAll()
    End Sub

    Public Function GetReportData() As DataTable
        Dim dbCon As New OleDbConnection
        Dim dbCom As New OleDbCommand
        Dim daAdapter As New OleDbDataAdapter
        Dim dSet As DataSet
        Dim tData As New DataTable
        Dim trRow As DataRow
        Dim SQL As String = ""
        Dim TimeStamp As Date
        Dim TimeCheckDate As Date

        dSet = New DataSet

        With dbCon
            'set the connection string from the application's main module
            .ConnectionString = DBConStr
            'open the connection
            .Open()
        End With

        ' If the text is not a date, TimeCheckDate keeps its default value.
        If IsDate(Me.RecordDateStart.Text) Then
            TimeCheckDate = DateValue(Me.RecordDateStart.Text)
        End If

        ' A day at midnight gives a range end one second before the next midnight, 23:59:59 of the
        ' same day, so every record time on that day falls within the range.
        TimeStamp = DateAdd(DateInterval.Day, 1, TimeCheckDate)
        TimeStamp = DateAdd(DateInterval.Second, -1, TimeStamp)

        sCriteria = "Date: " & TimeCheckDate.ToShortDateString

        ' The two date values go into the text between <DT> markers, and the whole statement then
        ' passes through SQLCompat before it runs.
        SQL = "SELECT Documents.DocNumber, Documents.RecordDateTime, Instruments.Name as Instrument FROM Documents " _
        & "INNER JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID " _
        & "INNER JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID " _
        & "WHERE Documents.RecordDateTime >= <DT> " & TimeCheckDate.ToString & "</DT>" _
        & " AND Documents.RecordDateTime <= <DT> " & TimeStamp.ToString & "</DT>" _
        & " ORDER BY Documents.DocNumber, Documents.RecordDateTime"

        With dbCom
            .Connection = dbCon
            .CommandText = SQLCompat(SQL)
        End With
        daAdapter.SelectCommand = dbCom

        daAdapter.Fill(tData)

        If tData.Rows.Count > 0 Then
            bTimeCheck = True
        End If

        'let other events process (like paint functions) to redraw form
        Application.DoEvents()

        'dispose of unused objects
        dbCom.Dispose()
        dbCon.Close()
        dbCon.Dispose()
        'Return the datatable
        Return tData
    End Function

    Public Sub DoReport(ByVal Preview As Boolean)
        Dim rptTimeCheckList As New rptTimeCheck
        Dim vwPreview As New frmPreview


        rptTimeCheckList.DataSource = GetReportData()

        rptTimeCheckList.CriteriaString = sCriteria
        If bTimeCheck Then
            rptTimeCheckList.Run()
            Application.DoEvents()
            vwPreview.arView.Document = rptTimeCheckList.Document
            vwPreview.Text = "Time Check Report"
            vwPreview.MdiParent = Me.Owner
            vwPreview.Show()
        Else
            MessageBox.Show("There are no documents for the selected date.")
        End If
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' An empty box or text that is not a date is caught here, before the query runs.
        If Me.RecordDateStart.Text = "" OrElse Not IsDate(Me.RecordDateStart.Text) Then
            MessageBox.Show("Please enter a date")
            Me.RecordDateStart.Focus()
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Call SetFormLockState(True)
        ' The form is closed straight after this, so the controls locked above are not unlocked
        ' again.
        Call DoReport(True)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
        Me.Close()
    End Sub

    Sub SetFormLockState(ByVal Locked As Boolean)
        gbDate.Enabled = Not Locked
        btnCancel.Enabled = Not Locked
        btnPreview.Enabled = Not Locked
        Application.DoEvents()
    End Sub
End Class
End Namespace
