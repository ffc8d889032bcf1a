Imports System.Data.OleDb

Namespace BrateNo
''' <summary>
''' Statement of a customer's open items as of an effective date: unpaid receipt items in one
''' subreport, prepayments with an unapplied balance in another, then the ending balance. LoadData
''' must run before the report is run.
''' </summary>
Public Class rptCustOpenItems
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' ShowDescription must be set before LoadData. It picks both the query and the unpaid
    ''' subreport layout.
    ''' </summary>
    Public ShowDescription, ShowMemo As Boolean
    ''' <summary>
    ''' Filled by LoadData with the name of the '[desc]' fee input plus a colon, or "" when no such
    ''' input exists.
    ''' </summary>
    Public sDesc As String
    Public ShowPOAMemo As Boolean
    ''' <summary>
    ''' LoadData fills this from the cust_statement_memo option. It sits under the balance in Detail
    ''' and is set to shrink, so an empty memo takes almost no height.
    ''' </summary>
    Friend WithEvents txtStatementMemo As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' These Shadows fields hide the base report's members of the same names, so the designer code
    ''' can keep typed references. InitializeComponent creates them and adds them to Sections.
    ''' </summary>
    Private Shadows WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private Shadows WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private Shadows WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    ''' <summary>
    ''' The designer makes this grey rule across the page header invisible, so it draws nothing
    ''' unless code turns Visible on.
    ''' </summary>
    Private WithEvents Line As GrapeCity.ActiveReports.SectionReportModel.Line

    Public Sub New()
        MyBase.New()
        ' Cleared before InitializeComponent, which builds new sections and adds them to Sections
        ' in header, detail, footer order.
        Me.PageHeader = Nothing
        Me.Detail = Nothing
        Me.PageFooter = Nothing
        InitializeComponent()
    End Sub

#Region " ActiveReports Designer generated code "

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptCustOpenItems))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.subUnpaid = New GrapeCity.ActiveReports.SectionReportModel.SubReport()
        Me.subUnapplied = New GrapeCity.ActiveReports.SectionReportModel.SubReport()
        Me.lblAccountBalance = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtStatementMemo = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblCounty = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblDate = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblCustomer = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Shape1 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.Shape2 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.lblEffective = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Picture = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.lblAccountBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStatementMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCounty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCustomer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblEffective, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.subUnpaid, Me.subUnapplied, Me.lblAccountBalance, Me.txtStatementMemo})
        Me.Detail.Height = 0.8125!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'subUnpaid
        '
        Me.subUnpaid.CloseBorder = False
        Me.subUnpaid.Height = 0.125!
        Me.subUnpaid.Left = 0.0625!
        Me.subUnpaid.Name = "subUnpaid"
        Me.subUnpaid.Report = Nothing
        Me.subUnpaid.Top = 0.0625!
        Me.subUnpaid.Width = 7.375!
        '
        'subUnapplied
        '
        Me.subUnapplied.CloseBorder = False
        Me.subUnapplied.Height = 0.125!
        Me.subUnapplied.Left = 0.0625!
        Me.subUnapplied.Name = "subUnapplied"
        Me.subUnapplied.Report = Nothing
        Me.subUnapplied.Top = 0.25!
        Me.subUnapplied.Width = 7.375!
        '
        'lblAccountBalance
        '
        Me.lblAccountBalance.Height = 0.21!
        Me.lblAccountBalance.HyperLink = Nothing
        Me.lblAccountBalance.Left = 4.687!
        Me.lblAccountBalance.Name = "lblAccountBalance"
        Me.lblAccountBalance.Style = "font-family: Tahoma; font-size: 11.25pt; font-weight: bold; text-align: right; dd" & _
    "o-char-set: 0"
        Me.lblAccountBalance.Text = "Balance:"
        Me.lblAccountBalance.Top = 0.48!
        Me.lblAccountBalance.Width = 2.75!
        '
        'txtStatementMemo
        '
        Me.txtStatementMemo.CanShrink = True
        Me.txtStatementMemo.Height = 0.0625!
        Me.txtStatementMemo.Left = 0.0625!
        Me.txtStatementMemo.Name = "txtStatementMemo"
        Me.txtStatementMemo.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.txtStatementMemo.Text = Nothing
        Me.txtStatementMemo.Top = 0.75!
        Me.txtStatementMemo.Width = 7.375!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label2, Me.lblCounty, Me.lblDate, Me.lblCustomer, Me.Shape1, Me.Shape2, Me.lblEffective, Me.Label, Me.Label1, Me.Line})
        Me.PageHeader.Height = 2.8135!
        Me.PageHeader.Name = "PageHeader"
        '
        'Label2
        '
        Me.Label2.Height = 0.25!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.0625!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.Label2.Text = "Open Items Statement"
        Me.Label2.Top = 0.0625!
        Me.Label2.Width = 2.75!
        '
        'lblCounty
        '
        Me.lblCounty.Height = 0.6875!
        Me.lblCounty.HyperLink = Nothing
        Me.lblCounty.Left = 0.563!
        Me.lblCounty.Name = "lblCounty"
        Me.lblCounty.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.lblCounty.Text = "County Name"
        Me.lblCounty.Top = 0.811!
        Me.lblCounty.Width = 3.4375!
        '
        'lblDate
        '
        Me.lblDate.Height = 0.2!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 4.1875!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblDate.Text = ""
        Me.lblDate.Top = 0.0625!
        Me.lblDate.Width = 3.25!
        '
        'lblCustomer
        '
        Me.lblCustomer.Height = 0.688!
        Me.lblCustomer.HyperLink = Nothing
        Me.lblCustomer.Left = 0.563!
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Style = "font-family: Tahoma; font-size: 9.75pt; white-space: nowrap; ddo-char-set: 0"
        Me.lblCustomer.Text = "Customer Name"
        Me.lblCustomer.Top = 2.063!
        Me.lblCustomer.Width = 3.55!
        '
        'Shape1
        '
        Me.Shape1.Height = 0.8125!
        Me.Shape1.Left = 0.5!
        Me.Shape1.Name = "Shape1"
        Me.Shape1.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(10.0!, Nothing, Nothing, Nothing)
        Me.Shape1.Top = 2.001!
        Me.Shape1.Width = 3.6875!
        '
        'Shape2
        '
        Me.Shape2.Height = 0.8125!
        Me.Shape2.Left = 0.5!
        Me.Shape2.Name = "Shape2"
        Me.Shape2.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(10.0!, Nothing, Nothing, Nothing)
        Me.Shape2.Top = 0.748!
        Me.Shape2.Width = 3.6875!
        '
        'lblEffective
        '
        Me.lblEffective.Height = 0.2!
        Me.lblEffective.HyperLink = Nothing
        Me.lblEffective.Left = 4.1875!
        Me.lblEffective.Name = "lblEffective"
        Me.lblEffective.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblEffective.Text = ""
        Me.lblEffective.Top = 0.25!
        Me.lblEffective.Width = 3.25!
        '
        'Label
        '
        Me.Label.Height = 0.1875!
        Me.Label.HyperLink = Nothing
        Me.Label.Left = 0.5!
        Me.Label.Name = "Label"
        Me.Label.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label.Text = "Customer:"
        Me.Label.Top = 1.813!
        Me.Label.Width = 1.6875!
        '
        'Label1
        '
        Me.Label1.Height = 0.1875!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.5!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label1.Text = "County:"
        Me.Label1.Top = 0.56!
        Me.Label1.Width = 1.9375!
        '
        'Line
        '
        Me.Line.Height = 0.0!
        Me.Line.Left = 0.06200001!
        Me.Line.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line.LineWeight = 4.0!
        Me.Line.Name = "Line"
        Me.Line.Top = 2.75!
        Me.Line.Visible = False
        Me.Line.Width = 7.375!
        Me.Line.X1 = 0.06200001!
        Me.Line.X2 = 7.437!
        Me.Line.Y1 = 2.75!
        Me.Line.Y2 = 2.75!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Picture, Me.txtPage, Me.txtPageCount, Me.txtPageOf})
        Me.PageFooter.Height = 0.3958333!
        Me.PageFooter.Name = "PageFooter"
        '
        'Picture
        '
        Me.Picture.Height = 0.4375!
        Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
        Me.Picture.Left = 0.0!
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Stretch
        Me.Picture.Top = 0.0!
        Me.Picture.Width = 2.0!
        '
        'txtPage
        '
        Me.txtPage.Height = 0.2!
        Me.txtPage.Left = 2.125!
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPage.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtPage.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.txtPage.Text = Nothing
        Me.txtPage.Top = 0.125!
        Me.txtPage.Visible = False
        Me.txtPage.Width = 0.375!
        '
        'txtPageCount
        '
        Me.txtPageCount.Height = 0.2!
        Me.txtPageCount.Left = 2.5625!
        Me.txtPageCount.Name = "txtPageCount"
        Me.txtPageCount.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPageCount.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.txtPageCount.Text = Nothing
        Me.txtPageCount.Top = 0.125!
        Me.txtPageCount.Visible = False
        Me.txtPageCount.Width = 0.375!
        '
        'txtPageOf
        '
        Me.txtPageOf.Height = 0.2!
        Me.txtPageOf.Left = 5.75!
        Me.txtPageOf.Name = "txtPageOf"
        Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtPageOf.Text = Nothing
        Me.txtPageOf.Top = 0.125!
        Me.txtPageOf.Width = 1.6875!
        '
        'rptCustOpenItems
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.5!
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weig" & _
            "ht: normal; font-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
            "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.lblAccountBalance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStatementMemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCounty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCustomer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblEffective, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

#End Region
    ''' <summary>
    ''' SortBy must match one of the four captions exactly. Any other value adds no ORDER BY, so
    ''' rows come back in whatever order the database returns them.
    ''' </summary>
    Public Sub LoadData(ByVal CustomerID As Integer, ByVal EffectiveDate As Date, ByVal SortBy As String)
        Dim dbCon As New OleDbConnection
        ' In VB the New applies to both names, so dbCmd and dbCmd2 are separate commands. Both run
        ' on dbCon: dbCmd carries the main unpaid-items reader, and dbCmd2 runs the per-item and
        ' per-prepayment queries.
        Dim dbCmd, dbCmd2 As New OleDbCommand
        Dim rsData As OleDbDataReader = Nothing
        ' Decimal locals start at 0, so dblTotal is a valid running sum from the first item.
        ' dblAmount is reused: first for an item's due, then for a prepayment's Balance, then for
        ' the final difference.
        Dim dblAmount, dblTotal As Decimal
        Dim dtbClosed As New DataTable
        Dim dtbOpenPOA As New DataTable
        Dim drNew As DataRow
        ' sDate holds text results in general: first a per-item SUM, later a receipt date.
        Dim sDate, sItemDesc As String
        Dim sDescription As String = ""
        Dim dtsData As New DataSet
        Dim SQL As String
        ' TMP_ROATotal is one prepayment's ROA sum. TMP_Unposted accumulates Balance minus ROA
        ' over every prepayment whose receipt query returns a row.
        Dim TMP_ROATotal As Decimal
        Dim TMP_Unposted As Decimal
        Dim TMP_ROATotal2 As Object
        ' Starts as Nothing so the Finally block can tell whether any ROA command was created.
        Dim dbCmd3 As OleDbCommand = Nothing
        Dim TMP_SQL As Object
        Dim NewDate As Date
        Dim SortByString As String

        ' SortByString is appended only to the unpaid-items query. Prepayment rows keep the order
        ' in which GetOpenPOAsExcludingROAs returns them.
        If SortBy = "Receipt Date" Then
            SortByString = "ORDER BY ReceiptDateTime"
        ElseIf SortBy = "Receipt Number" Then
            SortByString = "ORDER BY ReceiptNumber"
        ElseIf SortBy = "Document Number - asc" Then
            SortByString = "ORDER BY DocNumber ASC"
        ElseIf SortBy = "Document Number - desc" Then
            SortByString = "ORDER BY DocNumber DESC"
        Else
            SortByString = ""
        End If

        'closed items table
        dtbClosed.Columns.Add("ReceiptNumber")
        ' Columns added by name alone are String columns, so every value here, including the
        ' Decimal Due, is stored as text.
        dtbClosed.Columns.Add("ReceiptDate")
        dtbClosed.Columns.Add("DocNumber")
        dtbClosed.Columns.Add("Instrument")
        dtbClosed.Columns.Add("Grantor")
        dtbClosed.Columns.Add("Grantee")
        dtbClosed.Columns.Add("Total")
        dtbClosed.Columns.Add("Due")
        dtbClosed.Columns.Add("RecInput")
        dtbClosed.Columns.Add("Value")
        dtbClosed.Columns.Add("Memo")

        'POA reciepts table
        dtbOpenPOA.Columns.Add("ReceiptNumber")
        ' Each prepayment row carries its posted, applied, still-unposted and ROA amounts, all
        ' stored as text.
        dtbOpenPOA.Columns.Add("Memo")
        dtbOpenPOA.Columns.Add("Date")
        dtbOpenPOA.Columns.Add("Posted")
        dtbOpenPOA.Columns.Add("Applied")
        dtbOpenPOA.Columns.Add("Unposted")
        dtbOpenPOA.Columns.Add("Refunded")

        dbCon.ConnectionString = DBConStr
        Try
        ' Any exception from here on reaches the caller, after the Finally block has closed the
        ' reader, disposed the commands and closed the connection.
        dbCon.Open()
        dbCmd.Connection = dbCon
        dbCmd2.Connection = dbCon
        'we need the cust mailing address (this may not be right...)

        SQL = "SELECT * FROM Customers WHERE CustomerID = " & CustomerID
        dbCmd.CommandText = SQL
        rsData = dbCmd.ExecuteReader

        'Doing this because the user is saying that they want the Customer's name on the Open Items Statement

        Dim cust As New EnumsAndStructs.CustomerInfo

        ' If no customer row is found, lblCustomer keeps its designer text.
        If rsData.Read Then
            ' Appending "" turns a DBNull field into an empty string instead of failing the
            ' assignment.
            cust.Name = rsData("Name") & ""
            cust.Address1 = rsData("Address1") & ""
            cust.Address2 = rsData("Address2") & ""
            cust.City = rsData("City") & ""
            cust.State = rsData("State") & ""
            cust.Zip = rsData("Zip") & ""
            lblCustomer.Text = FormatAddress(cust)
        End If
        ' The reader must be closed before dbCmd runs its next query.
        rsData.Close()


        ' Only the first row read is used, so if several FeeInputs share the '[desc]' code, the
        ' first one returned supplies sDesc.
        SQL = "SELECT [Name] AS InputDesc FROM FeeInputs WHERE Code = '[desc]'"
        dbCmd.CommandText = SQL
        rsData = dbCmd.ExecuteReader
        If rsData.Read Then
            sDesc = rsData("InputDesc") & ":"
        Else : sDesc = ""
        End If
        rsData.Close()

        ' The office name comes from the current user's department, not the customer's.
        SQL = "SELECT Departments.OfficeName FROM Departments Where DeptID = " & CurrentUser.CurrentDeptID
        dbCmd.CommandText = SQL
        rsData = dbCmd.ExecuteReader
        ' With no department row, sDescription stays "" and the office name ends in a trailing
        ' space.
        If rsData.Read Then
            sDescription = rsData("OfficeName") & ""
        End If
        rsData.Close()

        ' A fresh CustomerInfo keeps customer fields from leaking into the office address.
        cust = New EnumsAndStructs.CustomerInfo 'clear the info out
        cust.Name = AppOptions.GetOption("county_name") & " " & sDescription
        cust.Address1 = AppOptions.GetOption("office_add1")
        cust.Address2 = AppOptions.GetOption("office_add2")
        cust.City = AppOptions.GetOption("office_city")
        cust.State = AppOptions.GetOption("office_state")
        cust.Zip = AppOptions.GetOption("office_zip")
        lblCounty.Text = FormatAddress(cust)

        ' Only the date is shown here, but the queries compare ReceiptDateTime against the full
        ' EffectiveDate, including its time part.
        lblEffective.Text = "Effective Date: " + EffectiveDate.Date.ToShortDateString

        ' An item counts as unpaid only while the sum of its non-void, non-refund transactions is
        ' below zero. Without descriptions, grantor and grantee are the first party (SortOrder 1)
        ' of PartyType 1 and 2.
        If ShowDescription Then
            ' Both branches share the same filter: this customer, a receipt that is not Suspended,
            ' dated on or before EffectiveDate, with the item still owing. In this branch, an item
            ' with more than one '[desc]' input returns one row per input.
            SQL = "SELECT Receipts.ReceiptNumber, Receipts.ReceiptDateTime, " & _
            " Receipts.Memo, Documents.DocNumber, Instruments.Name AS Instrument, " & _
            "ReceiptItems.ChargeTotal AS Total, ReceiptItems.ReceiptItemID, " & _
            "Inputs.Value, Inputs.RecInput " & _
            "FROM Receipts INNER JOIN ReceiptItems ON Receipts.ReceiptID = ReceiptItems.ReceiptID " & _
            "LEFT OUTER JOIN (SELECT ReceiptInputs.ReceiptItemID, ReceiptInputs.Value, FeeInputs.Name AS RecInput " & _
            "FROM ReceiptInputs INNER JOIN FeeInputs ON ReceiptInputs.FeeInputID = FeeInputs.FeeInputID " & _
            "WHERE (FeeInputs.Code = '[desc]')) AS Inputs ON ReceiptItems.ReceiptItemID = Inputs.ReceiptItemID " & _
            "LEFT OUTER JOIN Documents ON ReceiptItems.DocID = Documents.DocID " & _
            "LEFT OUTER JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> " & _
            "LEFT OUTER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " & _
            "WHERE Receipts.CustomerID = " & CustomerID & " AND Receipts.Type <> 'Suspended' AND Receipts.ReceiptDateTime <= <DT>" & EffectiveDate.ToString & "</DT> " & _
            "AND ReceiptItems.ReceiptItemID IN (SELECT ReceiptItemID FROM Transactions " & _
            "WHERE (TransactionType <> 'Refund') AND (Void = <FALSE />) GROUP BY ReceiptItemID HAVING (SUM(Amount) < 0)) " & SortByString
        Else
            SQL = "SELECT Receipts.ReceiptNumber, Receipts.ReceiptDateTime, " & _
            "Receipts.Memo, Documents.DocNumber, Grantors.PartyName AS Grantor, " & _
            "Grantees.PartyName AS Grantee, Instruments.Name AS Instrument, " & _
            "ReceiptItems.ChargeTotal AS Total, ReceiptItems.ReceiptItemID " & _
            "FROM Receipts INNER JOIN ReceiptItems ON Receipts.ReceiptID = ReceiptItems.ReceiptID " & _
            "LEFT JOIN Documents ON ReceiptItems.DocID = Documents.DocID " & _
            "LEFT JOIN Parties AS Grantors " & _
            "ON Documents.DocID = Grantors.DocID AND Grantors.PartyType = 1 AND Grantors.SortOrder = 1 " & _
            "LEFT JOIN Parties AS Grantees " & _
            "ON Documents.DocID = Grantees.DocID AND Grantees.PartyType = 2 AND Grantees.SortOrder = 1 " & _
            "LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> " & _
            "LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " & _
            "WHERE Receipts.CustomerID = " & CustomerID & " AND Receipts.Type <> 'Suspended' AND Receipts.ReceiptDateTime <= <DT>" & EffectiveDate.ToString & "</DT> " & _
            "AND ReceiptItems.ReceiptItemID IN (SELECT ReceiptItemID FROM Transactions " & _
            "WHERE TransactionType <> 'Refund' AND Void = <FALSE /> GROUP BY ReceiptItemID HAVING SUM(Amount) < 0) " & SortByString
        End If
        ' The query contains <TRUE />, <FALSE /> and <DT> markers, so it goes through SQLCompat
        ' rather than being sent as written.
        dbCmd.CommandText = modMain.SQLCompat(SQL)
        ' Debug.WriteLine is conditional on the DEBUG symbol, so in release builds this line and
        ' its second SQLCompat call are not compiled in.
        Debug.WriteLine(modMain.SQLCompat(SQL))
        rsData = dbCmd.ExecuteReader

        While rsData.Read
            ' The same filter as the outer subquery, summed per item. For example, a charge of -25
            ' and a payment of +10 give -15, so 15 is due. A null sum becomes "", and Val turns
            ' that into 0.
            SQL = "SELECT SUM(Amount) FROM Transactions " & _
            "WHERE ReceiptItemID = " & rsData("ReceiptItemID") & " " & _
            "AND TransactionType <> 'Refund' " & _
            "AND Void = <FALSE />"
            dbCmd2.CommandText = SQLCompat(SQL)
            sDate = dbCmd2.ExecuteScalar & ""
            ' The outer query keeps only items whose sum is below zero, so Abs yields the positive
            ' amount owed.
            dblAmount = System.Math.Abs(Val(sDate))
            dblTotal = dblTotal + dblAmount

            ' Neither main query selects the item's description, so it is read here for use when
            ' the item lacks a document number.
            SQL = "SELECT Description FROM  ReceiptItems WHERE ReceiptItemID = " & rsData("ReceiptItemID")
            dbCmd2.CommandText = SQL
            sItemDesc = dbCmd2.ExecuteScalar & ""
            drNew = dtbClosed.NewRow
            drNew.Item("ReceiptNumber") = rsData("ReceiptNumber") & ""
            drNew.Item("DocNumber") = rsData("DocNumber") & ""
            drNew.Item("Memo") = rsData("Memo") & ""
            ' DateValue drops the time of day, so the column shows only the receipt's date.
            If IsDate(rsData("ReceiptDateTime") & "") Then
                drNew.Item("ReceiptDate") = DateValue(rsData("ReceiptDateTime")).ToShortDateString
            Else
                drNew.Item("ReceiptDate") = ""
            End If
            ' Items with no document number show the item's own description in the Instrument
            ' column.
            If rsData("DocNumber") & "" <> "" Then
                drNew.Item("Instrument") = rsData("Instrument") & ""
            Else
                drNew.Item("Instrument") = sItemDesc
            End If
            ' Only one pair of columns is filled. It must match the subreport chosen below, which
            ' reads those columns.
            If Not ShowDescription Then
                drNew.Item("Grantor") = rsData("Grantor") & ""
                drNew.Item("Grantee") = rsData("Grantee") & ""
            Else
                drNew.Item("RecInput") = sDesc
                drNew.Item("Value") = rsData("Value") & ""
            End If
            ' Total is the item's ChargeTotal as stored, while Due is what remains. A charge of 25
            ' with 10 paid shows Total 25 and Due 15.
            drNew.Item("Total") = rsData("Total") & ""
            drNew.Item("Due") = dblAmount
            dtbClosed.Rows.Add(drNew)
        End While
        rsData.Close()
        ' The table name must match the DataMember given to subUnpaid.
        dtbClosed.TableName = "Unpaid"
        dtsData.Tables.Add(dtbClosed)

        ' Each returned row must carry ReceiptID and Balance, the only columns read from it below.
        Dim dtPOAs = GetOpenPOAsExcludingROAs(CustomerID, EffectiveDate)

        For Each row As DataRow In dtPOAs.Rows
            ' Posted is the sum of every transaction on the receipt, with no type or void filter.
            ' Grouping by the receipt's own columns returns one row per receipt.
            SQL = "SELECT Receipts.ReceiptNumber, Receipts.ReceiptDateTime, " & _
                "Receipts.Memo, SUM(Transactions.Amount) AS Total " & _
                "FROM Receipts INNER JOIN Transactions ON Receipts.ReceiptID = Transactions.ReceiptID " & _
                "WHERE Receipts.ReceiptID = " & row("ReceiptID") & " " & _
                "GROUP BY ReceiptNumber, ReceiptDateTime, Memo"

            dbCmd2.CommandText = SQL
            rsData = dbCmd2.ExecuteReader
            ' A receipt with no transactions returns no row here, so it is neither listed nor
            ' added to TMP_Unposted.
            If rsData.Read Then
                ' Balance is the part of the prepayment not yet applied. Applied = posted total -
                ' Balance, so 100 posted with 40 left shows 60 applied.
                dblAmount = Val(row("Balance") & "")
                sDate = rsData("ReceiptDateTime")
                If IsDate(sDate) Then
                    NewDate = DateValue(sDate)
                    sDate = NewDate.ToShortDateString
                Else
                    sDate = ""
                End If
                drNew = dtbOpenPOA.NewRow
                drNew.Item("ReceiptNumber") = rsData("ReceiptNumber") & ""
                drNew.Item("Memo") = rsData("Memo") & ""
                drNew.Item("Date") = sDate
                drNew.Item("Posted") = rsData("Total") & ""
                drNew.Item("Applied") = Val(rsData("Total") & "") - Val(row("Balance") & "")

                ' ROA transactions taken against this prepayment are reported as Refunded and
                ' reduce what is still unposted. For example, Balance 40 with ROA 15 leaves 25
                ' unposted.
                TMP_SQL = "SELECT SUM(Amount) As ROAAmount FROM Transactions " & _
                    "WHERE POAReceiptID = " & row("ReceiptID") & " " & _
                    "AND Transactions.Void = 0 " & _
                    "AND Transactions.TransactionType = 'ROA'"

                ' dbCmd2 still has its reader open here, so the ROA sum runs on a separate
                ' command.
                dbCmd3 = New OleDbCommand
                dbCmd3.Connection = dbCon
                dbCmd3.CommandText = CStr(TMP_SQL)
                ' ExecuteScalar returns the single SUM value, or DBNull when no ROA row matches.
                TMP_ROATotal2 = dbCmd3.ExecuteScalar
                ' With no ROA rows the sum is DBNull, which IsNumeric rejects, so it counts as 0.
                If IsNumeric(TMP_ROATotal2) Then
                    TMP_ROATotal = CDec(TMP_ROATotal2)
                Else
                    TMP_ROATotal = 0
                End If

                drNew.Item("Refunded") = TMP_ROATotal
                drNew.Item("Unposted") = dblAmount - TMP_ROATotal

                dbCmd3.Dispose()


                TMP_Unposted = TMP_Unposted + (dblAmount - TMP_ROATotal)
                ' Prepayments fully covered by ROA are left out. Their zero contribution to
                ' TMP_Unposted changes nothing.
                If Not dblAmount - TMP_ROATotal = 0 Then
                    ' A negative unposted amount, where ROA exceeds Balance, is still listed.
                    dtbOpenPOA.Rows.Add(drNew)
                End If
            End If
            rsData.Close()
        Next

        ' The table name must match the DataMember given to subUnapplied.
        dtbOpenPOA.TableName = "Unapplied"
        dtsData.Tables.Add(dtbOpenPOA)

        If ShowDescription Then
            ' The description layout reads RecInput and Value, and the other reads Grantor and
            ' Grantee, matching the columns filled in the item loop.
            subUnpaid.Report = New rptSubCustUnpaidDesc
        Else
            subUnpaid.Report = New rptSubCustUnpaid
        End If
        ' Both subreports bind to the one DataSet and pick their table through DataMember.
        subUnpaid.Report.DataSource = dtsData
        subUnpaid.Report.DataMember = "Unpaid"
        ' An empty table hides its subreport instead of printing an empty section.
        If dtbClosed.Rows.Count = 0 Then
            subUnpaid.Visible = False
        End If
        subUnapplied.Report = New rptSubCustOpenPOAs
        subUnapplied.Report.DataSource = dtsData
        subUnapplied.Report.DataMember = "Unapplied"
        If dtbOpenPOA.Rows.Count = 0 Then
            subUnapplied.Visible = False
        End If

        ' Unposted prepayments minus the total due. For example, 25 unposted and 15 due give 10.
        dblAmount = TMP_Unposted - dblTotal

        ' The balance is printed with its sign reversed.
        lblAccountBalance.Text = "Ending Balance:  " & Format(GetCustomerBalance(CustomerID, EffectiveDate) * -1, "Currency")
        Me.txtStatementMemo.Text = AppOptions.GetOption("cust_statement_memo")

        ' Set when LoadData runs, so it records when the data was gathered, not when the report
        ' renders or prints.
        lblDate.Text = Now.ToLongDateString & " " & Now.ToShortTimeString

        Finally
            ' Catches a reader left open when an exception interrupts a query. Readers already
            ' closed in the body may be closed again here.
            If rsData IsNot Nothing Then rsData.Close()
            dbCmd.Dispose()
            dbCmd2.Dispose()
            ' dbCmd3 holds only the last command created, which the loop has already disposed
            ' unless an exception came first. Disposing it again has no effect.
            If dbCmd3 IsNot Nothing Then dbCmd3.Dispose()

            dbCon.Close()
            dbCon.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Nothing happens at report start. All data and subreports must already be in place from
    ''' LoadData.
    ''' </summary>
    Private Sub rptCustOpenItems_ReportStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ReportStart

    End Sub

    ''' <summary>
    ''' txtPage is a running page count, so it holds the current page, and txtPageCount holds the
    ''' total. Both are hidden and only feed this text.
    ''' </summary>
    Private Sub PageFooter_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter.BeforePrint
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Keeps its placeholder text until LoadData replaces it with the office address built from app
    ''' options.
    ''' </summary>
    Private lblCounty As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Empty in the designer. LoadData writes the long date and short time of its own run.
    ''' </summary>
    Private lblDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblCustomer As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Shape1 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Private Shape2 As GrapeCity.ActiveReports.SectionReportModel.Shape
    ''' <summary>
    ''' Empty in the designer. LoadData writes the effective date.
    ''' </summary>
    Private lblEffective As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Both start with no Report. LoadData attaches the subreports and hides either one whose table
    ''' is empty.
    ''' </summary>
    Private subUnpaid As GrapeCity.ActiveReports.SectionReportModel.SubReport
    Private subUnapplied As GrapeCity.ActiveReports.SectionReportModel.SubReport
    ''' <summary>
    ''' LoadData replaces the designer text "Balance:" with the ending balance.
    ''' </summary>
    Private lblAccountBalance As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Picture As GrapeCity.ActiveReports.SectionReportModel.Picture
End Class
End Namespace
