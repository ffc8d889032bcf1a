Imports System.Data.OleDb
Imports DDCssLib


Namespace BrateNo
Public Class PageMismatchesReport
#Region "Variables"
    ''' <summary>
    ''' An empty string means no bound on that side.
    ''' </summary>
    Private _dateFrom As String = ""
    Private _dateTo As String = ""
    Private _documentFrom As String = ""
    Private _documentTo As String = ""
    Private _yearGrouping As Boolean = False
    Private _excludeDocsWithoutImage As Boolean = False
    Private _excludeRestricted As Boolean = False
    Private _currentRow As Integer = 0
#End Region

#Region "Properties"
    Public WriteOnly Property YearGrouping() As Boolean
        Set(ByVal Value As Boolean)
            _yearGrouping = Value
        End Set
    End Property
    Public WriteOnly Property ExcludeDocsWithoutImage() As Boolean
        Set(ByVal Value As Boolean)
            _excludeDocsWithoutImage = Value
        End Set
    End Property
    Public WriteOnly Property ExcludeRestricted() As Boolean
        Set(ByVal Value As Boolean)
            _excludeRestricted = Value
        End Set
    End Property
    ''' <summary> The DateFrom portion of date criteria.</summary>
    Public WriteOnly Property DateFrom() As String
        Set(ByVal Value As String)
            _dateFrom = Value
        End Set
    End Property
    ''' <summary> The DateTo portion of date criteria.</summary>
    Public WriteOnly Property DateTo() As String
        Set(ByVal Value As String)
            _dateTo = Value
        End Set
    End Property
    ''' <summary> The lower bound of the document number criteria. </summary>
    Public WriteOnly Property DocumentFrom() As String
        Set(ByVal Value As String)
            _documentFrom = Value
        End Set
    End Property
    ''' <summary> The upper bound of the document number criteria.</summary>
    Public WriteOnly Property DocumentTo() As String
        Set(ByVal Value As String)
            _documentTo = Value
        End Set
    End Property
#End Region

#Region "Private Methods"

    ''' <summary> Fills in the "Page x of y" text of the page footer </summary>
    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' txtPage is a running page count, which gives the current page number. txtPageCount gives
        ' the total page count. Both are hidden and only feed this text.
        Me.txtPageOf.Text = "Page " & Me.txtPage.Text & " of " & Me.txtPageCount.Text
    End Sub

    ''' <summary> Assigns the data source for the report </summary>
    Private Sub DocumentStatisticsReport_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' GetReportData also adds the query parameters, so the criteria properties must be set
        ' before the report runs.
        Me.DataSource = Me.GetReportData()
        Me.CountyLabel.Text = AppOptions.GetOption("county_name")
        Me.CurrentDateLabel.Text = Now.ToLongDateString & " " & Now.ToShortTimeString
        Me.CriteriaTextBox.Text = GetCriteria()
    End Sub

    ''' <summary> Alternates the shading of each row</summary>
    ''' <remarks>   This is an alternative to the built-in alternating backcolor proprty that 
    '''             was not working. </remarks>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles Detail1.Format
        ' The counter is 1 on the first detail row, so odd rows are white and even rows are gray.
        _currentRow += 1
        If _currentRow Mod 2 = 0 Then
            Me.Detail1.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
        Else
            Me.Detail1.BackColor = System.Drawing.Color.White
        End If
    End Sub

    ''' <summary> Get the data for the report</summary>
    Private Function GetReportData() As DataTable
        ' Create the datasource and connections we need to talk to the database
        Dim StatDataConnection As New OleDbConnection
        Dim StatDataCommand As New OleDbCommand
        Dim StatDataAdapter As New OleDbDataAdapter
        Dim StatDataTable As New DataTable
        ' The image count is one per joined image row of type 1. With the LEFT OUTER join, a
        ' document without images gives one null row and counts 0. HAVING keeps only documents
        ' whose count differs from Pages, so a 3-page document with 2 images is listed. The
        ' Restricted filter is part of the instrument join condition.
        Dim statSQLString As String

        ' Set up the SQL for the query
        statSQLString = "SELECT DOC.DocNumber, DOC.RecordDateTime, INS.Name AS InstrumentName, DOC.Pages, " & _
                            "SUM(CASE WHEN IMG.ImageID IS NULL THEN 0 ELSE 1 END) AS ImagesCount " & _
                        "FROM Documents DOC " & _
                        "INNER JOIN DocInstruments DI ON DI.DocID = DOC.DocID " & _
                        "INNER JOIN Instruments INS ON INS.InstrumentID = DI.InstrumentID " & _
                        If(_excludeRestricted, "AND INS.Restricted = 0 ", "") & _
                        If(_excludeDocsWithoutImage, "INNER ", "LEFT OUTER ") & _
                        "JOIN Images IMG ON IMG.DocID = DOC.DocID AND IMG.ImageTypeID = 1 " & _
                        GetDynamicWhereClause(StatDataCommand, "WHERE ") & _
                        "GROUP BY DOC.DocNumber, DOC.RecordDateTime, INS.Name, DOC.Pages " & _
                        "HAVING SUM(CASE WHEN IMG.ImageID IS NULL THEN 0 ELSE 1 END) <> DOC.Pages " & _
                        "ORDER BY DOC.RecordDateTime"
        ' Set up the connection and the command we need to talk to the database
        StatDataConnection.ConnectionString = DBConStr
        StatDataConnection.Open()
        StatDataCommand.Connection = StatDataConnection
        StatDataCommand.CommandText = statSQLString
        ' Fetch the data using the command we setup and the type of statistics to compile
        StatDataAdapter.SelectCommand = StatDataCommand
        Try
            StatDataAdapter.Fill(StatDataTable)
        Finally
            StatDataConnection.Dispose()
        End Try
        Return StatDataTable
    End Function
    ''' <summary>Builds the SQL where clause</summary>
    ''' <param name="command">The command that receives the criteria values as parameters.</param>
    ''' <param name="whereOrAnd">The operator that separates individual criteria statements.</param>
    Private Function GetDynamicWhereClause(ByVal command As OleDbCommand, Optional ByVal whereOrAnd As String = "AND ") As String
        Dim result As String = ""
        ' Parameters are added in the same order as the "?" placeholders they fill. OLE DB binds
        ' them by position and ignores the names, so reordering these blocks would swap the
        ' values.
        If _dateFrom <> "" Then
            result &= whereOrAnd & "DOC.RecordDateTime >= ? "
            command.Parameters.AddWithValue("@DateFrom", _dateFrom)
            ' After the first criterion is written, every later one is joined with AND.
            whereOrAnd = "AND "
        End If
        If _dateTo <> "" Then
            result &= whereOrAnd & "DOC.RecordDateTime < ? "
            ' The upper bound is exclusive and moved one day forward, so records made at any time
            ' on the DateTo day still match. A DateTo of day N becomes "< day N+1". CDate throws
            ' if the text is not a valid date.
            command.Parameters.AddWithValue("@DateTo", CDate(_dateTo).AddDays(1).ToShortDateString())
            whereOrAnd = "AND "
        End If
        If _documentFrom <> "" Then
            result &= whereOrAnd & "DOC.DocNumber >= ? "
            command.Parameters.AddWithValue("@DocumentFrom", _documentFrom)
            whereOrAnd = "AND "
        End If
        If _documentTo <> "" Then
            result &= whereOrAnd & "DOC.DocNumber <= ? "
            command.Parameters.AddWithValue("@DocumentTo", _documentTo)
            whereOrAnd = "AND "
        End If
        ' With no criteria this returns just a space. The trailing space keeps the next clause
        ' separate from the last placeholder.
        Return result & " "
    End Function
    ''' <summary> Gets the documentnumber portion of the criteria that are displayed at the top of the report </summary>
    ''' <remarks>  This is declared as a separate method for clarity when populating the criteria in sub GetCriteria</remarks>
    Private Function GetDocumentNumberCriteria() As String
        Dim documentNumberCriteria As String = ""
        Dim documentNumberCriteriaValue As String = ""

        If _documentFrom <> "" Then
            documentNumberCriteria = "; Document Number After "
            documentNumberCriteriaValue = _documentFrom
        End If
        If _documentTo <> "" Then
            If documentNumberCriteria = "" Then
                documentNumberCriteria = "; Document Number Before "
                documentNumberCriteriaValue = _documentTo
            Else
                documentNumberCriteria = "; Document Number Between "
                documentNumberCriteriaValue = _documentFrom & " And " & _documentTo
            End If
        End If
        Return documentNumberCriteria & documentNumberCriteriaValue
    End Function
    ''' <summary> Populates the criteria that are displayed at the top of the report </summary>
    ''' <remarks> The resulting string should be presised for mat "Criteria: Criteria 1&&Value1; Criteria 2&&Value2; ..." </remarks>
    Private Function GetCriteria() As String
        Dim criteria As String = ""
        Dim seperator As String = ""
        Dim dateCriteria As String = ""
        Dim dateCriteriaValue As String = ""

        ' The separator is set only when a date criterion exists. Without one, the images clause
        ' starts the text with no leading "; ". For example, DateFrom alone gives "Recorded after
        ' X; Includes Documents Without Images; Includes Restricted Documents".
        If _dateFrom <> "" Then
            dateCriteria = "Recorded after "
            dateCriteriaValue = _dateFrom
            seperator = "; "
        End If
        If _dateTo <> "" Then
            If dateCriteria = "" Then
                dateCriteria = "Recorded before "
                dateCriteriaValue = _dateTo
            Else
                dateCriteria = "Recorded between "
                dateCriteriaValue = _dateFrom & " And " & _dateTo
            End If
            seperator = "; "
        End If
        criteria = dateCriteria & dateCriteriaValue

        ' Add additional criteria
        If _excludeDocsWithoutImage Then
            criteria &= seperator & "Excludes "
        Else
            criteria &= seperator & "Includes "
        End If
        criteria &= "Documents Without Images"

        If _excludeRestricted Then
            ' The images clause is always present, so this clause always needs its own separator.
            criteria &= "; Excludes "
        Else
            criteria &= "; Includes "
        End If
        criteria &= "Restricted Documents"

        ' The document number text carries its own leading "; ", so it is appended last.
        Return criteria & GetDocumentNumberCriteria()
    End Function

#End Region
End Class
End Namespace
