' A legal-size tract index report that prints one detail band for each row of the "Documents"
' table in its DataSet source, optionally with two related-document subreports. ReportStart fires
' before any band is formatted. It fills the header, custom field labels and the
' volume/certificate column, and builds the two subreports that Detail1_Format later feeds.
' Detail1_Format keeps its own row counter to find the matching Documents row, queries related
' documents for the band's DocID and alternates band shading. The page footer handlers build the
' page-of-count text and show a disclaimer when one is configured.
Imports System.Drawing.Printing
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports

Namespace BrateNo
Public Class rptTractIndexLglSize

    ''' <summary>
    ''' Counts the detail bands formatted so far. It is only ever incremented, and it drives both
    ''' the Documents row lookup and the shading parity.
    ''' </summary>
    Private mRow As Integer = 0
    ''' <summary>
    ''' Set by the caller before the report runs. It decides whether ReportStart creates the
    ''' subreports and whether each band runs the related-document queries.
    ''' </summary>
    Public ShowRelated As Boolean
    Public CriteriaString As String
    Public DoShading As Boolean
    ''' <summary>
    ''' Supplies ShowVolCert and VolCertLabelText, which are read only in ReportStart.
    ''' </summary>
    Private _initializationInfo As BrateNo.Common.Reports.InitializationInfo.TractIndexReportInitializationInfo

    Public Sub New(initializationInfo As BrateNo.Common.Reports.InitializationInfo.TractIndexReportInitializationInfo)
        InitializeComponent()
        Me._initializationInfo = initializationInfo
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Dim Cnn As New OleDb.OleDbConnection
        Dim Cmd As New OleDb.OleDbCommand
        Dim DA As OleDb.OleDbDataAdapter
        Dim DT As New DataTable
        Dim DT2 As New DataTable
        Dim DR As DataRow
        Dim DocID As Long
        Dim s As String

        DA = New OleDb.OleDbDataAdapter

        ' The DocID comes from the bound text box, so both queries follow the document shown in
        ' this band. CLng throws if the value cannot be converted.
        DocID = CLng(txtDocID.Value)
        ' Once mRow reaches the row count, the band formats without updating visibility, running
        ' queries or changing shading.
        If CType(DataSource, DataSet).Tables("Documents").Rows.Count > mRow Then
            DR = CType(DataSource, DataSet).Tables("Documents").Rows(mRow)

            ' Each custom field pair is shown only when its option is exactly "yes".
            If AppOptions.GetOption("show_custom1") = "yes" Then
                Me.lblCust1.Visible = True
                Me.txtCust1.Visible = True
            Else
                Me.lblCust1.Visible = False
                Me.txtCust1.Visible = False
            End If

            If AppOptions.GetOption("show_custom2") = "yes" Then
                Me.lblCust2.Visible = True
                Me.txtCust2.Visible = True
            Else
                Me.lblCust2.Visible = False
                Me.txtCust2.Visible = False
            End If

            If AppOptions.GetOption("show_custom3") = "yes" Then
                Me.lblCust3.Visible = True
                Me.txtCust3.Visible = True
            Else
                Me.lblCust3.Visible = False
                Me.txtCust3.Visible = False
            End If

            If ShowRelated = True Then
                Cnn.ConnectionString = DBConStr
                Cnn.Open()
                Cmd.Connection = Cnn
                ' Documents this one relates to, in two unioned parts. Entries with RelatedDocID
                ' <= 0 carry their own number, book and page, with a blank instrument name.
                ' Entries linked to a stored document take that document's number and primary
                ' instrument book, page and name. Both placeholders receive the same DocID.
                s = "Select RelatedDocs.DocID, RelatedDocs.RelatedDocNumber AS DocumentNumber, RelatedDocs.RelatedBook AS Book, RelatedDocs.RelatedPage AS Page, '' AS InstrumentName, PrimaryID FROM RelatedDocs WHERE RelatedDocs.DocID = ? AND RelatedDocs.RelatedDocID <= 0 UNION SELECT RelatedDocs.DocID, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, Instruments.Name AS InstrumentName, PrimaryID FROM RelatedDocs INNER JOIN Documents ON RelatedDocs.RelatedDocID = Documents.DocID LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID WHERE RelatedDocs.DocID = ? ORDER BY PrimaryID"
                Cmd.CommandText = SQLCompat(s)
                ' OleDb parameters bind by position, so two values are added for the two
                ' placeholders.
                Cmd.Parameters.AddWithValue("@DocID1", DocID)
                Cmd.Parameters.AddWithValue("@DocID2", DocID)
                DA.SelectCommand = Cmd
                DA.Fill(DT)
                If DT.Rows.Count > 0 Then
                    Me.subRelateTo.Visible = True
                Else
                    Me.subRelateTo.Visible = False
                End If

                ' The reverse direction: documents whose RelatedDocs rows point at this DocID. The
                ' aliases match the first query's column names, so the same subreport type can
                ' bind either table.
                s = "SELECT RelatedDocs.RelatedDocID AS DocID, Documents.DocNumber AS DocumentNumber, DocInstruments.Book, DocInstruments.Page, Instruments.Name as InstrumentName, PrimaryID FROM RelatedDocs INNER JOIN Documents ON RelatedDocs.DocID = Documents.DocID LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID WHERE RelatedDocs.RelatedDocID IN (?) ORDER BY PrimaryID"
                Cmd.CommandText = SQLCompat(s)
                ' The command is reused, so the two earlier parameters must be cleared before
                ' binding this query's single placeholder.
                Cmd.Parameters.Clear()
                Cmd.Parameters.AddWithValue("@DocID", DocID)
                DA.SelectCommand = Cmd
                DA.Fill(DT2)
                If DT2.Rows.Count > 0 Then
                    Me.subRelateFrom.Visible = True
                Else
                    Me.subRelateFrom.Visible = False
                End If

                Cmd.Dispose()
                Cnn.Close()

                Cnn.Close()
                ' Each band replaces the subreports' data sources with freshly filled tables,
                ' which stay usable after the connection closes.
                subRelateTo.Report.DataSource = DT
                subRelateFrom.Report.DataSource = DT2
            End If
            ' The increment comes before the parity test. The first row (mRow 1) gives 1/2 = 0.5 ≠
            ' Int(0.5) = 0, so it is white; the second gives 2/2 = 1 = Int(1), so it is gray
            ' (220,220,220).
            mRow += 1

            If DoShading Then
                If mRow / 2 = Int(mRow / 2) Then
                    Detail1.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
                Else
                    Detail1.BackColor = System.Drawing.Color.White
                End If
            End If
        End If
    End Sub

    Private Sub rptTractIndexLglSize_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        lblCountyName.Text = AppOptions.GetOption("county_name")
        ' The timestamp is taken once, when the report starts.
        lblDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")
        lblCriteria.Text = CriteriaString

        If ShowRelated = True Then
            Dim RelatedSubreportInitialization As New BrateNo.Common.Reports.InitializationInfo.FeeAndReceptionRelatedInformationSubreportInitializationInfo()
            RelatedSubreportInitialization.BookLabel = BookLabel
            RelatedSubreportInitialization.PageLabel = PageLabel
            ' Two separate subreport instances share one initialization object, so both use the
            ' same BookLabel and PageLabel.
            Dim R As New Reports.FeeAndReceptionRelatedInformationSubreport(RelatedSubreportInitialization)
            R.SetTitle("Relates To:")
            subRelateTo.Report = R
            R = New Reports.FeeAndReceptionRelatedInformationSubreport(RelatedSubreportInitialization)
            R.SetTitle("Relates From:")
            subRelateFrom.Report = R
        Else
            Me.subRelateTo.Visible = False
            Me.subRelateFrom.Visible = False
        End If
        Dim L As String
        L = AppOptions.GetOption("legal_custom1_label")
        ' An empty option value falls back to the default name.
        If L = "" Then L = "Custom1"
        SetCustom1Label(L)
        L = AppOptions.GetOption("legal_custom2_label")
        If L = "" Then L = "Custom2"
        SetCustom2Label(L)
        L = AppOptions.GetOption("legal_custom3_label")
        If L = "" Then L = "Custom3"
        SetCustom3Label(L)
        Me.BookReportLabel.Text = BookLabel
        Me.PageReportLabel.Text = PageLabel
        If _initializationInfo.ShowVolCert Then
            Me.LabelVolCert.Text = _initializationInfo.VolCertLabelText
            Me.LabelVolCert.Visible = True
            Me.TextBoxVolCert.Visible = True
        Else
            Me.LabelVolCert.Visible = False
            Me.TextBoxVolCert.Visible = False
        End If
        ' The separator line is shown only when rows are not shaded.
        Me.Line1.Visible = Not Me.DoShading
    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Built in BeforePrint, when the page number and page count text boxes hold their values
        ' for the printed page.
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Public Sub SetCustom1Label(ByVal Label As String)
        lblCust1.Text = Label
    End Sub

    Public Sub SetCustom2Label(ByVal Label As String)
        lblCust2.Text = Label
    End Sub

    Public Sub SetCustom3Label(ByVal Label As String)
        lblCust3.Text = Label
    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
        ' Appending "" turns a missing option into an empty string. In that case the disclaimer
        ' box keeps whatever visibility it already had.
        If AppOptions.GetOption("locate_disclaimer") & "" <> "" Then
            txtDisclaimer.Visible = True
            txtDisclaimer.Text = AppOptions.GetOption("locate_disclaimer")
        End If
    End Sub
End Class
End Namespace
