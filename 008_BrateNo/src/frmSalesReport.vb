' Builds two sales reports from the recorded-documents database for the date range in two pickers.
' The Jurisdiction format runs DoReport, which prints the single table from GetReportData. The
' Book/Page format runs DoAssessorReport, which gets matching DocIDs from GetDocList and passes
' them to GetAssessorReportData. That method builds a DataSet of Documents, Grantors, Grantees and
' Legals tables linked by DocID relations. The fields sCriteria and bSales are written while data
' is fetched and read afterward by the print routines, so the data call must come first. The
' chosen format radio button is saved and restored through css and AppOptions.
Namespace BrateNo
Public Class frmSalesReport


    ''' <summary>
    ''' Text describing the date filter, passed to each report as CriteriaString. It is written by
    ''' GetReportData or GetDocList only when a picker holds a date; otherwise it keeps its earlier
    ''' value.
    ''' </summary>
    Dim sCriteria As String
    ''' <summary>
    ''' True when the last data fetch returned rows; DoReport reads it to choose between previewing
    ''' and showing the no-records message. GetAssessorReportData only ever sets it to True.
    ''' </summary>
    Dim bSales As Boolean

    ''' <summary>
    ''' Holds the registered format radio buttons (added in Load) and turns their state to and from
    ''' the string stored under "sales_report_options".
    ''' </summary>
    Private css As New ControlStateSerialization


    Private _controlHandler As New ControlHandler
    Private _masterListOfControls As New List(Of Handle)
    Private _allFormControls As New List(Of Control)
    'This gets the actual report data, both for print and export. 
    'It should return a datatable object
    Public Function GetReportData() As DataTable
        ' Runs one joined query for the range, then three small queries per result row to flag
        ' extra grantors, grantees and legals. It adds six display columns filled from each row.
        ' The same command and connection are reused for every query, and the connection is closed
        ' before the table is returned.
        Dim conSales As New OleDb.OleDbConnection
        Dim cmdSales As New OleDb.OleDbCommand
        Dim adpSales As New OleDb.OleDbDataAdapter
        Dim dsSales As DataSet
        Dim tblResults As New DataTable
        Dim EndDate As Date
        Dim StartDate As Date
        Dim sSQL As String = ""

        'For forms
        Dim dtGrantor As DataTable
        Dim dtGrantee As DataTable
        Dim dtSubd As DataTable
        'And some variables
        Dim Grantor As String
        Dim Grantee As String
        Dim Subdivision As String
        'Docs
        Dim DocCount As Integer
        Dim drDoc As DataRow

        'Sub Lot legal
        Dim sLot As String
        Dim sBlock As String
        Dim sQuarterSec As String
        Dim sTown As String
        Dim sRange As String

        dtGrantor = New DataTable
        dtGrantee = New DataTable
        dtSubd = New DataTable
        dsSales = New DataSet

        conSales.ConnectionString = DBConStr
        conSales.Open()

        'Get the dates from the picker 
        If IsDate(StartDatePicker.Text) Or IsDate(EndDatePicker.Text) Then
            If IsDate(StartDatePicker.Text) = True Then
                StartDate = DateValue(StartDatePicker.Text)
            Else
                StartDate = DateValue("1/1/1700")
            End If
            If IsDate(EndDatePicker.Text) = True Then
                EndDate = DateValue(EndDatePicker.Text)
            Else
                EndDate = Now.Date
            End If
            ' These two steps move the end to the last second of its day so the "<=" test in the
            ' query takes in the whole day: 3/5 becomes 3/6 00:00, then 3/5 23:59:59.
            EndDate = DateAdd(DateInterval.Day, 1, EndDate)
            EndDate = DateAdd(DateInterval.Second, -1, EndDate)
            'Now make the string appropriately
            If DateValue(StartDate) = DateValue(EndDate) Then
                sCriteria = "Date: " & StartDate.ToShortDateString
            Else
                sCriteria = "Date Range: " & StartDate.ToShortDateString & " - " & EndDate.ToShortDateString
            End If
        End If

        'Most of our results are actually in the Legals master table
        sSQL = "SELECT Jurisdictions.JurisdictionName, Documents.DocNumber, Documents.DocID, " & _
               "Documents.RecordDateTime, Documents.Consideration, Grantors.PartyName AS Grantor, " & _
               "Grantees.PartyName AS Grantee, Instruments.Name AS Instrument, " & _
               "Subdivisions.SubdivisionName, Legals.Lot, Legals.Block, Legals1.Twp, Legals1.Rge, " & _
               "Legals1.Sec " & _
               "FROM Documents " & _
               "INNER JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> " & _
               "LEFT JOIN Parties AS Grantors ON Documents.DocID = Grantors.DocID AND Grantors.PartyType = 1 AND Grantors.SortOrder = 1 " & _
               "LEFT JOIN Parties AS Grantees ON Documents.DocID = Grantees.DocID AND Grantees.PartyType = 2 AND Grantees.SortOrder = 1 " & _
               "LEFT JOIN Legals ON Documents.DocID = Legals.DocID AND Legals.Sort = 1 " & _
               "LEFT JOIN (SELECT Legals.Twp, Legals.Rge, Legals.Sec, Legals.DocID FROM Legals WHERE Legals.Sort = 1) AS Legals1 ON Documents.DocID = Legals1.DocID " & _
               "LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID " & _
               "LEFT JOIN Jurisdictions ON Subdivisions.JurisdictionID = Jurisdictions.JurisdictionID " & _
               "LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " & _
               "WHERE Documents.RecordDateTime >= <DT>" & _
               StartDate.ToString & "</DT> AND Documents.RecordDateTime <= <DT> " & _
               EndDate.ToString & "</DT> AND Instruments.SalesReport = <TRUE /> ORDER BY Jurisdictions.JurisdictionName, Subdivisions.SubdivisionName"

        'Set the command object
        cmdSales.Connection = conSales
        ' The statement holds <TRUE /> and <DT> markers, so it runs only after modMain.SQLCompat;
        ' the per-row queries below carry none and are set as written. It keeps the primary
        ' instrument, the first grantor and grantee (SortOrder = 1) and Lot/Block from the Sort =
        ' 1 legal, and Twp, Rge and Sec from that same Sort = 1 legal row.
        cmdSales.CommandText = modMain.SQLCompat(sSQL)
        ' Debug.WriteLine writes only in debug builds and has no effect on the query.
        Debug.WriteLine(modMain.SQLCompat(sSQL))
        'Set the adapter object
        adpSales.SelectCommand = cmdSales
        'Fill the table
        adpSales.Fill(tblResults)
        ' bSales is decided from the main query alone, before any per-row work, and DoReport reads
        ' it after this method returns.
        If tblResults.Rows.Count > 0 Then
            bSales = True
        Else
            bSales = False
        End If
        ' DoEvents lets the form repaint between the main fill and the per-row queries.
        System.Windows.Forms.Application.DoEvents()
        ' The six display columns are added after the fill, so they are plain string columns that
        ' start empty on every row.
        tblResults.Columns.Add("GrantorX")
        tblResults.Columns.Add("GranteeX")
        tblResults.Columns.Add("SubdivX")
        tblResults.Columns.Add("LotSec")
        tblResults.Columns.Add("BlkTown")
        tblResults.Columns.Add("Range")
        For Each drDoc In tblResults.Rows
            'Various variables from each row
            DocCount = Val(drDoc("DocID") & "")
            Grantor = drDoc("Grantor") & ""
            Grantee = drDoc("Grantee") & ""
            Subdivision = drDoc("SubdivisionName") & ""
            sLot = drDoc("Lot") & ""
            sBlock = drDoc("Block") & ""
            sTown = drDoc("Twp") & ""
            sRange = drDoc("Rge") & ""
            sQuarterSec = drDoc("Sec") & ""
            'First do the greatest parties type 1 - Grantor
            dtGrantor = New DataTable
            ' SortOrder > 1 finds grantors beyond the first one already in the row. Any match
            ' appends four spaces and "*" to the grantor name. This text uses no markers and so is
            ' not passed through SQLCompat.
            sSQL = "SELECT * FROM Parties WHERE DocID = " & DocCount & " AND PartyType = 1 AND SortOrder > 1"
            cmdSales.CommandText = sSQL
            adpSales.SelectCommand = cmdSales
            adpSales.Fill(dtGrantor)
            If dtGrantor.Rows.Count > 0 Then
                drDoc("GrantorX") = Grantor & "    *"
            Else
                drDoc("GrantorX") = Grantor
            End If
            'Do the same for Grantee
            dtGrantee = New DataTable
            ' Same test for grantees (PartyType 2): any grantee past the first adds the "    *"
            ' marker.
            sSQL = "SELECT * FROM Parties WHERE DocID = " & DocCount & " AND PartyType = 2 AND SortOrder > 1"
            cmdSales.CommandText = sSQL
            adpSales.SelectCommand = cmdSales
            adpSales.Fill(dtGrantee)
            If dtGrantee.Rows.Count > 0 Then
                drDoc("GranteeX") = Grantee & "    *"
            Else
                drDoc("GranteeX") = Grantee
            End If
            'Now for the Legals

            'If we've got extra info then just concatenate an "*" on the end
            dtSubd = New DataTable
            ' Legal rows with Sort > 1 mean the document has more than the one legal shown, marked
            ' by three spaces and "*" after the subdivision name.
            sSQL = "SELECT * FROM Legals WHERE DocID = " & DocCount & " AND Sort > 1"
            cmdSales.CommandText = sSQL
            adpSales.SelectCommand = cmdSales
            adpSales.Fill(dtSubd)
            If dtSubd.Rows.Count > 0 Then
                drDoc("SubdivX") = Subdivision & "   *"
            Else
                drDoc("SubdivX") = Subdivision
            End If
            'Then set the real legal columns
            'If they've got Twp, Rge, and Sec put those there
            If sTown & "" <> "" Or sRange & "" <> "" Or sQuarterSec & "" <> "" Then
                drDoc("LotSec") = sQuarterSec
                drDoc("BlkTown") = sTown
                drDoc("Range") = sRange
            Else
                drDoc("LotSec") = sLot
                drDoc("BlkTown") = sBlock
                drDoc("Range") = sRange

            End If
        Next

        ' The DataTable is disconnected, so its rows stay usable after the connection is closed.
        cmdSales.Dispose()
        conSales.Close()
        conSales.Dispose()
        Return tblResults
    End Function

    ''' <summary>
    ''' Takes a Collection of DocIDs and returns a DataSet with four tables. Documents holds one row
    ''' per document with display columns, including the first grantee's formatted address.
    ''' Grantors, Grantees and Legals hold detail rows, each tied to Documents by a DocID relation
    ''' for the report to follow.
    ''' </summary>
    Public Function GetAssessorReportData(col As Collection) As DataSet
        'Return type
        Dim conSales As New OleDb.OleDbConnection
        Dim cmdSales As New OleDb.OleDbCommand
        Dim adpSales As New OleDb.OleDbDataAdapter
        Dim dsSales As DataSet
        Dim tblResults As New DataTable
        Dim EndDate As Date
        Dim StartDate As Date
        Dim sSQL As String = ""
        'For forms
        Dim dtGrantor As DataTable
        Dim dtGrantee As DataTable
        Dim dtSubd As DataTable
        Dim dtLegals As DataTable
        'And some variables
        Dim DocCount As Integer
        Dim Grantor As String
        Dim Grantee As String
        Dim Address1 As String
        Dim Address2 As String
        Dim City As String
        Dim State As String
        Dim Zip As String
        Dim Subdivision As String
        'For the address part
        'For parties/grantees
        Dim dtAddresses As DataTable
        Dim GranteeID As Integer

        'Sub/Sec
        Dim sLot As String
        Dim sBlock As String
        Dim sQuarterSec As String
        Dim sTown As String
        Dim sRange As String

        Dim pDocNumbers As String = ""
        Dim inQuery As String = ""
        Dim sSingleDocID As String = ""

        dtGrantee = New DataTable
        dtAddresses = New DataTable
        dtLegals = New DataTable
        dtSubd = New DataTable
        dsSales = New DataSet

        conSales.ConnectionString = DBConStr
        conSales.Open()

        'REALLY??? DOC ID NOT DOC NUMBER???
        For Each sSingleDocID In col
            If inQuery = "" Then
                inQuery = sSingleDocID
            Else
                inQuery &= ", " & sSingleDocID
            End If
        Next
        pDocNumbers = "Documents.DocID IN (" & inQuery & ")"


        'Most of our results are actually in the Legals master table
        sSQL = "SELECT Documents.DocNumber, Documents.DocID, Documents.Consideration, " & _
                "Grantors.PartyName AS Grantor, Grantees.PartyName AS Grantee, Grantees.PartyID AS GranteeID, " & _
                "Legals.Lot, Legals.Block, Legals.Twp, Legals.Rge, Legals.Sec, Legals.Legal, Legals.Notes, Subdivisions.SubdivisionName, " & _
                "DocInstruments.Book, DocInstruments.Page, RIGHT('000000000000000000000000000000' + DocInstruments.Book, 30) AS BookOrder, RIGHT('0000000000' + DocInstruments.Page, 10) AS PageOrder " & _
                "FROM Documents " & _
                "INNER JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> " & _
                "LEFT JOIN Parties AS Grantors ON Documents.DocID = Grantors.DocID AND Grantors.PartyType = 1 AND Grantors.SortOrder = 1 " & _
                "LEFT JOIN Parties AS Grantees ON Documents.DocID = Grantees.DocID AND Grantees.PartyType = 2 AND Grantees.SortOrder = 1 " & _
                "LEFT JOIN Legals ON Documents.DocID = Legals.DocID AND Legals.Sort = 1 " & _
                "LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID " & _
                "LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " & _
                "WHERE " & pDocNumbers & " " & _
                "ORDER BY BookOrder, PageOrder"

        'Set the command object
        cmdSales.Connection = conSales
        ' BookOrder and PageOrder left-pad Book to 30 and Page to 10 characters with zeros, so
        ' text values sort as numbers. Book "7" becomes ...0007 and sorts before ...0012, where
        ' plain text order would put "12" first.
        cmdSales.CommandText = modMain.SQLCompat(sSQL)
        Debug.WriteLine(modMain.SQLCompat(sSQL))
        'Set the adapter object
        adpSales.SelectCommand = cmdSales
        'Fill the table
        adpSales.Fill(tblResults)
        ' Nothing here sets bSales back to False, so an earlier True value is kept even when this
        ' query returns no rows.
        If tblResults.Rows.Count > 0 Then
            bSales = True
        End If
        System.Windows.Forms.Application.DoEvents()
        tblResults.Columns.Add("GrantorX")
        tblResults.Columns.Add("GranteeX")
        tblResults.Columns.Add("SubdivX")
        tblResults.Columns.Add("LotSec")
        tblResults.Columns.Add("BlkTown")
        tblResults.Columns.Add("Range")
        tblResults.Columns.Add("BookPage")
        tblResults.Columns.Add("FullGrantee")
        For Each w As DataRow In tblResults.Rows
            'Various variables from each row
            DocCount = Val(w("DocID") & "")
            Grantor = w("Grantor") & ""
            Grantee = w("Grantee") & ""
            ' GranteeID is 0 when the document has no first grantee, and the address lookup below
            ' then uses PartyID 0.
            GranteeID = Val(w("GranteeID") & "")
            Subdivision = w("SubdivisionName") & ""
            sLot = w("Lot") & ""
            sBlock = w("Block") & ""
            sTown = w("Twp") & ""
            sRange = w("Rge") & ""
            sQuarterSec = w("Sec") & ""
            Dim strBook As String = w("Book") & ""
            Dim strPage As String = w("Page") & ""
            Dim strBoopahp As String
            ' BookPage is "Book-Page" when either part is present, so Book "12" with Page "" gives
            ' "12-"; when both are empty it is blank.
            If strBook & strPage <> "" Then
                strBoopahp = w("Book") & "-" & w("Page") & ""
            Else
                strBoopahp = ""
            End If
            w("BookPage") = strBoopahp
            dtAddresses = New DataTable
            sSQL = "SELECT * FROM PartyAddresses WHERE PartyID = " & GranteeID
            cmdSales.CommandText = sSQL
            adpSales.SelectCommand = cmdSales
            adpSales.Fill(dtAddresses)
            If dtAddresses.Rows.Count > 0 Then
                ' Each address row overwrites the five variables, so with several addresses the
                ' last row returned supplies the values.
                For Each a As DataRow In dtAddresses.Rows
                    If a("Address1") IsNot System.Convert.DBNull Then
                        Address1 = a("Address1") & ""
                    Else
                        Address1 = ""
                    End If
                    If a("Address2") IsNot System.Convert.DBNull Then
                        Address2 = a("Address2") & ""
                    Else
                        Address2 = ""
                    End If
                    If a("City") IsNot System.Convert.DBNull Then
                        City = a("City") & ""
                    Else
                        City = ""
                    End If
                    If a("State") IsNot System.Convert.DBNull Then
                        State = a("State") & ""
                    Else
                        State = ""
                    End If
                    If a("Zip") IsNot System.Convert.DBNull Then
                        Zip = a("Zip") & ""
                    Else
                        Zip = ""
                    End If
                Next
            Else
                Address1 = ""
                Address2 = ""
                City = ""
                State = ""
                Zip = ""

            End If
            ' The grantee name and address go into a CustomerInfo, and FormatAddress turns it into
            ' the text stored in FullGrantee.
            Dim ngAddr As New EnumsAndStructs.CustomerInfo
            ngAddr.Name = Grantee & ""
            ngAddr.Address1 = Address1 & ""
            ngAddr.Address2 = Address2 & ""
            ngAddr.City = City & ""
            ngAddr.State = State & ""
            ngAddr.Zip = Zip & ""
            w("FullGrantee") = FormatAddress(ngAddr)

            'If we've got extra info then just concatenate an "*" on the end
            dtSubd = New DataTable
            sSQL = "SELECT * FROM Legals WHERE DocID = " & DocCount & " AND Sort > 1"
            cmdSales.CommandText = sSQL
            adpSales.SelectCommand = cmdSales
            adpSales.Fill(dtSubd)
            ' Same marker rule as in GetReportData: any legal with Sort > 1 adds "   *" to the
            ' subdivision.
            If dtSubd.Rows.Count > 0 Then
                w("SubdivX") = Subdivision & "   *"
            Else
                w("SubdivX") = Subdivision
            End If

            'Then set the real legal columns
            'If they've got Twp Rge and Sec put those there
            If sTown & "" <> "" Or sRange & "" <> "" Or sQuarterSec & "" <> "" Then
                w("LotSec") = sQuarterSec
                w("BlkTown") = sTown
                w("Range") = sRange
            Else
                w("LotSec") = sLot
                w("BlkTown") = sBlock
                w("Range") = sRange
            End If
        Next

        ' The name "Documents" is required: the three relations below and the report's DataMember
        ' find the table by it.
        tblResults.TableName = "Documents"
        dsSales.Tables.Add(tblResults)

        'Grantors
        dtGrantor = New DataTable
        ' One query fetches the additional grantors (SortOrder > 1) for all the listed documents
        ' at once, instead of one query per document.
        sSQL = "SELECT PartyName, Parties.DocID " & _
            "FROM Parties " & _
           "WHERE Parties.DocID in(" & _
             inQuery & _
             ") AND Parties.PartyType = 1 and Parties.SortOrder > 1" & _
           " ORDER BY Parties.SortOrder"
        cmdSales.Connection = conSales
        cmdSales.CommandText = modMain.SQLCompat(sSQL)
        adpSales.SelectCommand = cmdSales
        adpSales.Fill(dtGrantor)
        dtGrantor.TableName = "Grantors"
        dsSales.Tables.Add(dtGrantor)
        ' With default settings, Relations.Add creates constraints. Each Documents.DocID must then
        ' be unique, and every Grantors.DocID must have a parent row, or it throws.
        dsSales.Relations.Add("AdditionalGrantors", dsSales.Tables("Documents").Columns("DocID"), dsSales.Tables("Grantors").Columns("DocID"))

        'Grantees
        dtGrantee = New DataTable
        ' The LEFT JOIN keeps grantees that have no address. A grantee with several address rows
        ' appears once per address.
        sSQL = "SELECT PartyName, Parties.DocID, Address1, Address2, City, State, Zip " & _
                "FROM Parties " & _
                "LEFT JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID " & _
                "WHERE Parties.DocID IN(" & _
                      inQuery & _
                      ") AND Parties.PartyType = 2 and Parties.SortOrder > 1" & _
                " ORDER BY Parties.SortOrder"
        cmdSales.Connection = conSales
        cmdSales.CommandText = modMain.SQLCompat(sSQL)
        adpSales.SelectCommand = cmdSales
        adpSales.Fill(dtGrantee)
        System.Windows.Forms.Application.DoEvents()
        ' PartyInfo holds each extra grantee's name and address formatted by FormatAddress;
        ' missing values become empty strings through the "" appends.
        dtGrantee.Columns.Add("PartyInfo")
        For Each rwAdder As DataRow In dtGrantee.Rows
            Dim PartyInfo As New EnumsAndStructs.CustomerInfo
            PartyInfo.Name = rwAdder("PartyName") & ""
            PartyInfo.Address1 = rwAdder("Address1") & ""
            PartyInfo.Address2 = rwAdder("Address2") & ""
            PartyInfo.City = rwAdder("City") & ""
            PartyInfo.State = rwAdder("State") & ""
            PartyInfo.Zip = rwAdder("Zip") & ""
            rwAdder("PartyInfo") = modMain.FormatAddress(PartyInfo)
            System.Windows.Forms.Application.DoEvents()
        Next
        dtGrantee.TableName = "Grantees"
        dsSales.Tables.Add(dtGrantee)
        dsSales.Relations.Add("AdditionalGrantees", dsSales.Tables("Documents").Columns("DocID"), dsSales.Tables("Grantees").Columns("DocID"))

        'Legals
        sSQL = "SELECT Legals.DocID, Legals.Lot, Legals.Block, Legals.Sec, Legals.Twp, Legals.Rge, Legals.Legal, " & _
                "Legals.Notes, Cities.CityName, Subdivisions.SubdivisionName, Legals.Custom1, Legals.Custom2, " & _
                "Legals.Custom3 " & _
                "FROM Legals " & _
                "LEFT JOIN Cities ON Legals.CityID = Cities.CityID " & _
                "LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID " & _
                "WHERE Legals.DocID IN(" & _
                      inQuery & _
                      ") ORDER BY Legals.Sort"
        ' Unlike the Documents query, this one returns every legal, including Sort = 1, ordered by
        ' Sort, along with city and custom fields.
        cmdSales.Connection = conSales
        cmdSales.CommandText = modMain.SQLCompat(sSQL)
        adpSales.SelectCommand = cmdSales
        adpSales.Fill(dtLegals)
        dtLegals.TableName = "Legals"
        dsSales.Tables.Add(dtLegals)
        ' SubLegals links each document to all its legal rows under the same constraint rules as
        ' the two party relations.
        dsSales.Relations.Add("SubLegals", dsSales.Tables("Documents").Columns("DocID"), dsSales.Tables("Legals").Columns("DocID"))


        cmdSales.Dispose()
        conSales.Close()
        conSales.Dispose()
        Return dsSales
    End Function

    ''' <summary>
    ''' Returns the DocIDs of documents whose primary instrument is flagged for the sales report,
    ''' limited to the recording range when a picker holds a date. As a side effect it sets
    ''' sCriteria, which DoAssessorReport then hands to the report.
    ''' </summary>
    Public Function GetDocList() As Collection
        Dim oOwner As NameValuePair
        Dim colDocs As Collection
        Dim sc As New OleDb.OleDbConnection
        Dim cmdSales As New OleDb.OleDbCommand
        Dim sWHERE As String = ""
        Dim sSQL As String = ""
        Dim EndDate As Date
        Dim StartDate As Date
        Dim rdFill As OleDb.OleDbDataReader

        Dim sFrom As String = "" 'Clauses required to get a valid SQL result based on selected criteria
        Dim strWhatFieldsToGet As String = ""

        colDocs = New Collection 'our list of (active) documents 


        'Get the dates from the picker
        If IsDate(StartDatePicker.Text) Or IsDate(EndDatePicker.Text) Then
            If IsDate(StartDatePicker.Text) = True Then
                StartDate = DateValue(StartDatePicker.Text)
            Else
                StartDate = DateValue("1/1/1700")
            End If
            If IsDate(EndDatePicker.Text) = True Then
                EndDate = DateValue(EndDatePicker.Text)
            Else
                EndDate = Now.Date
            End If
            'Now make the string appropriately
            'Added  to restrict records to those before the end date
            sCriteria = "By Date: " & StartDate.ToShortDateString & " - " & EndDate.ToShortDateString
            ' The end date is moved to midnight of the next day and compared with "<", so the
            ' whole end day is included; end 3/5 gives RecordDateTime < 3/6 00:00.
            EndDate = DateAdd(DateInterval.Day, 1, EndDate)
            ' The clause ends in "AND " so it joins the instrument test below. When no date was
            ' entered it stays empty and no date filter applies.
            sWHERE = "Documents.RecordDateTime >= <DT>" & StartDate.ToString & "</DT> AND Documents.RecordDateTime < <DT>" & EndDate.ToString & "</DT> AND "
        End If

        sFrom &= "INNER JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> "
        ' INNER JOIN drops documents whose primary instrument has no Instruments row, since only
        ' those rows carry the SalesReport flag.
        sFrom &= "INNER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID "

        sSQL = "SELECT Documents.DocID " & _
               "FROM Documents " & sFrom & _
               "WHERE " & sWHERE & "Instruments.SalesReport = <TRUE />"
        Debug.WriteLine(modMain.SQLCompat(sSQL))
        sc.ConnectionString = DBConStr
        sc.Open()

        cmdSales.Connection = sc
        cmdSales.CommandText = modMain.SQLCompat(sSQL)
        rdFill = cmdSales.ExecuteReader

        While rdFill.Read
            ' IDs are added without keys, in the order the reader returns them.
            colDocs.Add(rdFill("DocID"))
        End While

        rdFill.Close()
        cmdSales.Dispose()
        sc.Close()
        sc.Dispose()


        Return colDocs
    End Function

    Private Sub txtDateStart_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Replaces the start picker's text with AutoFormatDate's result when focus leaves it.
        StartDatePicker.Text = AutoFormatDate(StartDatePicker.Text)
    End Sub

    Private Sub txtDateEnd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same rewrite for the end picker.
        EndDatePicker.Text = AutoFormatDate(EndDatePicker.Text)
    End Sub

    ''' <summary>
    ''' Builds the jurisdiction report. GetReportData must run before sCriteria and bSales are read,
    ''' because it sets both.
    ''' </summary>
    Public Sub DoReport(Preview As Boolean)
        'This is the actual print engine
        Dim rptSalesRep As New rptSales
        Dim prevSales As New frmPreview(Me)

        rptSalesRep.DataSource = GetReportData()
        rptSalesRep.CriteriaString = sCriteria
        If bSales = True Then ' copied from exp logic
            rptSalesRep.Run()
            System.Windows.Forms.Application.DoEvents()
            prevSales.arView.Document = rptSalesRep.Document
            prevSales.Text = "Sales Report"
            ' The preview opens as an MDI child of this form's owner, and the report document is
            ' passed over through arView.
            prevSales.MdiParent = Owner
            prevSales.Show()
        Else
            MessageBox.Show("There are no records in the selected date range.")
        End If
    End Sub
    ''' <summary>
    ''' Builds the Land Transfer report. GetDocList runs first, setting sCriteria and giving the
    ''' IDs, so GetAssessorReportData is only called with a non-empty list.
    ''' </summary>
    Public Sub DoAssessorReport(Preview As Boolean)
        Dim rptSalesReps As New rptSalesAssessors
        Dim prevSales As New frmPreview(Me)
        Dim colDocs As Collection

        colDocs = GetDocList()
        If colDocs.Count > 0 Then
            'DataMember: tell the report which table to use
            rptSalesReps.DataSource = GetAssessorReportData(colDocs)
            ' DataMember picks the Documents table as the report's main rows out of the four
            ' tables in the DataSet.
            rptSalesReps.DataMember = "Documents"
            rptSalesReps.CriteriaString = sCriteria
            rptSalesReps.Run()
            System.Windows.Forms.Application.DoEvents()
            prevSales.arView.Document = rptSalesReps.Document
            prevSales.Text = "Land Transfer Report"
            prevSales.MdiParent = Owner
            prevSales.Show()
        Else
            MessageBox.Show("There are no records in the selected date range.")
        End If
    End Sub


    ''' <summary>
    ''' Disables the date and format group boxes and both buttons while a report runs. The Activated
    ''' handler calls this with False, so the form is unlocked again when it next becomes active.
    ''' </summary>
    Public Sub SetFormLockState(Locked As Boolean)

        Dim allowEdits As Boolean = Not Locked

        gbDate.Enabled = allowEdits
        gbFormat.Enabled = allowEdits

        btnCancel.Enabled = allowEdits
        btnPreview.Enabled = allowEdits

        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        Dim sControlState As String

        ' The radio state is saved before validation, so it is stored even when the checks below
        ' stop the report.
        sControlState = css.GetState
        AppOptions.SetOption("sales_report_options", sControlState, Nothing, Nothing)

        ' Only the start picker is required; a blank end picker falls back to today in the data
        ' routines.
        If StartDatePicker.Text = "" Then

            MessageBox.Show("Please enter a date range")
            StartDatePicker.Focus()

        ElseIf radBookPage.Checked = False And radJurisdiction.Checked = False Then

            MessageBox.Show("Please select a report format")

        Else
            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()
            SetFormLockState(True)
            ' radJurisdiction selects the flat report; otherwise radBookPage must be checked,
            ' given the test above, and the assessor report runs.
            If radJurisdiction.Checked Then
                DoReport(True)
            Else
                DoAssessorReport(True)
            End If
            Me.Cursor = Cursors.Default
            System.Windows.Forms.Application.DoEvents()
            ' The form is hidden, not closed, after either a preview or a no-records message, and
            ' stays locked until it is activated again.
            Me.Hide()
        End If
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'Back door
        Me.Close()
    End Sub

    Private Sub frmSalesReport_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated

        SetFormLockState(False)

    End Sub

    Private Sub frmSalesReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sControlState As String

        ' Controls must be registered with css before SetState so that the saved string can be
        ' applied to them.
        css.AddControl(radJurisdiction)
        css.AddControl(radBookPage)

        sControlState = AppOptions.GetOption("sales_report_options")
        ' An empty saved option is skipped, leaving the radio buttons at their designer defaults.
        If sControlState <> "" Then
            css.SetState(sControlState)
        End If

        ' The Book/Page option's caption is built from BookLabel and PageLabel rather than fixed
        ' text.
        radBookPage.Text = "By " & BookLabel & " and " & PageLabel
    End Sub
End Class
End Namespace
