' Builds a yearly mortgage registration report with one row per month. LoadData reads the recorded
' mortgage documents, the charged fee sums and the indebtedness inputs, rolls them up by month and
' binds the result as the report's data source. The section Format handlers fill the header,
' detail and footer from application options and from properties the caller sets. The header reads
' the two label properties and the footer reads CertificationDate, so all three must be set before
' the report runs.
Namespace BrateNo
Partial Public Class rptMortgageRegistration
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Set by the caller before the report runs: the date the registration is certified and the
    ''' captions of the two fee columns.
    ''' </summary>
    Public Property CertificationDate As Date
    Public Property MortgageFeesCollectedLabel As String
    Public Property HeritageTrustCollectedLabel As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Friend WithEvents txtFiledOpt As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtFiledOptTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtDateSubmitted As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtEmail As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtCertifiedBy As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtCountyCertified As GrapeCity.ActiveReports.SectionReportModel.TextBox

#Region " Events "

    Private Sub GroupFooter1_Format(sender As Object, e As System.EventArgs) Handles GroupFooter1.Format

        txtEmail.Text = AppOptions.GetOption("mortgage_reg_email")
        txtCertifiedBy.Text = AppOptions.GetOption("clerk_name")
        ' Replace removes the word "County" wherever it appears and keeps the space before it, so
        ' the county name "Adams County" shows as "05 - Adams ".
        txtCountyCertified.Text = AppOptions.GetOption("county_number") + " - " + AppOptions.GetOption("county_name").Replace("County", "")
        txtDateSubmitted.Text = CStr(Me.CertificationDate)

    End Sub

    ' Detail1::Format
    Private Sub Detail1_Format(sender As Object, e As System.EventArgs) Handles Detail1.Format

        'Check for exclude_optional_mortgages option. (MA-249)
        If AppOptions.GetOption("exclude_optional_mortgages") = "yes" Then
            ' Hide columns
            txtFiledOpt.Visible = False
            ' This runs on every detail row, but nothing sets Visible back to True, so the columns
            ' stay hidden for the rest of the run.
            txtFiledOptTotal.Visible = False
        End If

    End Sub

    Private Sub ReportHeader1_Format(sender As Object, e As System.EventArgs) Handles ReportHeader1.Format

        ' This is the same county text the footer builds, so the two places show the same string.
        txtCountyName.Text = AppOptions.GetOption("county_number") + " - " + AppOptions.GetOption("county_name").Replace("County", "")
        txtPhone.Text = AppOptions.GetOption("office_phone")

        MortgageRegFeesLabel.Text = MortgageFeesCollectedLabel
        HeritageTrustFeesLabel.Text = HeritageTrustCollectedLabel
    End Sub

#End Region

    ''' <summary>
    ''' The year's rows, a month each: the mortgages recorded (documents of the instruments ticked
    ''' Mortgage Registration Report), those charged the registration fee, the indebtedness of these entered in
    ''' the fee input mortgage_fee_input, and the registration and heritage trust fees collected (fee
    ''' items coded mortgage_reg_fee_code and heritage_trust_fee_code).
    ''' </summary>
    Public Sub LoadData(ByVal year As Integer)
        ' All three tables are filled over one connection, and the month rows are then worked out
        ' in memory.
        Dim mortgages As New DataTable, fees As New DataTable, indebtedness As New DataTable
        Using cn As New OleDb.OleDbConnection(DBConStr)
            ' DISTINCT makes a document with several qualifying instruments count only once. The
            ' half-open range from January 1 up to the next January 1 includes times late on
            ' December 31.
            Using da As New OleDb.OleDbDataAdapter("SELECT DISTINCT Documents.DocID, Documents.RecordDateTime FROM Documents INNER JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID INNER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " &
                                                   "WHERE Instruments.MortgageRegistration = 1 AND Documents.RecordDateTime >= ? AND Documents.RecordDateTime < ?", cn)
                ' OleDb matches parameters by position, not by name, so these must be added in the
                ' order of the ? marks.
                da.SelectCommand.Parameters.AddWithValue("@From", New Date(year, 1, 1))
                da.SelectCommand.Parameters.AddWithValue("@To", New Date(year + 1, 1, 1))
                da.Fill(mortgages)
            End Using
            ' This query has no year or document filter. It sums the non-void charges of every
            ' document for each label code.
            Using da As New OleDb.OleDbDataAdapter("SELECT Transactions.DocumentID, FeeItems.LabelCode, SUM(Transactions.Amount) AS Amount FROM Transactions INNER JOIN FeeItems ON Transactions.FeeItemID = FeeItems.FeeItemID " &
                                                   "WHERE Transactions.PaymentType = 'Charge' AND Transactions.Void = 0 GROUP BY Transactions.DocumentID, FeeItems.LabelCode", cn)
                da.Fill(fees)
            End Using
            Using da As New OleDb.OleDbDataAdapter("SELECT ReceiptItems.DocID, ReceiptInputs.Value FROM ReceiptInputs INNER JOIN ReceiptItems ON ReceiptInputs.ReceiptItemID = ReceiptItems.ReceiptItemID WHERE ReceiptInputs.FeeInputID = ?", cn)
                ' Val turns an empty or non-numeric option into 0.
                da.SelectCommand.Parameters.AddWithValue("@FeeInputID", Val(AppOptions.GetOption("mortgage_fee_input")))
                da.Fill(indebtedness)
            End Using
        End Using
        ' Fees are charged as negative amounts (PaymentType 'Charge', under the document of the item), so
        ' what was collected is their sum turned round.
        Dim collected = Function(docId As Long, code As String) -fees.Rows.Cast(Of DataRow)().Where(Function(r) Val(r("DocumentID") & "") = docId AndAlso (r("LabelCode") & "") = code AndAlso code <> "").Sum(Function(r) CDec(r("Amount")))
        Dim registrationCode = AppOptions.GetOption("mortgage_reg_fee_code")
        Dim heritageCode = AppOptions.GetOption("heritage_trust_fee_code")
        Dim months As New DataTable
        months.Columns.Add("RecordMonth")
        For Each column In {"NumberFiled", "NumberFiledReqFee"}
            months.Columns.Add(column, GetType(Integer))
        Next
        For Each column In {"Indebtedness", "Col4FeesCollected", "HeritageTrust"}
            months.Columns.Add(column, GetType(Decimal))
        Next
        ' All twelve months always get a row; a month with no documents gets zero counts, and its
        ' sums over empty lists are 0.
        For monthNumber = 1 To 12
            Dim docIds = mortgages.Rows.Cast(Of DataRow)().Where(Function(r) CDate(r("RecordDateTime")).Month = monthNumber).Select(Function(r) CLng(r("DocID"))).ToList()
            ' Only documents whose registration fees net to a nonzero amount count as charged, so
            ' charges that cancel to 0 are left out.
            Dim charged = docIds.Where(Function(id) collected(id, registrationCode) <> 0).ToList()
            ' Every input row of a charged document adds to the total, and a blank value counts as
            ' 0.
            months.Rows.Add(MonthName(monthNumber), docIds.Count, charged.Count,
                            indebtedness.Rows.Cast(Of DataRow)().Where(Function(r) charged.Contains(CLng(Val(r("DocID") & "")))).Sum(Function(r) CDec(Val(r("Value") & ""))),
                            docIds.Sum(Function(id) collected(id, registrationCode)), docIds.Sum(Function(id) collected(id, heritageCode)))
        Next
        txtYear.Text = CStr(year)
        ' The year caption and the data source are set only after the month table is complete.
        DataSource = months
    End Sub

End Class
End Namespace
