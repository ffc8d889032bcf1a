' Builds the turnaround-time reports for returned documents from filters picked on this form: a
' date range on RecordDateTime, checked departments and an allowed number of days. GetDocList and
' GetNonReturnedDocsList turn the filters into SQL and return DocID lists of returned and
' non-returned documents; they also rebuild sCriteria, the filter text printed on the reports. The
' detail path (GetReportData, GetReportSubData) and the summary path (GetSummaryData,
' GetSummarySubData with the grouping helpers) load those documents into DataSets, fill the shared
' counters, and hand both to ActiveReports reports. The sub-report's pages are appended to the
' main report's pages. The by-department path builds its own criteria and gets documents from
' DocumentService.
Imports System.Data.OleDb
Imports BrateNo.Common
Imports BrateNo.Common.Entities
Imports BrateNo.Services
Imports BrateNo.TurnAroundSummaryByDeparmentReport
Imports GrapeCity.ActiveReports

Namespace BrateNo
Public Class frmTurnAroundTimeReport

    ''' <summary>
    ''' Maps department name (the key) to DeptID (the value), filled by LoadDepartments; checked
    ''' list items carry only the name, so every department filter looks its ID up here by name.
    ''' </summary>
    Private colDepartments As New Collection
    ''' <summary>
    ''' Human-readable filter text shown on the reports, rebuilt by GetDocList and again by
    ''' GetNonReturnedDocsList.
    ''' </summary>
    Private sCriteria As String
    ''' <summary>
    ''' Document count for the summary report; set by GetSummaryData and then overwritten with the
    ''' row count by GroupRecDates or GroupSubRecDates, whichever ran last.
    ''' </summary>
    Private iTotalDocs As Integer
    ''' <summary>
    ''' Sum of per-document day counts across the summary report's returned documents, set by
    ''' GetSummaryData.
    ''' </summary>
    Private iTotalDays As Integer
    ''' <summary>
    ''' Days allowed for a document to count as compliant, read from txtDaysAllowed by
    ''' GetReportData.
    ''' </summary>
    Private iComplianceDays As Integer
    ''' <summary>
    ''' Number of returned documents whose day count is within iComplianceDays; in this class only
    ''' GetReportData resets and counts it.
    ''' </summary>
    Private iCompliantDocs As Integer = 0
    ''' <summary>
    ''' Passed to the by-department report as its non-returned count; no method shown here assigns
    ''' it.
    ''' </summary>
    Private _notReturnedCount As Integer = 0

    ''' <summary>
    ''' Refills both clbDepartments and colDepartments from the Departments table in name order, so
    ''' a list item's text is always a valid key into colDepartments.
    ''' </summary>
    Public Sub LoadDepartments()
        Dim cnLocal As New OleDbConnection
        Dim cmdLocal As New OleDbCommand
        Dim rdrLocal As OleDbDataReader
        Dim strSQL As String
        Dim sDept As String
        Dim lDeptID As Integer

        ' open data connection
        cnLocal.ConnectionString = DBConStr
        cnLocal.Open()

        ' clear existing items
        clbDepartments.Items.Clear()
        colDepartments.Clear()

        ' load departments
        strSQL = "SELECT * FROM Departments ORDER BY DeptName"
        cmdLocal.Connection = cnLocal
        cmdLocal.CommandText = strSQL
        rdrLocal = cmdLocal.ExecuteReader

        While rdrLocal.Read
            ' Appending "" turns a database null into an empty string; Val of a null ID this way
            ' yields 0.
            sDept = rdrLocal("DeptName") & ""
            lDeptID = Val(rdrLocal("DeptID") & "")
            ' The Collection is keyed by department name, so two rows with the same DeptName (keys
            ' compare without case) make Add throw and stop the load.
            colDepartments.Add(lDeptID, sDept)
            clbDepartments.Items.Add(sDept, CheckState.Unchecked)
        End While

        ' cleanup
        rdrLocal.Close()
        cmdLocal.Dispose()
        cnLocal.Close()
        cnLocal.Dispose()

    End Sub

    ''' <summary>
    ''' Returns the DocIDs of documents that have a DateReturned and match the date and department
    ''' filters, and rebuilds sCriteria to describe those filters.
    ''' </summary>
    Public Function GetDocList() As Collection
        Dim cnLocal As New OleDbConnection
        Dim cmdLocal As New OleDbCommand
        Dim rdrLocal As OleDbDataReader
        Dim nvpRoom As NameValuePair
        Dim dtDateEnd As Date
        Dim dtDateStart As Date
        Dim strSQL As String
        Dim strWhere As String = ""
        Dim strDepartmentCriteria As String = ""
        Dim sSepDep As String = ""
        Dim strDocCriteria As String = ""
        Dim sSepDoc As String = ""
        Dim colDocs As New Collection
        Dim chkItem As DevExpress.XtraEditors.Controls.CheckedListBoxItem

        ' check passed variables for validity
        If IsDate(StartDatePicker.Text) Or IsDate(EndDatePicker.Text) Then
            If IsDate(StartDatePicker.Text) Then
                dtDateStart = DateValue(StartDatePicker.Text)
            Else
                dtDateStart = DateValue("1/1/1700")
            End If
            If IsDate(EndDatePicker.Text) Then
                dtDateEnd = DateValue(EndDatePicker.Text)
            Else
                dtDateEnd = Now.Date
            End If
            ' The criteria text is built before the end date is shifted, so the report shows the
            ' end date the user picked rather than the day after.
            sCriteria = "Date Range: " & dtDateStart.ToShortDateString() & " - " & dtDateEnd.ToShortDateString()
            ' The end bound is moved one day forward and compared with "<", so every time on the
            ' chosen end day is included; for example, an end date of the 31st becomes "< the 1st
            ' of the next month".
            dtDateEnd = DateAdd(DateInterval.Day, 1, dtDateEnd)
            ' Dates are wrapped in <DT>...</DT> markers rather than literal SQL date syntax; the
            ' command text is passed through SQLCompat before it runs.
            strWhere = "Documents.RecordDateTime >= <DT>" & dtDateStart.ToString & "</DT> AND Documents.RecordDateTime < <DT>" & dtDateEnd.ToString & "</DT> "
        End If

        ' fill department string
        If clbDepartments.CheckedItems.Count > 0 Then
            sCriteria = sCriteria & "; Departments: "
        End If
        For Each chkItem In clbDepartments.CheckedItems
            If strDepartmentCriteria <> "" Then
                strDepartmentCriteria = strDepartmentCriteria & " OR "
                sCriteria = sCriteria & ", "
            End If
            sCriteria = sCriteria & chkItem.Value
            ' Each checked name is turned into its DeptID through colDepartments; two checked
            ' departments with IDs 3 and 7 give "Documents.DepartmentID = 3 OR
            ' Documents.DepartmentID = 7".
            strDepartmentCriteria = strDepartmentCriteria & "Documents.DepartmentID = " & colDepartments(chkItem.Value)
        Next

        ' append department criteria to where string
        If strDepartmentCriteria <> "" Then
            If strWhere <> "" Then
                strWhere = strWhere & " AND"
            End If
            strWhere = strWhere & " (" & strDepartmentCriteria & ")"
        End If

        ' open database and build query
        strSQL = "SELECT Documents.DocID FROM Documents WHERE " & If(strWhere = "", "", strWhere & " AND ") & "Documents.DateReturned IS NOT NULL"
        Debug.WriteLine(SQLCompat(strSQL))
        cnLocal.ConnectionString = DBConStr
        cnLocal.Open()
        cmdLocal.Connection = cnLocal
        cmdLocal.CommandText = SQLCompat(strSQL)
        rdrLocal = cmdLocal.ExecuteReader

        ' look for documents
        While rdrLocal.Read
            ' DocIDs are added without keys, so the Collection keeps reader order and allows
            ' duplicates.
            colDocs.Add(rdrLocal("DocID"))
        End While

        ' clean up
        rdrLocal.Close()
        cmdLocal.Dispose()
        cnLocal.Close()
        cnLocal.Dispose()

        Return colDocs

    End Function

    ''' <summary>
    ''' Gathers the same date and department filters as GetDocList, but as typed values, and asks
    ''' DocumentService for matching documents; returns the criteria text and the document list
    ''' together.
    ''' </summary>
    Private Function GetDocsByDateDepartment() As ReturnDepartmentSummary
        Dim dateStart As Date? = StartDatePicker.Date
        Dim dateEnd As Date? = EndDatePicker.Date
        Dim departmentList As New List(Of Integer)
        Dim result = New ReturnDepartmentSummary()

        ' check passed variables for validity
        If dateStart.HasValue Or dateEnd.HasValue Then
            If Not dateStart.HasValue Then
                dateStart = Date.Parse("1/1/1700")
            End If
            If Not dateEnd.HasValue Then
                dateEnd = Now.Date
            End If
            result.criteria = "Date Range: " & dateStart.Value.ToShortDateString() & " - " & dateEnd.Value.ToShortDateString()
            dateEnd = DateAdd(DateInterval.Day, 1, dateEnd.Value)
        End If

        ' fill department string
        If clbDepartments.CheckedItems.Count > 0 Then
            result.criteria &= "; Departments: "
            Dim separator = String.Empty
            For Each item In clbDepartments.CheckedItems
                result.criteria &= separator & item.Value
                ' Department IDs are looked up by checked name in colDepartments, the same mapping
                ' the SQL-based lists use.
                departmentList.Add(colDepartments(item.Value))
                separator = ", "
            Next
        Else
            ' Unlike GetDocList, this path writes "All" into the criteria when no department is
            ' checked, and departmentList stays empty.
            result.criteria &= "; Departments: All"
        End If

        ' Run the service on the server
        Dim svc As New DocumentService(SqlConnectionString)
        result.documents = svc.GetDocumentsByDateDepartment(dateStart, dateEnd, departmentList)

        Return result
    End Function

    ''' <summary>
    ''' Mirrors GetDocList except for the DateReturned IS NULL condition, so it returns the
    ''' documents not yet returned for the same filters.
    ''' </summary>
    Public Function GetNonReturnedDocsList() As Collection
        Dim cnLocal As New OleDbConnection
        Dim cmdLocal As New OleDbCommand
        Dim rdrLocal As OleDbDataReader
        Dim nvpRoom As NameValuePair
        Dim dtDateEnd As Date
        Dim dtDateStart As Date
        Dim strSQL As String
        Dim strWhere As String = ""
        Dim strDepartmentCriteria As String = ""
        Dim sSepDep As String = ""
        Dim strDocCriteria As String = ""
        Dim sSepDoc As String = ""
        Dim colDocs As New Collection
        Dim chkItem As DevExpress.XtraEditors.Controls.CheckedListBoxItem

        ' check passed variables for validity
        If IsDate(StartDatePicker.Text) Or IsDate(EndDatePicker.Text) Then
            If IsDate(StartDatePicker.Text) Then
                dtDateStart = DateValue(StartDatePicker.Text)
            Else
                dtDateStart = DateValue("1/1/1700")
            End If
            If IsDate(EndDatePicker.Text) Then
                dtDateEnd = DateValue(EndDatePicker.Text)
            Else
                dtDateEnd = Now.Date
            End If
            ' sCriteria is rebuilt here as well; since the report methods call this after
            ' GetDocList, the text the reports print is the one left by this call.
            sCriteria = "Date Range: " & dtDateStart.ToShortDateString() & " - " & dtDateEnd.ToShortDateString()
            dtDateEnd = DateAdd(DateInterval.Day, 1, dtDateEnd)
            strWhere = "Documents.RecordDateTime >= <DT>" & dtDateStart.ToString & "</DT> AND Documents.RecordDateTime < <DT>" & dtDateEnd.ToString & "</DT> "
        End If

        ' fill department string
        If clbDepartments.CheckedItems.Count > 0 Then
            sCriteria = sCriteria & "; Departments: "
        End If
        For Each chkItem In clbDepartments.CheckedItems
            If strDepartmentCriteria <> "" Then
                strDepartmentCriteria = strDepartmentCriteria & " OR "
                sCriteria = sCriteria & ", "
            End If
            sCriteria = sCriteria & chkItem.Value
            strDepartmentCriteria = strDepartmentCriteria & "Documents.DepartmentID = " & colDepartments(chkItem.Value)
        Next

        ' append department criteria to where string
        If strDepartmentCriteria <> "" Then
            If strWhere <> "" Then
                strWhere = strWhere & " AND"
            End If
            strWhere = strWhere & " (" & strDepartmentCriteria & ")"
        End If

        ' open database and build query
        strSQL = "SELECT Documents.DocID FROM Documents WHERE " & If(strWhere = "", "", strWhere & " AND ") & "Documents.DateReturned IS NULL"
        Debug.WriteLine(SQLCompat(strSQL))
        cnLocal.ConnectionString = DBConStr
        cnLocal.Open()
        cmdLocal.Connection = cnLocal
        cmdLocal.CommandText = SQLCompat(strSQL)
        rdrLocal = cmdLocal.ExecuteReader

        ' look for documents
        While rdrLocal.Read
            colDocs.Add(rdrLocal("DocID"))
        End While

        ' clean up
        rdrLocal.Close()
        cmdLocal.Dispose()
        cnLocal.Close()
        cnLocal.Dispose()

        Return colDocs

    End Function

    ''' <summary>
    ''' Loads the detail rows for the given DocIDs, adds a TotalDays column per document, and counts
    ''' compliant documents into iCompliantDocs; col must hold at least one ID, since an empty col
    ''' would produce "IN ()".
    ''' </summary>
    Public Function GetReportData(col As Collection) As DataSet
        Dim cnLocal As New OleDbConnection
        Dim cmdLocal As New OleDbCommand
        Dim adLocal As New OleDbDataAdapter
        Dim rdrLocal As OleDbDataReader
        Dim cust As CustomerInfo
        Dim data As New DataSet
        Dim tbl As New DataTable
        Dim lLetterCount As Integer
        Dim lcount As Integer
        Dim lDocID As Integer
        Dim nrm As NameValuePair
        Dim rw As DataRow
        Dim iDuration As Integer
        Dim sSep As String
        Dim sDocNumber As String
        Dim sRecDate() As String
        Dim sLoops As Integer
        Dim i As Integer
        Dim sToday As String
        Dim sNump As String
        Dim strSQL As String
        Dim strWhere As String = ""
        Dim strDocCriteria As String = ""
        Dim sSepDoc As String = ""
        Dim nvp As NameValuePair
        Dim nvpDoc As NameValuePair
        Dim strItem As String
        Dim strSecondary As String = ""
        Dim strBarcode As String = ""
        Dim strDepartment As String = ""
        Dim lDepartmentId As Integer
        Dim strPriorSec As String = ""
        Dim strDept As String = ""
        Dim lChangeCount As Integer
        Dim strPriorBarcode As String = ""
        Dim lToCount As Integer
        Dim lFromCount As Integer
        Dim strPrevCustomer As String = ""
        Dim strDocDate As String = ""
        Dim strPrevDoc As String = ""
        Dim strPrevSec As String = ""
        Dim strPrevBC As String = ""
        Dim strDidCount As String = ""
        Dim lDid As Integer
        Dim dtDate As Date
        Dim iBreak As Integer
        Dim iBandCount As Integer
        Dim iGroupedFrom As Integer
        Dim iGroupedTo As Integer
        Dim strNumberSequence As String = ""
        Dim strSortItem As String = ""
        Dim strSortLine As String = ""
        Dim strAnything As String = ""
        Dim iPrior As Integer
        Dim sPrior As String = ""
        Dim iLastVal As Integer = 0
        Dim iFromValue As Integer
        Dim iToValue As Integer

        ' Begin Track #3196 - Turn Around Time Detail Report
        Dim DocumentNumber As String
        Dim DocumentDate As String
        Dim RecordDateTime As String
        Dim DocID1 As String
        Dim DateReturned As String
        Dim PagesStr As String
        Dim Instrument As String
        Dim strDateReturned As String = ""
        Dim sChange As String = ""
        Dim strGisNo As String = ""
        Dim reference As String = ""
        ' End Track #3196 

        ' get config options
        iComplianceDays = Val(txtDaysAllowed.Text & String.Empty)
        iCompliantDocs = 0

        ' save options
        SaveOptions()

        ' open database and build query
        For Each strItem In col
            If strWhere = "" Then
                strWhere = strItem
            Else
                strWhere = strWhere & ", " & strItem
            End If
        Next
        strDocCriteria = "Documents.DocID IN (" & strWhere & ")"

        ' The LEFT JOINs keep documents with no primary instrument, leaving Instrument null
        ' instead of dropping the row; the DocNumber order is the order the detail report
        ' receives.
        strSQL = "SELECT Documents.DocNumber, Documents.RecordDateTime, Documents.DocumentDate, Documents.DocID, Documents.DateReturned, Documents.ReturnTo, Documents.Pages, Instruments.Name AS Instrument FROM Documents LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID WHERE " & strDocCriteria & " ORDER BY DocNumber"
        cnLocal.ConnectionString = DBConStr
        cnLocal.Open()
        cmdLocal.Connection = cnLocal
        cmdLocal.CommandText = SQLCompat(strSQL)
        Debug.WriteLine(SQLCompat(strSQL))
        adLocal.SelectCommand = cmdLocal

        ' The Finally releases the adapter, command and connection even when Fill throws; the
        ' exception still reaches DoDetailReport's Catch.
        Try
            adLocal.Fill(tbl)
        Finally
            adLocal.Dispose()
            cmdLocal.Dispose()
            cnLocal.Close()
            cnLocal.Dispose()
        End Try
        System.Windows.Forms.Application.DoEvents()

        ' add total days
        tbl.Columns.Add("TotalDays")
        ' loop through table and total days to compare to compliance days
        For Each rw In tbl.Rows
            ' Every row here has a DateReturned because col comes from GetDocList; DateValue drops
            ' the time part of both values before GetWorkingDays compares them.
            iDuration = GetWorkingDays(DateValue(rw("RecordDateTime")), DateValue(rw("DateReturned")))
            rw("TotalDays") = iDuration
            ' The allowed days are an inclusive limit: with 5 days allowed, a document taking 5
            ' counts as compliant and one taking 6 does not.
            If iDuration <= iComplianceDays Then
                iCompliantDocs += 1
            End If
        Next


        tbl.TableName = "Documents"
        data.Tables.Add(tbl)

        Return data

    End Function

    ''' <summary>
    ''' Loads the same columns as GetReportData for the non-returned documents; TotalDays is added
    ''' but left empty, since these rows have no return date to measure against.
    ''' </summary>
    Public Function GetReportSubData(col As Collection) As DataSet
        Dim cnLocal As New OleDbConnection
        Dim cmdLocal As New OleDbCommand
        Dim adLocal As New OleDbDataAdapter
        Dim rdrLocal As OleDbDataReader
        Dim cust As CustomerInfo
        Dim data As New DataSet
        Dim tbl As New DataTable
        Dim lLetterCount As Integer
        Dim lcount As Integer
        Dim lDocID As Integer
        Dim nrm As NameValuePair
        Dim rw As DataRow
        Dim iDuration As Integer
        Dim sSep As String
        Dim sDocNumber As String
        Dim sRecDate() As String
        Dim sLoops As Integer
        Dim i As Integer
        Dim sToday As String
        Dim sNump As String
        Dim strSQL As String
        Dim strWhere As String = ""
        Dim strDocCriteria As String = ""
        Dim sSepDoc As String = ""
        Dim nvp As NameValuePair
        Dim nvpDoc As NameValuePair
        Dim strItem As String
        Dim strSecondary As String = ""
        Dim strBarcode As String = ""
        Dim strDepartment As String = ""
        Dim lDepartmentId As Integer
        Dim strPriorSec As String = ""
        Dim strDept As String = ""
        Dim lChangeCount As Integer
        Dim strPriorBarcode As String = ""
        Dim lToCount As Integer
        Dim lFromCount As Integer
        Dim strPrevCustomer As String = ""
        Dim strDocDate As String = ""
        Dim strPrevDoc As String = ""
        Dim strPrevSec As String = ""
        Dim strPrevBC As String = ""
        Dim strDidCount As String = ""
        Dim lDid As Integer
        Dim dtDate As Date
        Dim iBreak As Integer
        Dim iBandCount As Integer
        Dim iGroupedFrom As Integer
        Dim iGroupedTo As Integer
        Dim strNumberSequence As String = ""
        Dim strSortItem As String = ""
        Dim strSortLine As String = ""
        Dim strAnything As String = ""
        Dim iPrior As Integer
        Dim sPrior As String = ""
        Dim iLastVal As Integer = 0
        Dim iFromValue As Integer
        Dim iToValue As Integer

        ' Begin Track #3196 - Turn Around Time Detail Report
        Dim DocumentNumber As String
        Dim DocumentDate As String
        Dim RecordDateTime As String
        Dim DocID1 As String
        Dim DateReturned As String
        Dim PagesStr As String
        Dim Instrument As String
        Dim strDateReturned As String = ""
        Dim sChange As String = ""
        Dim strGisNo As String = ""
        Dim reference As String = ""
        ' End Track #3196 

        ' open database and build query
        For Each strItem In col
            If strWhere = "" Then
                strWhere = strItem
            Else
                strWhere = strWhere & ", " & strItem
            End If
        Next
        strDocCriteria = "Documents.DocID IN (" & strWhere & ")"

        strSQL = "SELECT Documents.DocNumber, Documents.RecordDateTime, Documents.DocumentDate, Documents.DocID, Documents.DateReturned, Documents.ReturnTo, Documents.Pages, Instruments.Name AS Instrument FROM Documents LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID WHERE " & strDocCriteria & " ORDER BY DocNumber"
        cnLocal.ConnectionString = DBConStr
        cnLocal.Open()
        cmdLocal.Connection = cnLocal
        cmdLocal.CommandText = SQLCompat(strSQL)
        Debug.WriteLine(SQLCompat(strSQL))
        adLocal.SelectCommand = cmdLocal

        Try
            adLocal.Fill(tbl)
        Finally
            adLocal.Dispose()
            cmdLocal.Dispose()
            cnLocal.Close()
            cnLocal.Dispose()
        End Try
        System.Windows.Forms.Application.DoEvents()

        ' add total days
        tbl.Columns.Add("TotalDays")
        ' The table is named "Documents" because the report binds with DataMember = "Documents".
        tbl.TableName = "Documents"

        data.Tables.Add(tbl)

        Return data

    End Function

    ''' <summary>
    ''' Loads record and return dates of the returned documents, works out each document's day count
    ''' and month label, sets iTotalDocs and iTotalDays, and returns the rows grouped by
    ''' GroupRecDates.
    ''' </summary>
    Public Function GetSummaryData(col As Collection) As DataSet
        Dim cnLocal As New OleDbConnection
        Dim cmdLocal As New OleDbCommand
        Dim adLocal As New OleDbDataAdapter
        Dim rdrLocal As OleDbDataReader
        Dim cust As CustomerInfo
        Dim data As New DataSet
        Dim tbl As New DataTable
        Dim lLetterCount As Integer
        Dim lcount As Integer
        Dim lDocID As Integer
        Dim nrm As NameValuePair
        Dim rw As DataRow
        Dim iDuration As Integer
        Dim sSep As String
        Dim sDocNumber As String
        Dim sRecDate() As String
        Dim sLoops As Integer
        Dim i As Integer
        Dim sToday As String
        Dim sNump As String
        Dim strSQL As String
        Dim strWhere As String = ""
        Dim strDocCriteria As String = ""
        Dim sSepDoc As String = ""
        Dim nvp As NameValuePair
        Dim nvpDoc As NameValuePair
        Dim strItem As String
        Dim strSecondary As String = ""
        Dim strBarcode As String = ""
        Dim strDepartment As String = ""
        Dim lDepartmentId As Integer
        Dim strPriorSec As String = ""
        Dim strDept As String = ""
        Dim lChangeCount As Integer
        Dim strPriorBarcode As String = ""
        Dim lToCount As Integer
        Dim lFromCount As Integer
        Dim strPrevCustomer As String = ""
        Dim strDocDate As String = ""
        Dim strPrevDoc As String = ""
        Dim strPrevSec As String = ""
        Dim strPrevBC As String = ""
        Dim strDidCount As String = ""
        Dim lDid As Integer
        Dim dtDate As Date
        Dim iBreak As Integer
        Dim iBandCount As Integer
        Dim iGroupedFrom As Integer
        Dim iGroupedTo As Integer
        Dim strNumberSequence As String = ""
        Dim strSortItem As String = ""
        Dim strSortLine As String = ""
        Dim strAnything As String = ""
        Dim iPrior As Integer
        Dim sPrior As String = ""
        Dim iLastVal As Integer = 0
        Dim iFromValue As Integer
        Dim iToValue As Integer
        Dim dtRecDate As Date
        Dim dtRetDate As Date
        Dim strMonth As String = ""
        Dim strDateReturned As String = ""

        ' open database and build query
        For Each strItem In col
            If strWhere = "" Then
                strWhere = strItem
            Else
                strWhere = strWhere & ", " & strItem
            End If
        Next
        strDocCriteria = "Documents.DocID IN (" & strWhere & ")"

        ' Ordering by RecordDateTime matters: GroupRecDates merges only neighbouring rows with
        ' equal dates.
        strSQL = "SELECT Documents.RecordDateTime, Documents.DateReturned FROM Documents WHERE " & strDocCriteria & " ORDER BY RecordDateTime, DateReturned"
        cnLocal.ConnectionString = DBConStr
        cnLocal.Open()
        cmdLocal.Connection = cnLocal
        cmdLocal.CommandText = SQLCompat(strSQL)
        Debug.WriteLine(SQLCompat(strSQL))
        adLocal.SelectCommand = cmdLocal

        Try
            adLocal.Fill(tbl)
        Finally
            adLocal.Dispose()
            cmdLocal.Dispose()
            cnLocal.Close()
            cnLocal.Dispose()
        End Try
        System.Windows.Forms.Application.DoEvents()
        ' SummaryMonth holds the month name and four-digit year of the record date, from the "MMMM
        ' yyyy" format.
        tbl.Columns.Add("SummaryMonth")
        tbl.Columns.Add("TotalDays")

        iTotalDocs = 0
        iTotalDays = 0
        For Each rw In tbl.Rows
            dtRecDate = DateValue(rw("RecordDateTime"))
            dtRetDate = DateValue(rw("DateReturned"))
            iDuration = GetWorkingDays(dtRecDate, dtRetDate)
            strMonth = Format(dtRecDate, "MMMM yyyy")

            rw("SummaryMonth") = strMonth
            ' RecordDateTime is overwritten with its date-only value, so the grouping that follows
            ' compares whole days instead of exact times.
            rw("RecordDateTime") = dtRecDate
            rw("TotalDays") = iDuration

            iTotalDocs += 1
            ' These totals are taken over all documents before grouping; DoSummaryReport passes
            ' them to the report.
            iTotalDays += iDuration
        Next

        ' GroupRecDates also resets iTotalDocs to the ungrouped row count, which equals the count
        ' made just above.
        tbl = GroupRecDates(tbl)
        tbl.TableName = "Documents"

        data.Tables.Add(tbl)

        Return data

    End Function

    ''' <summary>
    ''' Loads record dates of the non-returned documents, labels each with its month and returns
    ''' per-date document counts from GroupSubRecDates.
    ''' </summary>
    Public Function GetSummarySubData(col As Collection) As DataSet
        Dim cnLocal As New OleDbConnection
        Dim cmdLocal As New OleDbCommand
        Dim adLocal As New OleDbDataAdapter
        Dim rdrLocal As OleDbDataReader
        Dim cust As CustomerInfo
        Dim data As New DataSet
        Dim tbl As New DataTable
        Dim lLetterCount As Integer
        Dim lcount As Integer
        Dim lDocID As Integer
        Dim nrm As NameValuePair
        Dim rw As DataRow
        Dim iDuration As Integer
        Dim sSep As String
        Dim sDocNumber As String
        Dim sRecDate() As String
        Dim sLoops As Integer
        Dim i As Integer
        Dim sToday As String
        Dim sNump As String
        Dim strSQL As String
        Dim strWhere As String = ""
        Dim strDocCriteria As String = ""
        Dim sSepDoc As String = ""
        Dim nvp As NameValuePair
        Dim nvpDoc As NameValuePair
        Dim strItem As String
        Dim strSecondary As String = ""
        Dim strBarcode As String = ""
        Dim strDepartment As String = ""
        Dim lDepartmentId As Integer
        Dim strPriorSec As String = ""
        Dim strDept As String = ""
        Dim lChangeCount As Integer
        Dim strPriorBarcode As String = ""
        Dim lToCount As Integer
        Dim lFromCount As Integer
        Dim strPrevCustomer As String = ""
        Dim strDocDate As String = ""
        Dim strPrevDoc As String = ""
        Dim strPrevSec As String = ""
        Dim strPrevBC As String = ""
        Dim strDidCount As String = ""
        Dim lDid As Integer
        Dim dtDate As Date
        Dim iBreak As Integer
        Dim iBandCount As Integer
        Dim iGroupedFrom As Integer
        Dim iGroupedTo As Integer
        Dim strNumberSequence As String = ""
        Dim strSortItem As String = ""
        Dim strSortLine As String = ""
        Dim strAnything As String = ""
        Dim iPrior As Integer
        Dim sPrior As String = ""
        Dim iLastVal As Integer = 0
        Dim iFromValue As Integer
        Dim iToValue As Integer
        Dim dtRecDate As Date
        Dim dtRetDate As Date
        Dim strMonth As String = ""
        Dim strDateReturned As String = ""

        ' open database and build query
        For Each strItem In col
            If strWhere = "" Then
                strWhere = strItem
            Else
                strWhere = strWhere & ", " & strItem
            End If
        Next
        strDocCriteria = "Documents.DocID IN (" & strWhere & ")"

        strSQL = "SELECT Documents.RecordDateTime FROM Documents WHERE " & strDocCriteria & " ORDER BY RecordDateTime"
        cnLocal.ConnectionString = DBConStr
        cnLocal.Open()
        cmdLocal.Connection = cnLocal
        cmdLocal.CommandText = SQLCompat(strSQL)
        Debug.WriteLine(SQLCompat(strSQL))
        adLocal.SelectCommand = cmdLocal

        Try
            adLocal.Fill(tbl)
        Finally
            adLocal.Dispose()
            cmdLocal.Dispose()
            cnLocal.Close()
            cnLocal.Dispose()
        End Try
        System.Windows.Forms.Application.DoEvents()
        tbl.Columns.Add("SummaryMonth")
        ' TotalDocs is left empty here; GroupSubRecDates fills it with each group's count.
        tbl.Columns.Add("TotalDocs")
        For Each rw In tbl.Rows
            dtRecDate = DateValue(rw("RecordDateTime"))
            strMonth = Format(dtRecDate, "MMMM yyyy")

            rw("SummaryMonth") = strMonth
            rw("RecordDateTime") = dtRecDate
        Next
        ' GroupSubRecDates also sets iTotalDocs to the non-returned row count.
        tbl = GroupSubRecDates(tbl)
        tbl.TableName = "Documents"

        data.Tables.Add(tbl)

        Return data

    End Function

    ''' <summary>
    ''' Builds the detail report: main pages for returned documents, with the non-returned
    ''' sub-report's pages appended, shown in a preview window under the owner MDI parent.
    ''' </summary>
    Public Sub DoDetailReport(Preview As Boolean)
        Dim col As Collection
        Dim colNotReturned As Collection

        Try
            col = GetDocList()
            ' Called after GetDocList, so sCriteria on both reports is the text built by this
            ' call.
            colNotReturned = GetNonReturnedDocsList()
            ' Nothing is shown when there are no returned documents, even if non-returned ones
            ' exist.
            If col.Count > 0 Then
                Dim frmPrv As frmPreview
                Dim rpt As New rptTurnAroundTime
                Dim rptSub As New rptSubTurnAroundTime
                frmPrv = New frmPreview(Me)
                ' GetReportData runs here, before iCompliantDocs is read two lines below, so the
                ' count passed matches this data.
                rpt.DataSource = GetReportData(col)
                rpt.DataMember = "Documents"
                rpt.CriteriaString = sCriteria
                rpt.DoShading = radShade.Checked
                rpt.iComplianceDocs = iCompliantDocs
                If colNotReturned.Count > 0 Then
                    rptSub.DataSource = GetReportSubData(colNotReturned)
                    rptSub.DataMember = "Documents"
                    rptSub.CriteriaString = sCriteria
                    rptSub.DoShading = radShade.Checked
                    ' Each report must be run into its own document before pages can be moved; the
                    ' sub-report's pages are then added to the end of the main document.
                    rpt.Run()
                    rptSub.Run()

                    For i As Integer = 0 To rptSub.Document.Pages.Count - 1
                        rpt.Document.Pages.Add(rptSub.Document.Pages(i))
                    Next

                Else
                    rpt.Run()
                End If

                System.Windows.Forms.Application.DoEvents()
                frmPrv.arView.Document = rpt.Document
                frmPrv.Text = "Turn Around Time Report"
                frmPrv.MdiParent = Owner
                frmPrv.Show()
            Else
                MessageBox.Show("No records found")
            End If
        Catch ex As Exception
            MessageBox.Show("The report could not be created: " & ex.Message & vbCrLf & vbCrLf & "If the filter options selected return too many records, please use a shorter date range or add department options and try again.", "Report Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the summary report from returned documents grouped by record date, with a sub-report
    ''' of non-returned documents per date appended as extra pages.
    ''' </summary>
    Public Sub DoSummaryReport(Preview As Boolean)
        Dim col As Collection
        Dim colNotReturned As Collection

        Try
            col = GetDocList()
            colNotReturned = GetNonReturnedDocsList()
            If col.Count > 0 Then
                Dim frmPrv As frmPreview
                Dim rpt As New rptTurnAroundTimeSummary
                Dim rptSub As New rptSubTurnAroundTimeSummary
                frmPrv = New frmPreview(Me)
                rpt.DataSource = GetSummaryData(col)
                rpt.DataMember = "Documents"
                rpt.CriteriaString = sCriteria
                ' iTotalDocs is read right after GetSummaryData and before GetSummarySubData,
                ' which overwrites it with the non-returned count; moving this line below that
                ' call would change the number shown.
                rpt.iDocCount = iTotalDocs
                rpt.iDays = iTotalDays
                rpt.DoShading = radShade.Checked
                If colNotReturned.Count > 0 Then
                    rptSub.DataSource = GetSummarySubData(colNotReturned)
                    rptSub.DataMember = "Documents"
                    rptSub.DoShading = radShade.Checked
                    rptSub.CriteriaString = sCriteria
                    rpt.Run()
                    rptSub.Run()

                    For i As Integer = 0 To rptSub.Document.Pages.Count - 1
                        rpt.Document.Pages.Add(rptSub.Document.Pages(i))
                    Next

                Else
                    rpt.Run()
                End If
                ' Taken after the sub-report pages are appended, so the page count covers both
                ' parts.
                rpt.iPages = rpt.Document.Pages.Count
                System.Windows.Forms.Application.DoEvents()
                frmPrv.arView.Document = rpt.Document
                frmPrv.Text = "Turn Around Time Summary"
                frmPrv.MdiParent = Owner
                frmPrv.Show()
            Else
                MessageBox.Show("No records found")
            End If
        Catch ex As Exception
            MessageBox.Show("The report could not be created: " & ex.Message & vbCrLf & vbCrLf & "If the filter options selected return too many records, please use a shorter date range or add department options and try again.", "Report Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the by-department summary from DocumentService data; unlike the other two report
    ''' builders it has no Try, so exceptions go to the caller.
    ''' </summary>
    Private Sub DoSummaryByDepartmentReport()
        Dim reportDocuments As ReturnDepartmentSummary = GetDocsByDateDepartment()
        Dim rptData As List(Of ReportData) = GetTurnaroundByDepartmentData(reportDocuments)
        If rptData.Count > 0 Then
            Dim rpt As New TurnAroundSummaryByDeparmentReport
            Dim frmPrv = New frmPreview(Me)
            rpt.DataSource = rptData
            rpt.Criteria = reportDocuments.criteria
            ' The document total is the sum of TotalTotal over all report rows.
            rpt.TotalDocuments = rptData.Sum(Function(x) x.TotalTotal)
            rpt.DoShading = radShade.Checked
            ' CompliantDocuments takes the form-level iCompliantDocs, which only GetReportData
            ' updates.
            rpt.CompliantDocuments = iCompliantDocs
            rpt.NonReturnedDocuments = _notReturnedCount
            rpt.Run()
            frmPrv.arView.Document = rpt.Document
            frmPrv.Text = "Turn Around Time By Department Summary"
            frmPrv.MdiParent = Owner
            frmPrv.Show()
        Else
            MessageBox.Show("No documents matched your search criteria.", "No records found", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmTurnAroundTimeReport_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        SetFormLockState(False)
    End Sub

    ''' <summary>
    ''' Departments must load before the form is used, since every report path maps checked names
    ''' through colDepartments.
    ''' </summary>
    Private Sub frmTurnAroundTimeReport_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        LoadDepartments()
        ' load config options
        txtDaysAllowed.Text = AppOptions.GetOption("compliance_days")
    End Sub

    ''' <summary>
    ''' Rebuilds the popup's text as the comma-separated names of the checked departments.
    ''' </summary>
    Private Sub clbDepartments_ItemCheck(sender As Object, e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles clbDepartments.ItemCheck
        Dim str As String
        Dim chkItem As DevExpress.XtraEditors.Controls.CheckedListBoxItem

        For Each chkItem In clbDepartments.CheckedItems
            ' str starts as Nothing, which equals "" in a VB string comparison, so the first name
            ' is taken without a leading separator.
            If str = "" Then
                str = CType(chkItem.Value, String)
            Else
                str = str & ", " & chkItem.Value
            End If
        Next
        popDepartments.Text = str
    End Sub

    ''' <summary>
    ''' Checks the inputs, locks the form, runs the report chosen by the radio buttons and then
    ''' hides the form; the Activated handler unlocks it again when the form is next activated.
    ''' </summary>
    Private Sub btnPreview_Click(sender As System.Object, e As System.EventArgs) Handles btnPreview.Click

        ' Only one date is required; the list methods fill in the missing side with 1/1/1700 or
        ' today.
        If StartDatePicker.Text = "" And EndDatePicker.Text = "" Then
            MessageBox.Show("Please enter a date range for the report.", "Missing Dates", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Uses the same Val rule as GetReportData, so an empty or non-numeric value, or a
            ' value of zero or less, is rejected before any report runs.
            Dim daysAllowed As Integer = Val(txtDaysAllowed.Text & String.Empty)
            If daysAllowed <= 0 Then
                MessageBox.Show("Please enter the number of days to return documents for compliance purposes.", "Compliance", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDaysAllowed.Focus()
            Else
                Me.Cursor = Cursors.WaitCursor
                System.Windows.Forms.Application.DoEvents()
                ' Locking disables the buttons so a second click cannot start another report while
                ' this one is built.
                SetFormLockState(True)
                If radSubtotal.Checked Then
                    DoSummaryReport(True)
                Else
                    If radDetail.Checked Then
                        DoDetailReport(True)
                    Else
                        If DepartmentSummaryRadioButton.Checked Then
                            DoSummaryByDepartmentReport()
                        End If
                    End If
                End If
                Me.Cursor = Cursors.Default
                System.Windows.Forms.Application.DoEvents()
                ' The form is hidden, not closed, so its filter choices remain for the next time
                ' it is shown.
                Me.Hide()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables all filter groups and both buttons together; DoEvents lets the change
    ''' repaint before long work starts.
    ''' </summary>
    Public Sub SetFormLockState(Locked As Boolean)
        Dim action As Boolean = Not Locked
        gbDateRange.Enabled = action
        gbFilter.Enabled = action
        gbOptions.Enabled = action
        gbSeparation.Enabled = action
        gbCompliance.Enabled = action
        btnPreview.Enabled = action
        btnCancel.Enabled = action
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Merges neighbouring rows with the same RecordDateTime (date only, after GetSummaryData) into
    ''' one row whose TotalDays is the running average for that date; it also sets iTotalDocs to the
    ''' input row count.
    ''' </summary>
    Public Function GroupRecDates(tbl As DataTable) As DataTable
        Dim lFormCount As Integer
        Dim bInstrGroup As Boolean = False
        Dim bFirst As Boolean = False
        Dim tblGroup As DataTable
        Dim rwGroup As DataRow
        Dim rw As DataRow
        Dim iAmount As Decimal
        Dim iLastAmount As Decimal = 0
        Dim nAccountBalDue As Decimal
        Dim dtRecDate As Date
        Dim dtDateReturned As Date
        Dim strGroupBy As String
        Dim strOldValue As String = ""
        Dim iCount As Integer
        Dim bDone As Boolean = False
        Dim iTotal As Integer
        Dim strBarcode As String
        Dim strLastBatch As String = ""
        Dim strLastGroup As String = ""
        Dim iLastID As Integer
        Dim iLastItem As Integer
        Dim iTotalItem As Integer
        Dim iCountItem As Integer
        Dim iLastTax As Integer
        Dim iTotalCount As Integer
        Dim iTotalTotal As Integer
        Dim iTotalTax As Integer
        Dim strNextDate As String
        Dim iMonthCount As Integer
        Dim iMonthTotal As Integer
        Dim strMonthDate As Date


        tblGroup = New DataTable
        ' Clone copies only the column layout, so the grouped table has the same columns and no
        ' rows.
        tblGroup = tbl.Clone

        iCount = tbl.Rows.Count
        iTotalDocs = iCount
        iMonthCount = 0
        iMonthTotal = 0

        For Each Item As DataRow In tbl.Rows
            ' strMonthDate starts at the default Date value, so the first row always opens a new
            ' group; a change of date closes the current group and opens the next.
            If DateValue(Item("RecordDateTime")) <> strMonthDate Then
                If bFirst Then

                    ' bFirst is false only before the first group exists, so no empty row is added
                    ' on the first pass.
                    tblGroup.Rows.Add(rwGroup)

                    iMonthCount = 0
                    iMonthTotal = 0

                End If

                rwGroup = tblGroup.NewRow
                bFirst = True
                strMonthDate = DateValue(Item("RecordDateTime"))

                iMonthCount += 1
                iMonthTotal += Val(Item("TotalDays") & "")

                rwGroup("SummaryMonth") = Item("SummaryMonth")
                rwGroup("RecordDateTime") = Item("RecordDateTime")
                ' The average is redone on each row of the group; for a date with day counts 2, 3
                ' and 5 it reads 2, then 2.5, then 10 / 3 formatted as "3.33".
                rwGroup("TotalDays") = Format((iMonthTotal / iMonthCount), "##.##")
            Else

                iMonthCount += 1
                iMonthTotal += Val(Item("TotalDays") & "")

                rwGroup("totalDays") = Format((iMonthTotal / iMonthCount), "##.##")
            End If
        Next
        ' The last group is added after the loop; with an empty input bFirst stays false and an
        ' empty table is returned.
        If bFirst Then
            tblGroup.Rows.Add(rwGroup)
        End If
        Return tblGroup
    End Function

    ''' <summary>
    ''' Counts neighbouring rows with the same record date into one row per date, storing the count
    ''' in TotalDocs, and sets iTotalDocs to the input row count.
    ''' </summary>
    Public Function GroupSubRecDates(tbl As DataTable) As DataTable
        Dim lFormCount As Integer
        Dim bInstrGroup As Boolean = False
        Dim bFirst As Boolean = False
        Dim tblGroup As DataTable
        Dim rwGroup As DataRow
        Dim rw As DataRow
        Dim iAmount As Decimal
        Dim iLastAmount As Decimal = 0
        Dim nAccountBalDue As Decimal
        Dim dtRecDate As Date
        Dim dtDateReturned As Date
        Dim strGroupBy As String
        Dim strOldValue As String = ""
        Dim iCount As Integer
        Dim bDone As Boolean = False
        Dim iTotal As Integer
        Dim strBarcode As String
        Dim strLastBatch As String = ""
        Dim strLastGroup As String = ""
        Dim iLastID As Integer
        Dim iLastItem As Integer
        Dim iTotalItem As Integer
        Dim iCountItem As Integer
        Dim iLastTax As Integer
        Dim iTotalCount As Integer
        Dim iTotalTotal As Integer
        Dim iTotalTax As Integer
        Dim strNextDate As String
        Dim iMonthCount As Integer
        Dim iMonthTotal As Integer
        Dim strMonthDate As String = ""

        tblGroup = New DataTable
        tblGroup = tbl.Clone

        iCount = tbl.Rows.Count
        iTotalDocs = iCount

        For Each Item As DataRow In tbl.Rows
            ' An empty string marks that no group is open yet; the date is stored as text and
            ' turned back into a date for the comparison on the following rows.
            If strMonthDate = "" Then
                rwGroup = tblGroup.NewRow
                strMonthDate = DateValue(Item("RecordDateTime"))

                iMonthCount = 1
                rwGroup("SummaryMonth") = Item("SummaryMonth")
                rwGroup("RecordDateTime") = Item("RecordDateTime")
                rwGroup("TotalDocs") = iMonthCount
            Else
                ' A new date closes the open row, adds it to the result and opens a new row with
                ' its count restarted at 1.
                If DateValue(Item("RecordDateTime")) <> strMonthDate Then
                    tblGroup.Rows.Add(rwGroup)
                    iMonthCount = 0

                    rwGroup = tblGroup.NewRow
                    strMonthDate = DateValue(Item("RecordDateTime"))

                    iMonthCount += 1
                    rwGroup("SummaryMonth") = Item("SummaryMonth")
                    rwGroup("RecordDateTime") = Item("RecordDateTime")
                    rwGroup("TotalDocs") = iMonthCount
                Else
                    strMonthDate = DateValue(Item("RecordDateTime"))

                    iMonthCount += 1
                    rwGroup("SummaryMonth") = Item("SummaryMonth")
                    rwGroup("RecordDateTime") = Item("RecordDateTime")
                    rwGroup("TotalDocs") = iMonthCount
                End If
            End If
        Next
        ' With an empty input rwGroup is still Nothing and the Add throws; the empty Catch
        ' swallows that, so an empty table is returned.
        Try
            tblGroup.Rows.Add(rwGroup)
        Catch ex As Exception
        End Try
        Return tblGroup
    End Function

    ''' <summary>
    ''' Stores the days-allowed value as the numeric part of the text box, so "7 days" is saved as
    ''' "7" and non-numeric text as "0".
    ''' </summary>
    Public Sub SaveOptions()
        AppOptions.SetOption("compliance_days", CStr(Val(txtDaysAllowed.Text)), Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Carries the criteria text and the service's documents together from GetDocsByDateDepartment
    ''' to the by-department report.
    ''' </summary>
    Private Structure ReturnDepartmentSummary
        Public criteria As String
        Public documents As List(Of DocumentDatesAndDepartmentEntity)
    End Structure

End Class
End Namespace
