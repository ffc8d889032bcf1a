Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Namespace BrateNo
Partial Public Class rptPT55
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Set by the caller before the report runs when the legals continue on an attached page.
    ''' </summary>
    Public Property AttachedLegals As Boolean
    ''' <summary>
    ''' Position in PT55Docs of the next row to read, kept across the Format calls of one run. It
    ''' starts at 0, the Integer default, so the first detail pass reads row 0, the second reads row
    ''' 1, and so on.
    ''' </summary>
    Private mRow As Integer

    ''' <summary>
    ''' Runs the base SectionReport constructor and then InitializeComponent. The WithEvents fields
    ''' below are Nothing until something assigns them, and the handlers below use several of them,
    ''' such as lblCountyName, txtPages and txtAttachments, so the object must be fully constructed
    ''' before the report runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Friend WithEvents Line16 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line17 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line18 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line19 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line20 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line21 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents txtPurchaserAddress As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtSellerAddress As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtLegal As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtSeller2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line22 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line23 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line24 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line25 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents txtPurchaser2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label44 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label45 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label46 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label47 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label48 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label49 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label50 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label51 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label52 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label53 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label54 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label56 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label57 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label58 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label59 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label62 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label63 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label64 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label65 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label66 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label67 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label68 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label69 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label70 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label71 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label72 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label73 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label74 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label75 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label76 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label77 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Supplies the right-hand number of the attachment caption, less one. Val reads only its
    ''' leading digits, so empty or non-numeric text counts as 0 and that side prints -1.
    ''' </summary>
    Private WithEvents txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Supplies the left-hand number of the attachment caption, less one. As with txtPageCount,
    ''' text without a leading number counts as 0, so if both are empty the caption reads "-1 of
    ''' -1".
    ''' </summary>
    Private WithEvents txtPages As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Its text is replaced on every page footer pass, so any text given to it earlier, in the
    ''' layout or by a caller, does not survive to print.
    ''' </summary>
    Friend WithEvents txtAttachments As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label82 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line27 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line28 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line29 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line30 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line31 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtTransferFee As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Made visible at report start when AttachedLegals is True. AttachedLegals is read only at
    ''' that moment, so setting it after the report has started does not change this label.
    ''' </summary>
    Friend WithEvents lblMoreLegals As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents txtOtherSellerAddress As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtOtherPurchaserAddress As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents lblExtraLegals As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents txtMoreLegals As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Its text is overwritten from BookLabel at report start, so a caption given to it in the
    ''' layout never prints.
    ''' </summary>
    Friend WithEvents BookReportLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents CheckBox1 As GrapeCity.ActiveReports.SectionReportModel.CheckBox
    Friend WithEvents CheckBox2 As GrapeCity.ActiveReports.SectionReportModel.CheckBox
    Friend WithEvents CheckBox3 As GrapeCity.ActiveReports.SectionReportModel.CheckBox
    Friend WithEvents CheckBox4 As GrapeCity.ActiveReports.SectionReportModel.CheckBox
    Friend WithEvents CheckBox5 As GrapeCity.ActiveReports.SectionReportModel.CheckBox
    Friend WithEvents CheckBox6 As GrapeCity.ActiveReports.SectionReportModel.CheckBox
    Friend WithEvents CheckBox7 As GrapeCity.ActiveReports.SectionReportModel.CheckBox
    Friend WithEvents CheckBox8 As GrapeCity.ActiveReports.SectionReportModel.CheckBox
    ''' <summary>
    ''' Detail1_Format is bound through a Handles clause, which needs this WithEvents field.
    ''' Assigning another Detail object to this field moves that handler to the new object and
    ''' detaches it from the old one.
    ''' </summary>
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line11 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line12 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line13 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line14 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line15 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' PageFooter1_BeforePrint is bound through a Handles clause on this WithEvents field, so it
    ''' fires once for each page footer of the section held here.
    ''' </summary>
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    ''' <summary>
    ''' Like BookReportLabel, its text is overwritten from PageLabel at report start, so only the
    ''' value PageLabel has at that moment is printed.
    ''' </summary>
    Friend WithEvents PageReportLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Shape1 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape2 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape3 As GrapeCity.ActiveReports.SectionReportModel.Shape
    ''' <summary>
    ''' A TextBox despite its prefix. It is filled once at report start with the county_name option
    ''' exactly as stored, so an empty option leaves it blank on every page.
    ''' </summary>
    Friend WithEvents lblCountyName As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtBook As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtConsideration As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtDocDate As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtExemption As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtInst As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtMemp As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtParcel As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtPurchaser As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtRN As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtRecDate As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtSeller As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtSeq As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtDocNum As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line26 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line32 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line33 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line34 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line35 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line36 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line37 As GrapeCity.ActiveReports.SectionReportModel.Line

    Private Sub Detail1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Takes the next PT55Docs row for each detail pass, in table order.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Dim drows() As DataRow
        Dim row As DataRow
        ' mRow keeps its value between Format calls and moves past one row per detail pass. This
        ' check stops the read once every PT55Docs row has been used, so extra passes never index
        ' past the end. DataSource must be a DataSet that holds a table named PT55Docs, or the
        ' cast or the row count fails.
        If CType(DataSource, DataSet).Tables("PT55Docs").Rows.Count > mRow Then
            ' Rows(mRow) takes rows by position in the table's own Rows collection. Sorting or
            ' filtering a DataView of PT55Docs therefore does not change which row comes next;
            ' only the row order in the table itself does. For example, with three rows, passes
            ' one to three read rows 0, 1 and 2, and a fourth pass reads nothing.
            row = CType(DataSource, DataSet).Tables("PT55Docs").Rows(mRow)
            ' Advance only after a row is read, so the next detail pass takes the following row.
            mRow = mRow + 1
        End If


    End Sub

    ''' <summary>
    ''' Runs once, before any section is formatted, so values set here hold for the whole report.
    ''' </summary>
    Private Sub rptPT55_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' Read only at report start, so a change to the county_name option while the report is
        ' running does not show on later pages.
        lblCountyName.Text = AppOptions.GetOption("county_name")
        ' The label is only ever turned on here. When AttachedLegals is false, the label keeps
        ' whatever visibility it already had.
        If AttachedLegals Then
            lblMoreLegals.Visible = True
        End If
        ' BookLabel and PageLabel are read only at report start, so they must hold their captions
        ' before the report runs. Later changes do not show.
        BookReportLabel.Text = BookLabel
        PageReportLabel.Text = PageLabel
    End Sub


    ''' <summary>
    ''' Runs for each page footer, so the attachment caption is rebuilt from that page's own page
    ''' number and total.
    ''' </summary>
    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Both numbers drop one so the first page is left out of the attachment count. For
        ' example, page 3 of 5 prints "2 of 4". Val reads only the leading number in the text and
        ' gives 0 when there is none.
        txtAttachments.Text = (Val(txtPages.Text) - 1) & " of " & (Val(txtPageCount.Text) - 1)
    End Sub
End Class
End Namespace
