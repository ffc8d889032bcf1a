' Renders an index of recorded documents sorted by grantee in a legal-size layout, with one detail
' section per document row. ReportStart wires up the subreports and header labels from application
' options. For each detail, Detail1_Format reads the next row of the Documents table through a
' running row counter. It then queries the database for that document's other grantees, its
' grantors, related documents in both directions and its legal descriptions, and binds each result
' to a subreport. The grantee's first letter, captured when each page starts, is shared by
' PageStart, Format and AfterPrint to break pages by letter and, in duplex mode, to choose
' keep-together and header hiding from the page number's parity.
Imports System.Data.OleDb

Namespace BrateNo
Public Class rptIndexByGranteeLglSize

    ''' <summary>
    ''' Index of the next row to read from the data source's Documents table. It advances once per
    ''' formatted detail, and its parity drives the alternating shading.
    ''' </summary>
    Private mRow As Int32 = 0
    Public PageBreakByLetter As Boolean
    Public DoShading As Boolean
    Public ShowCollateralInfo As Boolean
    Public ShowLegals As Boolean
    Public CriteriaString As String
    ''' <summary>
    ''' When set, letter breaks also test whether the current page number is even or odd, adjusting
    ''' keep-together, header hiding and pbDuplex.
    ''' </summary>
    Public bDuplex As Boolean
    ''' <summary>
    ''' Copied onto Detail1.KeepTogether at the end of every detail format.
    ''' </summary>
    Public bKeepTogether As Boolean = True
    Private iDocCount As Int32
    Private iPageCount As Int32
    ''' <summary>
    ''' Reset to zero in ReportStart and incremented in PageStart, so the first page is 1. The
    ''' duplex logic tests only its parity.
    ''' </summary>
    Private iCurrentPageNumber As Int32
    Private bHideHeader As Boolean

    Private Sub rptIndexByGranteeLglSize_PageStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PageStart
        iCurrentPageNumber = iCurrentPageNumber + 1

        ' sLetter is assigned only here, so Format and AfterPrint compare against the grantee
        ' initial as it stood when the current page began.
        sLetter = Left(txtGrantee.Text, 1).ToUpper

        ' From page 2 on in duplex mode, the header is hidden on an even page that starts a new
        ' letter and shown on every other page. Example: a change from A to B seen on page 4 hides
        ' it, while the same change on page 5 shows it.
        If (bDuplex) AndAlso (iCurrentPageNumber > 1) Then
            If sLetter <> sPrevLetter AndAlso iCurrentPageNumber Mod 2 = 0 Then
                HideHeader(True)
            Else
                HideHeader(False)
            End If
        End If


    End Sub

    Private Sub rptIndexByGranteeLglSize_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Dim rpt As Reports.FeeAndReceptionRelatedInformationSubreport
        Dim rptInfo As New BrateNo.Common.Reports.InitializationInfo.FeeAndReceptionRelatedInformationSubreportInitializationInfo
        rptInfo.BookLabel = BookLabel
        rptInfo.PageLabel = PageLabel

        ' Two instances of the same related-information subreport share one init info and differ
        ' only by title. Detail1_Format later swaps only their DataSource and keeps these
        ' instances.
        rpt = New Reports.FeeAndReceptionRelatedInformationSubreport(rptInfo)
        rpt.SetTitle("Relates To:")
        Me.subRelateTo.Report = rpt
        rpt = New Reports.FeeAndReceptionRelatedInformationSubreport(rptInfo)
        rpt.SetTitle("Relates From:")
        Me.subRelateFrom.Report = rpt

        lblCountyName.Text = AppOptions.GetOption("county_name")
        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        lblCriteria.Text = Me.CriteriaString

        ' These party and legals subreports are placeholders; each detail format replaces them
        ' with fresh instances.
        Me.SubGrantors.Report = New rptSubParty
        Me.subGrantees.Report = New rptSubParty
        Me.subLegals.Report = New rptSubIRLegalsLglSize
        DirectCast(Me.subLegals.Report, rptSubIRLegalsLglSize).SubdivisionOnly = (AppOptions.GetOption("lgl_subdiv_only") = "yes")
        DirectCast(Me.subLegals.Report, rptSubIRLegalsLglSize).UseStr = (AppOptions.GetOption("use_str") = "yes")

        iCurrentPageNumber = 0

        If AppOptions.GetOption("use_long_time_format") = "yes" Then
            Me.TextBox10.OutputFormat = "M/d/yyyy h:mm:ss tt"
        Else
            Me.TextBox10.OutputFormat = "M/d/yyyy h:mm tt"
        End If

        If modMain.ShowVolCert Then
            Me.lblVol.Visible = True
            Me.lblVol.Text = modMain.VolCertLabel
            Me.txtVol.Visible = True
        Else
            lblVol.Visible = False
            txtVol.Visible = False
        End If

        BookReportLabel.Text = modMain.BookLabel
        PageReportLabel.Text = modMain.PageLabel

    End Sub

    Private Sub Detail1_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.AfterPrint
        ' Compares the page-start letter with the initial of the detail just printed. In duplex
        ' mode keep-together is cleared, and it is set back to FirstDetail only when the letters
        ' differ and the page is odd.
        If sLetter <> Left(Me.txtGrantee.Text, 1).ToUpper Then
            If bDuplex Then
                Me.GroupHeader1.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.None
                If iCurrentPageNumber Mod 2 = 0 Then
                Else
                    Me.GroupHeader1.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.FirstDetail
                End If
            End If
        Else
            If bDuplex Then
                Me.GroupHeader1.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.None
            End If
        End If
    End Sub


    Private sLetter As String
    Private sPrevLetter As String

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

        Dim dbConnection As New OleDbConnection
        Dim dbCommand As New OleDbCommand
        Dim dbDataAdapter As New OleDbDataAdapter
        Dim dbReader As OleDbDataReader
        Dim DocInfoRow As System.Data.DataRow
        Dim dtGrantors As New DataTable
        Dim dtGrantees As New DataTable
        Dim dtRelateTo As New DataTable
        Dim dtRelateFrom As New DataTable
        Dim dtLegals As New DataTable
        Dim lDocID As Long = CLng(txtDocID.Value)
        ' Appending an empty string turns a Nothing text into "", and Val of that yields 0.
        Dim lPartyID As Long = Val(txtPartyID.Text & "")
        Dim sSQL As String

        ' Disabled for every detail; the letter-break logic below enables it only for a new letter
        ' on an even duplex page.
        Me.pbDuplex.Enabled = False ' set default

        bHideHeader = False

        ' Queries run only while rows remain; past the last row DocInfoRow stays Nothing, which
        ' the bookmark step checks.
        If Me.DataSource.Tables("Documents").Rows.Count > mRow Then

            DocInfoRow = Me.DataSource.Tables("Documents").Rows(mRow)
            iDocCount = iDocCount + 1

            'get related docs
            dbConnection.ConnectionString = DBConStr
            ' One connection serves all five queries and is closed after the legals fill.
            dbConnection.Open()
            dbCommand.Connection = dbConnection
            ' Grantees are PartyType 2 minus the party this detail row is for, so the subreport
            ' lists only the other grantees; grantors below are all PartyType 1 parties.
            dbCommand.CommandText = "Select DocID, PartyName From Parties Where DocID = " & lDocID & " And PartyType = 2 AND PartyID <> " & lPartyID & " Order by SortOrder"
            dbDataAdapter.SelectCommand = dbCommand
            dbDataAdapter.Fill(dtGrantees)

            dbCommand.CommandText = "Select DocID, PartyName From Parties Where DocID = " & lDocID & " And PartyType = 1 Order by SortOrder"
            dbDataAdapter.SelectCommand = dbCommand
            dbDataAdapter.Fill(dtGrantors)

            ' Relates To merges two sources. One is references stored only as number, book and
            ' page (RelatedDocID <= 0, with a blank instrument name). The other is references
            ' linked to an existing document, whose primary instrument supplies book, page and
            ' name. UNION also removes duplicate rows.
            sSQL = "Select RelatedDocs.DocID, RelatedDocs.RelatedDocNumber AS DocumentNumber, " _
                & "RelatedDocs.RelatedBook AS Book, RelatedDocs.RelatedPage AS Page, " _
                & "'' AS InstrumentName, PrimaryID " _
                & "FROM RelatedDocs WHERE RelatedDocs.DocID = " & lDocID & " " _
                & "AND RelatedDocs.RelatedDocID <= 0 " _
                & "UNION SELECT RelatedDocs.DocID, Documents.DocNumber, " _
                & "DocInstruments.Book, DocInstruments.Page, " _
                & "Instruments.Name AS InstrumentName, PrimaryID " _
                & "FROM RelatedDocs INNER JOIN Documents " _
                & "ON RelatedDocs.RelatedDocID = Documents.DocID LEFT JOIN DocInstruments " _
                & "ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> LEFT JOIN Instruments " _
                & "ON DocInstruments.InstrumentID = Instruments.InstrumentID " _
                & "WHERE RelatedDocs.DocID = " & lDocID

            dbCommand.CommandText = SQLCompat(sSQL)
            dbDataAdapter.SelectCommand = dbCommand
            dbDataAdapter.Fill(dtRelateTo)

            ' Relates From finds documents whose RelatedDocs entries point at this one.
            ' RIGHT(zeros + value, n) left-pads text so it sorts like a number: '95' becomes 18
            ' zeros plus 95 and sorts before '120', which becomes 17 zeros plus 120.
            sSQL = "SELECT RelatedDocs.RelatedDocID AS DocID, Documents.DocNumber as DocumentNumber, " _
                & "DocInstruments.Book, DocInstruments.Page, Instruments.Name as InstrumentName, " _
                & "PrimaryID, RIGHT('00000000000000000000' + Documents.DocNumber, 20) AS DocOrder, " _
                & "RIGHT('00000000000000000000' + RelatedDocs.RelatedDocNumber, 20) AS RelatedDocOrder, " _
                & "RIGHT('000000000000000000000000000000' + RelatedDocs.RelatedBook, 30) AS BookOrder, " _
                & "RIGHT('0000000000' + RelatedDocs.RelatedPage, 10) AS PageOrder " _
                & "FROM RelatedDocs INNER JOIN Documents " _
                & "ON RelatedDocs.DocID = Documents.DocID LEFT JOIN DocInstruments " _
                & "ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> LEFT JOIN Instruments " _
                & "ON DocInstruments.InstrumentID = Instruments.InstrumentID " _
                & "WHERE RelatedDocs.RelatedDocID IN (" & lDocID & ") " _
                & "ORDER BY Documents.RecordDateTime, DocOrder, RelatedDocOrder, BookOrder, PageOrder"
            dbCommand.CommandText = SQLCompat(sSQL)
            dbDataAdapter.SelectCommand = dbCommand
            dbDataAdapter.Fill(dtRelateFrom)

            'legals
            dbCommand.CommandText = "SELECT Legals.DocID, Legals.Block, Legals.Lot, Legals.Twp, Legals.Rge, Legals.Sec, " _
                    & "Legals.Legal, Legals.Notes, Legals.Custom1, Legals.Custom2, Legals.Custom3, " _
                    & "Cities.CityName, Subdivisions.SubdivisionName, " _
                  & "CASE WHEN Legals.AbstractNumber = 0 THEN NULL ELSE Legals.AbstractNumber END As AbstractNumber, Legals.SurveyName " _
                    & "FROM (Legals LEFT JOIN Cities ON Legals.CityID = Cities.CityID) " _
                    & "LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID " _
                    & "WHERE Legals.DocID = " & lDocID & " " _
                    & "ORDER BY Legals.Sort"

            dbDataAdapter.SelectCommand = dbCommand
            dbDataAdapter.Fill(dtLegals)

            dbCommand.Dispose()
            dbConnection.Close()
            dbConnection.Dispose()

            ' Each detail gets new party subreport instances before its tables are bound.
            Me.subGrantees.Report = New rptSubParty
            Me.subGrantees.Report.DataSource = dtGrantees

            Me.SubGrantors.Report = New rptSubParty
            Me.SubGrantors.Report.DataSource = dtGrantors
            Me.subRelateTo.Report.DataSource = dtRelateTo
            Me.subRelateFrom.Report.DataSource = dtRelateFrom

            ' The metes variant receives only SubdivisionOnly, while the standard variant also
            ' gets UseStr.
            If AppOptions.GetOption("use_metes") = "yes" Then
                Me.subLegals.Report = New rptSubIRLegalsLglSizeMetes
                DirectCast(Me.subLegals.Report, rptSubIRLegalsLglSizeMetes).SubdivisionOnly = (AppOptions.GetOption("lgl_subdiv_only") = "yes")
            Else
                Me.subLegals.Report = New rptSubIRLegalsLglSize
                DirectCast(Me.subLegals.Report, rptSubIRLegalsLglSize).SubdivisionOnly = (AppOptions.GetOption("lgl_subdiv_only") = "yes")
                DirectCast(Me.subLegals.Report, rptSubIRLegalsLglSize).UseStr = (AppOptions.GetOption("use_str") = "yes")
            End If

            Me.subLegals.Report.DataSource = dtLegals

            ' Legals appear only when requested and present; the related subreports below appear
            ' whenever they have rows.
            If Me.ShowLegals AndAlso dtLegals.Rows.Count > 0 Then
                Me.subLegals.Visible = True
            Else
                Me.subLegals.Visible = False
            End If

            If dtRelateTo.Rows.Count > 0 Then
                Me.subRelateTo.Visible = True
            Else
                Me.subRelateTo.Visible = False
            End If

            If dtRelateFrom.Rows.Count > 0 Then
                Me.subRelateFrom.Visible = True
            Else
                Me.subRelateFrom.Visible = False
            End If

            ' Advancing here, before the shading test, means the first document is shaded with
            ' mRow = 1.
            mRow += 1

        End If

        ' Collateral shows only when the option is on and the row's Collateral value is not blank.
        If ShowCollateralInfo And DocInfoRow("Collateral") & "" <> "" Then
            Me.txtCollateral.Visible = True
            Me.lblCollateral.Visible = True
        Else
            Me.txtCollateral.Visible = False
            Me.lblCollateral.Visible = False
        End If

        'page break by letter
        If PageBreakByLetter Then
            ' A new letter forces a page before the group header. In duplex mode an even page
            ' enables pbDuplex, and an odd page keeps the group with its first detail.
            If sLetter <> sPrevLetter Then
                Me.GroupHeader1.NewPage = GrapeCity.ActiveReports.SectionReportModel.NewPage.Before
                If bDuplex Then
                    Me.GroupHeader1.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.None
                    If iCurrentPageNumber Mod 2 = 0 Then
                        Me.pbDuplex.Enabled = True
                    Else
                        Me.GroupHeader1.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.FirstDetail
                    End If
                End If
            Else
                Me.Detail1.NewPage = GrapeCity.ActiveReports.SectionReportModel.NewPage.None
                If bDuplex Then
                    Me.GroupHeader1.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.None
                End If
            End If
        End If

        If DoShading Then
            'shade every other line
            If mRow / 2 = Int(mRow / 2) Then
                Me.Detail1.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
            Else
                Me.Detail1.BackColor = System.Drawing.Color.White
            End If
        Else
            ' With shading off, a separator line is shown instead.
            Me.Line3.Visible = True
        End If

        If Not DocInfoRow Is Nothing Then
            Me.Detail1.AddBookmark("Doc #" & DocInfoRow("DocNumber"))
        End If
        Me.Detail1.KeepTogether = bKeepTogether
        ' Remembers this letter so the next detail can detect a change.
        Me.sPrevLetter = Me.sLetter
    End Sub

    ''' <summary>
    ''' Toggles every page-header label and line together; PageStart calls it in duplex mode.
    ''' </summary>
    Public Sub HideHeader(ByVal Hide As Boolean)
        Me.Label.Visible = Not Hide
        Me.lblDate.Visible = Not Hide
        Me.lblCountyName.Visible = Not Hide
        Me.lblCriteria.Visible = Not Hide
        Me.Line.Visible = Not Hide

        Me.Label1.Visible = Not Hide
        Me.Label2.Visible = Not Hide
        Me.Label3.Visible = Not Hide
        Me.Label4.Visible = Not Hide
        Me.Label5.Visible = Not Hide
        Me.Label6.Visible = Not Hide
        Me.BookReportLabel.Visible = Not Hide
        Me.Label8.Visible = Not Hide
        Me.PageReportLabel.Visible = Not Hide
        Me.Label10.Visible = Not Hide
        Me.Label11.Visible = Not Hide
        Me.Label12.Visible = Not Hide
        Me.Label13.Visible = Not Hide
        Me.Label14.Visible = Not Hide
        Me.Label15.Visible = Not Hide
        Me.Line2.Visible = Not Hide
        Me.txtLetter.Visible = Not Hide

        ' Also requires ShowVolCert, so un-hiding never reveals the volume label when that option
        ' is off.
        Me.lblVol.Visible = (Not Hide) AndAlso modMain.ShowVolCert
    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Combines the page-number and page-count boxes into "Page X of Y".
        Me.txtPageOf.Text = "Page " & Me.txtPage.Text & " of " & Me.txtPageCount.Text
    End Sub

    Private Sub PageHeader1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.BeforePrint


    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        If PageBreakByLetter Then
            ' The header letter is the current grantee's initial, shown only when breaking pages
            ' by letter.
            Me.txtLetter.Text = Left(Me.txtGrantee.Text, 1).ToUpper
        Else
            Me.txtLetter.Text = ""
        End If
    End Sub
End Class
End Namespace
