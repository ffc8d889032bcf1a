' Builds a printable report for one recorded document using ActiveReports. PrepareReport opens an
' OleDb connection and first folds the assessor numbers, collateral rows and custom field values
' into three strings. Those strings ride back as literal columns on the main document query, which
' fills the header labels. Parties, legals, related documents, classes and images are loaded into
' DataTables that become the data sources of subreports. PrepareReport has to run before the
' report is generated, since it is what fills the labels and binds the subreports; the footer and
' detail handlers then adjust text and visibility while pages render.
Imports GrapeCity.ActiveReports
Namespace BrateNo
Public Class rptDocument

    ''' <summary>
    ''' Set before calling PrepareReport. When True, "To" rows are ordered by SortOrder and "From"
    ''' rows by book and page first. When False, the "To" query has no ORDER BY and "From" rows are
    ''' ordered by record date first.
    ''' </summary>
    Public bRelatedSort As Boolean = False

    ''' <summary>
    ''' DocID is concatenated into every query as a number. A DocID of 0 or less skips both
    ''' related-document queries and hides the extended-fields box.
    ''' </summary>
    Public Sub PrepareReport(ByVal DocID As Int32)

        Dim dbExternal As New OleDb.OleDbConnection
        Dim oCmd As New OleDb.OleDbCommand
        Dim oDa As New OleDb.OleDbDataAdapter
        Dim oDR As OleDb.OleDbDataReader
        Dim dsContent As New DataSet
        Dim dtParties As New DataTable
        Dim dtGrantee As New DataTable
        Dim dtRelatedTo As New DataTable
        Dim dtLegals As New DataTable
        Dim dtClasses As New DataTable
        Dim dtImages As New DataTable

        ' Built by hand with untyped columns because it merges two differently shaped queries,
        ' "To:" rows and "From:" rows, into one table for the relating subreport.
        With dtRelatedTo.Columns
            .Add("ToFrom")
            .Add("DocNumber")
            .Add("Instrument")
            .Add("Book")
            .Add("Page")
            .Add("Sort")
        End With

        Dim drCurrent As DataRow
        Dim sStr As String
        Dim sCollateralStr As String
        Dim sExtended As String = ""
        Dim sTempExt As String
        Dim sSQL As String
        Dim sExtOverflow As String = ""
        Dim sExtCombined As String = ""
        Dim sRTFStr As String
        Dim sYear As String
        Dim sMake As String
        Dim sVIN As String
        Dim sNotes As String

        Dim sOrderRelatedTo As String = ""
        Dim sRelatedSortOrder As String = String.Empty

        lblCountyName.Text = AppOptions.GetOption("county_name")

        dbExternal.ConnectionString = DBConStr
        dbExternal.Open()
        oCmd.Connection = dbExternal

        'Load up assessor numbers
        sSQL = "SELECT AssessorNumber FROM AssessorNumbers WHERE AssessorNumbers.DocID = " & DocID & ""
        oCmd.CommandText = SQLCompat(sSQL)


        oDR = oCmd.ExecuteReader()
        sStr = ""
        ' Joins the non-empty assessor numbers with ", ". Appending "" turns DBNull into an empty
        ' string, so null and blank values are both skipped; rows "12", null, "34" give "12, 34".
        While oDR.Read()
            If oDR("AssessorNumber") & "" <> "" Then
                If sStr = "" Then
                    sStr = oDR("AssessorNumber") & ""
                Else
                    sStr = sStr & ", " & oDR("AssessorNumber")
                End If
            End If
        End While
        oDR.Close()

        'Load up collateral and append to string
        sSQL = "SELECT Year, Make, VIN, Notes FROM Collateral WHERE Collateral.DocID = " & DocID & ""
        oCmd.CommandText = SQLCompat(sSQL)


        oDR = oCmd.ExecuteReader()
        sCollateralStr = ""
        While oDR.Read()

            ' Each present field gets a trailing space and missing ones add nothing. Year 2010,
            ' empty Make and VIN "ABC" give "2010 ABC ".
            If oDR("Year") & "" <> "" Then
                sYear = oDR("Year") & " "
            Else
                sYear = ""
            End If

            If oDR("Make") & "" <> "" Then
                sMake = oDR("Make") & " "
            Else
                sMake = ""
            End If

            If oDR("VIN") & "" <> "" Then
                sVIN = oDR("VIN") & " "
            Else
                sVIN = ""
            End If

            If oDR("Notes") & "" <> "" Then
                sNotes = oDR("Notes") & " "
            Else
                sNotes = ""
            End If

            If sCollateralStr = "" Then
                sCollateralStr = sYear & sMake & sVIN & sNotes
            Else
                ' RTrim drops the previous entry's trailing space before the "; " separator. Rows
                ' (2010, Ford) and (2012, Honda) give "2010 Ford; 2012 Honda ", and the last entry
                ' keeps its trailing space.
                sCollateralStr = RTrim(sCollateralStr) & "; " & sYear & sMake & sVIN & sNotes
            End If

        End While

        oDR.Close()

        Dim sExtStr As String
        Dim intCount As Int32


        'Gets the hidden extended field data
        'Puts the data into a string
        sSQL = "SELECT CustomFields.FieldName, CustomFieldValues.FieldValue FROM CustomFields INNER JOIN CustomFieldValues ON CustomFields.FieldID = CustomFieldValues.FieldID WHERE CustomFieldValues.DocID = " & DocID & ""
        oCmd.CommandText = sSQL

        oDR = oCmd.ExecuteReader()
        sExtStr = ""
        ' Target number of visible characters per line of the extended-fields box; intCount is the
        ' number of lines produced so far.
        Dim intCharLenConst As Integer = 124
        intCount = 1


        While oDR.Read()

            If oDR("FieldValue") & "" <> "" Then
                ' Adds one entry as bold "Name:" followed by its value. RTFEscape keeps
                ' backslashes and braces in the data from being read as RTF control codes. sExtStr
                ' is reset to " " in both branches below, so it only ever holds the current entry
                ' plus one leading separator space.
                sExtStr = sExtStr & "\b " & RTFEscape(oDR("FieldName") & "") & ":\b0 " & " " & RTFEscape(oDR("FieldValue") & "")
                sExtended = sExtended & sExtStr


                ' Strips the bold and paragraph control words so the length approximates visible
                ' characters, which is what gets measured against the line limit.
                sTempExt = sExtended.Replace("\b ", "")
                sTempExt = sTempExt.Replace(":\b0 ", ":")
                sTempExt = sTempExt.Replace("\par", "")

                ' Wraps by average length. While visible characters divided by the line count
                ' exceed 124, the last word is moved from sExtended into sExtCombined; then "\par"
                ' and the moved words are appended, starting a new line. At intCount 1 with 130
                ' visible characters, words are removed until at most 124 remain, and intCount
                ' becomes 2, so the next check allows up to 248.
                If (sTempExt.Length / intCount) > intCharLenConst Then
                    While (sTempExt.Length / intCount) > intCharLenConst
                        ' Right keeps everything from the last space onward, including the space
                        ' itself. Prepending each piece to sExtCombined keeps the removed words in
                        ' their original order.
                        sExtOverflow = Microsoft.VisualBasic.Right(sExtended, sExtended.Length - sExtended.LastIndexOf(" "))
                        sExtended = Microsoft.VisualBasic.Left(sExtended, sExtended.LastIndexOf(" "))
                        sTempExt = Microsoft.VisualBasic.Left(sTempExt, sTempExt.LastIndexOf(" "))
                        sExtCombined = sExtOverflow + sExtCombined

                    End While

                    sExtended = sExtended & "\par" & sExtCombined
                    intCount = intCount + 1
                    sExtStr = " "
                    sExtCombined = ""
                Else
                    sExtStr = " "
                End If

            End If

        End While
        oDR.Close()

        'Put the string into Rich text format
        sRTFStr = "{\rtf\ansi\deff0\deflang1033{\fonttbl{\f0\fnil\fcharset0 Tahoma;}}\fs16 " & sExtended & "}"

        'Load up main document table
        sSQL = "SELECT Documents.*, DocInstruments.Book, DocInstruments.Page, DocInstruments.VolCert, Instruments.Name AS Instrument, Instruments.Party1 AS Party1, Instruments.Party2 AS Party2, '" & SQLSafe(sStr, False) & _
            "' As AssessorNumbers, '" & SQLSafe(sCollateralStr, False) & "' AS CollateralInfo, '" & SQLSafe(sRTFStr, False) & _
            "' AS Extended " & "FROM (Documents LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE />) LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID" & _
            " WHERE Documents.DocID = " & DocID


        ' The assessor, collateral and RTF strings were quoted into this query through SQLSafe as
        ' the columns AssessorNumbers, CollateralInfo and Extended. They therefore come back on
        ' the document row and are read out at the end of this block.
        oCmd.CommandText = SQLCompat(sSQL)

        oDR = oCmd.ExecuteReader()
        ' Labels are only filled when the document row exists; otherwise they keep whatever text
        ' the designer gave them.
        If oDR.Read() Then

            lblDocNum.Text = oDR("DocNumber") & ""

            ' Each date label is written only when the value parses as a date, so a null leaves
            ' the label unchanged.
            If IsDate(oDR("DocumentDate")) Then
                lblDocDate.Text = Format(oDR("DocumentDate"), "Short Date")
            End If

            If IsDate(oDR("RecordDateTime")) Then
                lblRecDate.Text = Format(oDR("RecordDateTime"), "Short Date") & " " & Format(oDR("RecordDateTime"), "Short Time")
            End If

            If IsDate(oDR("DateReturned")) Then
                lblReturned.Text = Format(oDR("DateReturned"), "Short Date")
            End If

            If IsDate(oDR("ValidatedDate")) Then
                lblValidated.Text = Format(oDR("ValidatedDate"), "Short Date")
            End If

            If IsDate(oDR("ExpirationDate")) Then
                LabelExpirationDate.Text = Format(oDR("ExpirationDate"), "Short Date")
            End If

            ' Null amounts give an empty label. Other values go through their string form to CDbl
            ' and are formatted as currency in the current culture.
            If oDR("Consideration") IsNot DBNull.Value Then
                lblConsideration.Text = Format(CDbl(oDR("Consideration") & ""), "Currency")
            Else
                lblConsideration.Text = ""
            End If

            If oDR("MortgageAmount") IsNot DBNull.Value Then
                LabelMortgageAmount.Text = Format(CDbl(oDR("MortgageAmount") & ""), "Currency")
            Else
                LabelMortgageAmount.Text = String.Empty
            End If

            lblUCC.Text = oDR("UCCDesc") & ""

            lblReceivedFrom.Text = oDR("ReceivedFrom") & ""

            lblDocType.Text = oDR("Instrument") & ""
            lblReleasedBy.Text = oDR("ReleasedBy") & ""

            lblFileNo.Text = oDR("FileNumber") & ""
            lblBook.Text = oDR("Book") & ""
            lblVol.Text = oDR("VolCert") & ""
            lblPage.Text = oDR("Page") & ""

            txtAssessorNumbers.Text = oDR("AssessorNumbers") & ""
            txtCollateral.Text = oDR("CollateralInfo") & ""
            rtfExtended.RTF = oDR("Extended") & ""

            ' Headings come from the instrument's Party1 and Party2 names with a colon added, so
            ' Party1 "Debtor" gives "Debtor:". When the name is empty they fall back to
            ' "Grantors:" and "Grantees:".
            If oDR("Party1") & "" <> "" Then
                Label.Text = oDR("Party1") & ":"
            Else
                Label.Text = "Grantors:"
            End If
            If oDR("Party2") & "" <> "" Then
                Label1.Text = oDR("Party2") & ":"
            Else
                Label1.Text = "Grantees:"
            End If

            ' The return-to name and address fields are gathered into one structure so
            ' FormatAddress can produce a single block of text.
            Dim custInfo As EnumsAndStructs.CustomerInfo
            custInfo.Name = oDR("ReturnTo") & ""
            custInfo.Address1 = oDR("ReturnAdd1") & ""
            custInfo.Address2 = oDR("ReturnAdd2") & ""
            custInfo.City = oDR("ReturnCity") & ""
            custInfo.State = oDR("ReturnState") & ""
            custInfo.Zip = oDR("ReturnZip") & ""
            lblReturnTo.Text = FormatAddress(custInfo)
            lblNotes.Text = oDR("Notes") & ""

        End If
        oDR.Close()

        'Load up parties for document
        oCmd.CommandText = "SELECT Parties.*, PartyAddresses.Address1, PartyAddresses.Address2, PartyAddresses.City, PartyAddresses.State, PartyAddresses.Zip FROM Parties LEFT OUTER JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID WHERE DocID = " & DocID & " AND PartyType = 1 ORDER BY SortOrder"
        ' PartyType 1 rows feed the grantors subreport. The left join keeps parties without an
        ' address, and their address fields come through as empty strings.
        oDa.SelectCommand = oCmd
        oDa.Fill(dtParties)

        ' PartyInfo is added after Fill and holds each party's formatted name and address for the
        ' subreport. DoEvents lets the UI process messages during the loop.
        dtParties.Columns.Add("PartyInfo")
        For Each drCurrent In dtParties.Rows
            Dim custInfo As EnumsAndStructs.CustomerInfo
            custInfo.Name = drCurrent("PartyName") & ""
            custInfo.Address1 = drCurrent("Address1") & ""
            custInfo.Address2 = drCurrent("Address2") & ""
            custInfo.City = drCurrent("City") & ""
            custInfo.State = drCurrent("State") & ""
            custInfo.Zip = drCurrent("Zip") & ""
            drCurrent("PartyInfo") = FormatAddress(custInfo)
            System.Windows.Forms.Application.DoEvents()
        Next

        ' Same steps as above for PartyType 2, which feed the grantees subreport.
        oCmd.CommandText = "SELECT Parties.*, PartyAddresses.Address1, PartyAddresses.Address2, PartyAddresses.City, PartyAddresses.State, PartyAddresses.Zip FROM Parties LEFT OUTER JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID WHERE DocID = " & DocID & " AND PartyType = 2 ORDER BY SortOrder"
        oDa.SelectCommand = oCmd
        oDa.Fill(dtGrantee)

        dtGrantee.Columns.Add("PartyInfo")
        For Each drCurrent In dtGrantee.Rows
            Dim custInfo As EnumsAndStructs.CustomerInfo
            custInfo.Name = drCurrent("PartyName") & ""
            custInfo.Address1 = drCurrent("Address1") & ""
            custInfo.Address2 = drCurrent("Address2") & ""
            custInfo.City = drCurrent("City") & ""
            custInfo.State = drCurrent("State") & ""
            custInfo.Zip = drCurrent("Zip") & ""
            drCurrent("PartyInfo") = FormatAddress(custInfo)
            System.Windows.Forms.Application.DoEvents()
        Next

        'Load up legals with document
        sSQL = "SELECT Legals.Lot, Legals.Block, Legals.Twp, Legals.Rge, Legals.Sec, Legals.Legal, Legals.Notes, Legals.Custom1, Legals.Custom2, Legals.Custom3, " & _
            "CASE WHEN Legals.AbstractNumber = 0 THEN NULL ELSE Legals.AbstractNumber END As AbstractNumber, Legals.SurveyName, Cities.CityName, Subdivisions.SubdivisionName " & _
            "FROM (Legals LEFT JOIN Cities ON Legals.CityID = Cities.CityID) LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID WHERE Legals.DocID = " & DocID & _
            " ORDER BY Legals.Sort"
        ' oDa.SelectCommand still points at oCmd, so changing the text reuses the same adapter. In
        ' the query, the CASE turns an AbstractNumber of 0 into NULL so it prints blank.
        oCmd.CommandText = sSQL
        oDa.Fill(dtLegals)
        dtLegals.TableName = "Legals"


        ' The table is named and placed in a DataSet because the legals subreport is bound through
        ' DataMember "Legals".
        dsContent.Tables.Add(dtLegals)

        ' Only the "To" query gains an ORDER BY from this flag. The "From" query always gets one
        ' of the two orders, and the flag only chooses which.
        If bRelatedSort = True Then
            sOrderRelatedTo = " ORDER BY SortOrder"
            sRelatedSortOrder = " ORDER BY BookOrder, PageOrder, Documents.RecordDateTime, DocOrder, RelatedDocOrder"

        Else
            sRelatedSortOrder = " ORDER BY Documents.RecordDateTime, DocOrder, RelatedDocOrder, BookOrder, PageOrder"

        End If
        'Related to table - only necessary is related to document if doc not new
        If DocID > 0 Then

            ' "To" rows are the documents this one refers to. The first half returns free-text
            ' references with RelatedDocID of 0 or less, using the number, book and page stored on
            ' RelatedDocs and a blank instrument. The second half returns linked documents, joined
            ' to pick up their primary instrument.
            sSQL = "SELECT RelatedDocs.DocID, RelatedDocs.RelatedDocNumber AS DocNumber, RelatedDocs.RelatedBook AS Book, RelatedDocs.RelatedPage AS Page, '' AS Instrument, RelatedDocs.SortOrder" & _
            " FROM RelatedDocs WHERE RelatedDocs.DocID = " & DocID & " AND RelatedDocID <= 0" & _
             " UNION SELECT RelatedDocs.DocID, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, Instruments.Name AS Instrument, RelatedDocs.SortOrder" & _
             " FROM ((RelatedDocs" & _
             " INNER JOIN Documents ON RelatedDocs.RelatedDocID = Documents.DocID)" & _
             " LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE />)" & _
             " LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID" & _
             " WHERE RelatedDocs.DocID = " & DocID & sOrderRelatedTo
            oCmd.CommandText = SQLCompat(sSQL)

            oDR = oCmd.ExecuteReader()
            While oDR.Read()
                ' Both branches add a "To:" row. The only difference is that a reference without a
                ' document number also gets a blank instrument.
                If oDR("DocNumber") & "" <> "" Then
                    drCurrent = dtRelatedTo.NewRow()
                    drCurrent("ToFrom") = "To:"
                    drCurrent("DocNumber") = oDR("DocNumber") & ""
                    drCurrent("Instrument") = oDR("Instrument") & ""
                    drCurrent("Book") = oDR("Book") & ""
                    drCurrent("Page") = oDR("Page") & ""
                    drCurrent("Sort") = oDR("SortOrder") & ""
                    dtRelatedTo.Rows.Add(drCurrent)
                Else

                    drCurrent = dtRelatedTo.NewRow()
                    drCurrent("ToFrom") = "To:"
                    drCurrent("DocNumber") = oDR("DocNumber") & ""
                    drCurrent("Instrument") = ""
                    drCurrent("Book") = oDR("Book") & ""
                    drCurrent("Page") = oDR("Page") & ""
                    drCurrent("Sort") = oDR("SortOrder") & ""
                    dtRelatedTo.Rows.Add(drCurrent)
                End If
            End While
            oDR.Close()


            ' "From" rows are the documents that list this one as related. The RIGHT of a
            ' zero-padded string makes text sort like numbers: page "7" becomes "0000000007" and
            ' sorts before "0000000012". A value longer than the width keeps only its rightmost
            ' characters.
            sSQL = "SELECT RelatedDocs.RelatedDocID AS DocID, RelatedDocs.SortOrder, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, Instruments.Name AS Instrument, " & _
            "RIGHT('00000000000000000000' + Documents.DocNumber, 20) AS DocOrder, " & _
            "RIGHT('00000000000000000000' + RelatedDocs.RelatedDocNumber, 20) AS RelatedDocOrder, " & _
            "RIGHT('000000000000000000000000000000' + RelatedDocs.RelatedBook, 30) AS BookOrder, " & _
            "RIGHT('0000000000' + RelatedDocs.RelatedPage, 10) AS PageOrder " & _
            "FROM ((RelatedDocs INNER JOIN Documents ON RelatedDocs.DocID = Documents.DocID) LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE />)" & _
            " LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID" & _
            " WHERE RelatedDocs.RelatedDocID = " & DocID & sRelatedSortOrder

            oCmd.CommandText = SQLCompat(sSQL)

            oDR = oCmd.ExecuteReader()
            While oDR.Read()
                ' A "From" row without a document number is only written to debug output and does
                ' not appear on the report.
                If oDR("DocNumber") & "" <> "" Then
                    drCurrent = dtRelatedTo.NewRow()
                    drCurrent("ToFrom") = "From:"
                    drCurrent("DocNumber") = oDR("DocNumber") & ""
                    drCurrent("Instrument") = oDR("Instrument") & ""
                    drCurrent("Book") = oDR("Book") & ""
                    drCurrent("Page") = oDR("Page") & ""
                    drCurrent("Sort") = oDR("SortOrder") & ""
                    dtRelatedTo.Rows.Add(drCurrent)

                Else
                    Debug.WriteLine("Shouldn't have unlinked relate from")
                End If
            End While
            oDR.Close()
        Else
            ' For a document that is not yet saved, the related-document queries are skipped and
            ' the extended-fields box is hidden.
            rtfExtended.Visible = False
        End If

        'Load up classes for document
        sSQL = "SELECT Classes.ClassName" & _
        " FROM Classes INNER JOIN DocClasses ON Classes.ClassID = DocClasses.ClassID" & _
         " WHERE DocClasses.DocID = " & DocID & " ORDER BY ClassName"
        oCmd.CommandText = sSQL
        ' Classes are listed alphabetically and image filenames in page order, each reusing the
        ' same adapter with new command text.
        oDa.Fill(dtClasses)

        'Load up images with document
        sSQL = "SELECT Images.Filename FROM Images WHERE DocID = " & DocID & " ORDER BY PageNumber"
        oCmd.CommandText = sSQL
        oDa.Fill(dtImages)


        ' Every result is already held in a DataTable, so the connection can be closed before the
        ' subreports are bound.
        oCmd.Dispose()
        dbExternal.Close()
        dbExternal.Dispose()

        ' The volume or certificate field and its caption appear only when the ShowVolCert setting
        ' is on, with the caption taken from VolCertLabel.
        If ShowVolCert = True Then
            lblVol.Visible = True
            Label13.Visible = True
            Label13.Text = VolCertLabel & ":"
        Else
            lblVol.Visible = False
            Label13.Visible = False
        End If



        BookReportLabel.Text = BookLabel
        PageReportLabel.Text = PageLabel

        ' Each subreport gets a fresh report instance with its own table as data source.
        subGrantors.Report = New rptSubPartyWithAddress
        subGrantors.Report.DataSource = dtParties

        subGrantees.Report = New rptSubPartyWithAddress
        subGrantees.Report.DataSource = dtGrantee


        ' The "use_metes" option must equal exactly "yes" to choose the metes layout for legals;
        ' any other value uses the standard one.
        If AppOptions.GetOption("use_metes") = "yes" Then
            subLegals.Report = New rptSubLegalsMetes
        Else
            subLegals.Report = New rptSubLegals
        End If

        subLegals.Report.DataSource = dsContent
        subLegals.Report.DataMember = "Legals"

        subRelating.Report = New rptSubRelating
        subRelating.Report.DataSource = dtRelatedTo

        subClasses.Report = New rptSubClasses
        subClasses.Report.DataSource = dtClasses

        subImages.Report = New rptSubImages
        subImages.Report.DataSource = dtImages

        ' Shows the date and time the report was prepared, not any date stored on the document.
        lblDate.Text = Format(Now(), "Long Date")
        lblTime.Text = Format(Now(), "Short Time")

        With PageSettings.Margins
            .Top = 0.5
            .Bottom = 0.5
            .Left = 0.5
            .Right = 0.5
        End With
    End Sub

    ''' <summary>
    ''' Backslashes are doubled first so that the backslashes added before braces are not doubled
    ''' again. "a{b}\c" becomes "a\{b\}\\c".
    ''' </summary>
    Private Function RTFEscape(ByVal sText As String) As String
        Return sText.Replace("\", "\\").Replace("{", "\{").Replace("}", "\}")
    End Function

    Private Sub PageFooter_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter.BeforePrint
        ' Builds the "Page X of Y" text from the page-number and page-count boxes each time a
        ' footer is printed.
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub rptDocument_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

    End Sub

    ''' <summary>
    ''' Hides the assessor and collateral captions when their text boxes are empty, so a document
    ''' with no collateral shows neither the caption nor a blank line of text.
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format
        If txtAssessorNumbers.Text = "" Then
            lblAssessorNumbers.Visible = False
        Else
            lblAssessorNumbers.Visible = True
        End If

        If txtCollateral.Text = "" Then
            lblCollateral.Visible = False
        Else
            lblCollateral.Visible = True
        End If

    End Sub
End Class
End Namespace
