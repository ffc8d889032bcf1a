Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TurnAroundSummaryByDeparmentReport
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TurnAroundSummaryByDeparmentReport))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblCriteria = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblCountyName = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblDate = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.TextBox20 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Shape2 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.TextBox10 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox15 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox29 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox30 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox31 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox28 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox27 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox26 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox14 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox19 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox18 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox13 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox12 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox17 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox16 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox11 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Picture = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox33 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox35 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox24 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox34 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox32 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox25 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox23 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox22 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox21 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Shape4 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.Shape20 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.Shape3 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.Shape19 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.Shape18 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.Shape17 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.Shape21 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.ReportHeader1 = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.ReportFooter1 = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Shape1 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.PercentCompliantTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.CompliantTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.NonCompliantTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.NotReturnedTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PercentCompliantTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CompliantTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NonCompliantTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NotReturnedTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label5, Me.lblCriteria, Me.Label2, Me.lblCountyName, Me.lblDate, Me.Line, Me.Label1, Me.Line2, Me.Label3, Me.Label7, Me.Label8, Me.Label9, Me.Label10, Me.Label11})
        Me.PageHeader1.Height = 0.709!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Label5
        '
        Me.Label5.Height = 0.1875!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 1.282!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label5.Text = "Business Days:"
        Me.Label5.Top = 0.521!
        Me.Label5.Width = 0.9159999!
        '
        'lblCriteria
        '
        Me.lblCriteria.Height = 0.1875!
        Me.lblCriteria.HyperLink = Nothing
        Me.lblCriteria.Left = 0.0!
        Me.lblCriteria.Name = "lblCriteria"
        Me.lblCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.lblCriteria.Text = Nothing
        Me.lblCriteria.Top = 0.187!
        Me.lblCriteria.Width = 6.1245!
        '
        'Label2
        '
        Me.Label2.Height = 0.25!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.0!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.Label2.Text = "Turn Around Time By Department Report"
        Me.Label2.Top = 0.0!
        Me.Label2.Width = 4.5935!
        '
        'lblCountyName
        '
        Me.lblCountyName.Height = 0.1875!
        Me.lblCountyName.HyperLink = Nothing
        Me.lblCountyName.Left = 6.446!
        Me.lblCountyName.Name = "lblCountyName"
        Me.lblCountyName.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblCountyName.Text = ""
        Me.lblCountyName.Top = 0.0!
        Me.lblCountyName.Width = 2.533001!
        '
        'lblDate
        '
        Me.lblDate.Height = 0.2!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 6.446!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblDate.Text = ""
        Me.lblDate.Top = 0.1875!
        Me.lblDate.Width = 2.533001!
        '
        'Line
        '
        Me.Line.Height = 0.0004999936!
        Me.Line.Left = 0.0!
        Me.Line.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line.LineWeight = 4.0!
        Me.Line.Name = "Line"
        Me.Line.Top = 0.4375!
        Me.Line.Width = 9.0!
        Me.Line.X1 = 0.0!
        Me.Line.X2 = 9.0!
        Me.Line.Y1 = 0.438!
        Me.Line.Y2 = 0.4375!
        '
        'Label1
        '
        Me.Label1.Height = 0.1875!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 2.198!
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 0, 3, 0)
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.Label1.Text = "0 - 5"
        Me.Label1.Top = 0.521!
        Me.Label1.Width = 0.822!
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.0!
        Me.Line2.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.6875!
        Me.Line2.Width = 9.0!
        Me.Line2.X1 = 0.0!
        Me.Line2.X2 = 9.0!
        Me.Line2.Y1 = 0.6875!
        Me.Line2.Y2 = 0.6875!
        '
        'Label3
        '
        Me.Label3.Height = 0.188!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 3.114!
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 0, 3, 0)
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.Label3.Text = "6 - 10"
        Me.Label3.Top = 0.521!
        Me.Label3.Width = 0.822!
        '
        'Label7
        '
        Me.Label7.Height = 0.188!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 4.051!
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 0, 3, 0)
        Me.Label7.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.Label7.Text = "11 - 15"
        Me.Label7.Top = 0.521!
        Me.Label7.Width = 0.822!
        '
        'Label8
        '
        Me.Label8.Height = 0.188!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 4.998!
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 0, 3, 0)
        Me.Label8.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.Label8.Text = "16 - 20"
        Me.Label8.Top = 0.521!
        Me.Label8.Width = 0.822!
        '
        'Label9
        '
        Me.Label9.Height = 0.1875!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 7.81!
        Me.Label9.Name = "Label9"
        Me.Label9.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 0, 3, 0)
        Me.Label9.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.Label9.Text = "Total Documents"
        Me.Label9.Top = 0.521!
        Me.Label9.Width = 1.179001!
        '
        'Label10
        '
        Me.Label10.Height = 0.188!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 5.935!
        Me.Label10.Name = "Label10"
        Me.Label10.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 0, 3, 0)
        Me.Label10.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.Label10.Text = "20+"
        Me.Label10.Top = 0.521!
        Me.Label10.Width = 0.822!
        '
        'Label11
        '
        Me.Label11.Height = 0.188!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 6.849!
        Me.Label11.Name = "Label11"
        Me.Label11.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 0, 3, 0)
        Me.Label11.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.Label11.Text = "Not Returned"
        Me.Label11.Top = 0.52!
        Me.Label11.Width = 0.8639998!
        '
        'Detail1
        '
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox20, Me.TextBox10, Me.TextBox4, Me.TextBox2, Me.TextBox3, Me.TextBox15, Me.TextBox29, Me.TextBox30, Me.TextBox31, Me.TextBox28, Me.TextBox27, Me.TextBox26, Me.TextBox9, Me.TextBox14, Me.TextBox19, Me.TextBox18, Me.TextBox13, Me.TextBox8, Me.TextBox7, Me.TextBox12, Me.TextBox17, Me.TextBox16, Me.TextBox11, Me.TextBox6, Me.Line3, Me.TextBox1, Me.Line6, Me.Line7, Me.Line8, Me.Line9, Me.Line5, Me.Line10, Me.Line4, Me.Line11, Me.Shape2})
        Me.Detail1.Height = 0.895833!
        Me.Detail1.Name = "Detail1"
        '
        'TextBox20
        '
        Me.TextBox20.DataField = "TotalTotal"
        Me.TextBox20.Height = 0.181!
        Me.TextBox20.Left = 7.81!
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox20.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.TextBox20.Text = Nothing
        Me.TextBox20.Top = 0.569!
        Me.TextBox20.Width = 1.169!
        '
        'Shape2
        '
        Me.Shape2.Height = 0.558!
        Me.Shape2.Left = 2.198!
        Me.Shape2.Name = "Shape2"
        Me.Shape2.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(10.0!, Nothing, Nothing, Nothing, Nothing)
        Me.Shape2.Top = 0.19!
        Me.Shape2.Width = 6.791!
        '
        'TextBox10
        '
        Me.TextBox10.DataField = "PaperTotal"
        Me.TextBox10.Height = 0.181!
        Me.TextBox10.Left = 7.81!
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox10.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; " &
    "ddo-char-set: 0"
        Me.TextBox10.Text = Nothing
        Me.TextBox10.Top = 0.186!
        Me.TextBox10.Width = 1.19!
        '
        'TextBox4
        '
        Me.TextBox4.Height = 0.1875!
        Me.TextBox4.Left = 0.06200004!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 0, 3, 0)
        Me.TextBox4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.TextBox4.Text = "Number of documents: "
        Me.TextBox4.Top = 0.561!
        Me.TextBox4.Width = 2.136!
        '
        'TextBox2
        '
        Me.TextBox2.Height = 0.1875!
        Me.TextBox2.Left = 0.06200004!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.TextBox2.Text = "Number of paper documents returned:"
        Me.TextBox2.Top = 0.187!
        Me.TextBox2.Width = 2.136!
        '
        'TextBox3
        '
        Me.TextBox3.Height = 0.1875!
        Me.TextBox3.Left = 0.06200004!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.TextBox3.Text = "Number of e-documents returned:"
        Me.TextBox3.Top = 0.374!
        Me.TextBox3.Width = 2.136!
        '
        'TextBox15
        '
        Me.TextBox15.DataField = "ElectricTotal"
        Me.TextBox15.Height = 0.181!
        Me.TextBox15.Left = 7.81!
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox15.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; " &
    "ddo-char-set: 0"
        Me.TextBox15.Text = Nothing
        Me.TextBox15.Top = 0.377!
        Me.TextBox15.Width = 1.169!
        '
        'TextBox29
        '
        Me.TextBox29.DataField = "PaperNotReturned"
        Me.TextBox29.Height = 0.181!
        Me.TextBox29.Left = 6.891!
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox29.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; " &
    "ddo-char-set: 0"
        Me.TextBox29.Text = Nothing
        Me.TextBox29.Top = 0.186!
        Me.TextBox29.Width = 0.822!
        '
        'TextBox30
        '
        Me.TextBox30.DataField = "ElectricNotReturned"
        Me.TextBox30.Height = 0.181!
        Me.TextBox30.Left = 6.891!
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox30.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; " &
    "ddo-char-set: 0"
        Me.TextBox30.Text = Nothing
        Me.TextBox30.Top = 0.377!
        Me.TextBox30.Width = 0.822!
        '
        'TextBox31
        '
        Me.TextBox31.DataField = "TotalNotReturned"
        Me.TextBox31.Height = 0.181!
        Me.TextBox31.Left = 6.891!
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox31.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.TextBox31.Text = Nothing
        Me.TextBox31.Top = 0.569!
        Me.TextBox31.Width = 0.822!
        '
        'TextBox28
        '
        Me.TextBox28.DataField = "TotalOverTwenty"
        Me.TextBox28.Height = 0.181!
        Me.TextBox28.Left = 5.935!
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox28.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.TextBox28.Text = Nothing
        Me.TextBox28.Top = 0.569!
        Me.TextBox28.Width = 0.822!
        '
        'TextBox27
        '
        Me.TextBox27.DataField = "ElectricOverTwenty"
        Me.TextBox27.Height = 0.181!
        Me.TextBox27.Left = 5.935!
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox27.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; " &
    "ddo-char-set: 0"
        Me.TextBox27.Text = Nothing
        Me.TextBox27.Top = 0.377!
        Me.TextBox27.Width = 0.822!
        '
        'TextBox26
        '
        Me.TextBox26.DataField = "PaperOverTwenty"
        Me.TextBox26.Height = 0.181!
        Me.TextBox26.Left = 5.935!
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox26.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; " &
    "ddo-char-set: 0"
        Me.TextBox26.Text = Nothing
        Me.TextBox26.Top = 0.186!
        Me.TextBox26.Width = 0.822!
        '
        'TextBox9
        '
        Me.TextBox9.DataField = "PaperLessThanTwenty"
        Me.TextBox9.Height = 0.181!
        Me.TextBox9.Left = 4.997999!
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox9.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; " &
    "ddo-char-set: 0"
        Me.TextBox9.Text = Nothing
        Me.TextBox9.Top = 0.1859999!
        Me.TextBox9.Width = 0.822!
        '
        'TextBox14
        '
        Me.TextBox14.DataField = "ElectricLessThanTwenty"
        Me.TextBox14.Height = 0.181!
        Me.TextBox14.Left = 4.997999!
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox14.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; " &
    "ddo-char-set: 0"
        Me.TextBox14.Text = Nothing
        Me.TextBox14.Top = 0.377!
        Me.TextBox14.Width = 0.822!
        '
        'TextBox19
        '
        Me.TextBox19.DataField = "TotalLessThanTwenty"
        Me.TextBox19.Height = 0.181!
        Me.TextBox19.Left = 4.998!
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox19.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.TextBox19.Text = Nothing
        Me.TextBox19.Top = 0.569!
        Me.TextBox19.Width = 0.822!
        '
        'TextBox18
        '
        Me.TextBox18.DataField = "TotalLessThanFifteen"
        Me.TextBox18.Height = 0.181!
        Me.TextBox18.Left = 4.051!
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox18.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.TextBox18.Text = Nothing
        Me.TextBox18.Top = 0.569!
        Me.TextBox18.Width = 0.822!
        '
        'TextBox13
        '
        Me.TextBox13.DataField = "ElectricLessThanFifteen"
        Me.TextBox13.Height = 0.181!
        Me.TextBox13.Left = 4.050999!
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox13.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; " &
    "ddo-char-set: 0"
        Me.TextBox13.Text = Nothing
        Me.TextBox13.Top = 0.377!
        Me.TextBox13.Width = 0.822!
        '
        'TextBox8
        '
        Me.TextBox8.DataField = "PaperLessThanFifteen"
        Me.TextBox8.Height = 0.181!
        Me.TextBox8.Left = 4.050999!
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox8.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; " &
    "ddo-char-set: 0"
        Me.TextBox8.Text = Nothing
        Me.TextBox8.Top = 0.1880002!
        Me.TextBox8.Width = 0.822!
        '
        'TextBox7
        '
        Me.TextBox7.DataField = "PaperLessThanTen"
        Me.TextBox7.Height = 0.181!
        Me.TextBox7.Left = 3.114!
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox7.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; " &
    "ddo-char-set: 0"
        Me.TextBox7.Text = Nothing
        Me.TextBox7.Top = 0.197!
        Me.TextBox7.Width = 0.822!
        '
        'TextBox12
        '
        Me.TextBox12.DataField = "ElectricLessThanTen"
        Me.TextBox12.Height = 0.181!
        Me.TextBox12.Left = 3.114!
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox12.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; " &
    "ddo-char-set: 0"
        Me.TextBox12.Text = Nothing
        Me.TextBox12.Top = 0.377!
        Me.TextBox12.Width = 0.822!
        '
        'TextBox17
        '
        Me.TextBox17.DataField = "TotalLessThanTen"
        Me.TextBox17.Height = 0.181!
        Me.TextBox17.Left = 3.114!
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox17.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.TextBox17.Text = Nothing
        Me.TextBox17.Top = 0.569!
        Me.TextBox17.Width = 0.822!
        '
        'TextBox16
        '
        Me.TextBox16.DataField = "TotalLessThanFive"
        Me.TextBox16.Height = 0.1720001!
        Me.TextBox16.Left = 2.198001!
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox16.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.TextBox16.Text = Nothing
        Me.TextBox16.Top = 0.569!
        Me.TextBox16.Width = 0.8220004!
        '
        'TextBox11
        '
        Me.TextBox11.DataField = "ElectricLessThanFive"
        Me.TextBox11.Height = 0.181!
        Me.TextBox11.Left = 2.198!
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox11.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; " &
    "ddo-char-set: 0"
        Me.TextBox11.Text = Nothing
        Me.TextBox11.Top = 0.377!
        Me.TextBox11.Width = 0.8220004!
        '
        'TextBox6
        '
        Me.TextBox6.DataField = "PaperLessThanFive"
        Me.TextBox6.Height = 0.181!
        Me.TextBox6.Left = 2.198!
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; " &
    "ddo-char-set: 0"
        Me.TextBox6.Text = Nothing
        Me.TextBox6.Top = 0.186!
        Me.TextBox6.Width = 0.8220004!
        '
        'Line3
        '
        Me.Line3.Height = 0.0!
        Me.Line3.Left = 0.0!
        Me.Line3.LineColor = System.Drawing.Color.Gray
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0.8330001!
        Me.Line3.Visible = False
        Me.Line3.Width = 9.0!
        Me.Line3.X1 = 0.0!
        Me.Line3.X2 = 9.0!
        Me.Line3.Y1 = 0.8330001!
        Me.Line3.Y2 = 0.8330001!
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "Department"
        Me.TextBox1.Height = 0.1875!
        Me.TextBox1.Left = 6.200001E-02!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.TextBox1.Text = Nothing
        Me.TextBox1.Top = 0.0!
        Me.TextBox1.Width = 2.136!
        '
        'Line6
        '
        Me.Line6.Height = 0.5510001!
        Me.Line6.Left = 5.935!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0.186!
        Me.Line6.Width = 0.0!
        Me.Line6.X1 = 5.935!
        Me.Line6.X2 = 5.935!
        Me.Line6.Y1 = 0.186!
        Me.Line6.Y2 = 0.7370001!
        '
        'Line7
        '
        Me.Line7.Height = 0.5510001!
        Me.Line7.Left = 4.998!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0.202!
        Me.Line7.Width = 0.0!
        Me.Line7.X1 = 4.998!
        Me.Line7.X2 = 4.998!
        Me.Line7.Y1 = 0.202!
        Me.Line7.Y2 = 0.7530001!
        '
        'Line8
        '
        Me.Line8.Height = 0.5510001!
        Me.Line8.Left = 4.051!
        Me.Line8.LineWeight = 1.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 0.202!
        Me.Line8.Width = 0.0!
        Me.Line8.X1 = 4.051!
        Me.Line8.X2 = 4.051!
        Me.Line8.Y1 = 0.202!
        Me.Line8.Y2 = 0.7530001!
        '
        'Line9
        '
        Me.Line9.Height = 0.551!
        Me.Line9.Left = 3.114!
        Me.Line9.LineWeight = 1.0!
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 0.186!
        Me.Line9.Width = 0.0!
        Me.Line9.X1 = 3.114!
        Me.Line9.X2 = 3.114!
        Me.Line9.Y1 = 0.186!
        Me.Line9.Y2 = 0.737!
        '
        'Line5
        '
        Me.Line5.Height = 0.0!
        Me.Line5.Left = 2.198!
        Me.Line5.LineWeight = 1.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 0.557!
        Me.Line5.Width = 6.791!
        Me.Line5.X1 = 2.198!
        Me.Line5.X2 = 8.989!
        Me.Line5.Y1 = 0.557!
        Me.Line5.Y2 = 0.557!
        '
        'Line10
        '
        Me.Line10.Height = 0.0!
        Me.Line10.Left = 2.198!
        Me.Line10.LineWeight = 1.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 0.368!
        Me.Line10.Width = 6.791!
        Me.Line10.X1 = 2.198!
        Me.Line10.X2 = 8.989!
        Me.Line10.Y1 = 0.368!
        Me.Line10.Y2 = 0.368!
        '
        'Line4
        '
        Me.Line4.Height = 0.5510001!
        Me.Line4.Left = 6.849!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 0.186!
        Me.Line4.Width = 0.0!
        Me.Line4.X1 = 6.849!
        Me.Line4.X2 = 6.849!
        Me.Line4.Y1 = 0.186!
        Me.Line4.Y2 = 0.7370001!
        '
        'Line11
        '
        Me.Line11.Height = 0.5510001!
        Me.Line11.Left = 7.81!
        Me.Line11.LineWeight = 1.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 0.202!
        Me.Line11.Width = 0.0!
        Me.Line11.X1 = 7.81!
        Me.Line11.X2 = 7.81!
        Me.Line11.Y1 = 0.202!
        Me.Line11.Y2 = 0.7530001!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtPageOf, Me.txtPage, Me.txtPageCount, Me.Picture})
        Me.PageFooter1.Height = 0.4375!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'txtPageOf
        '
        Me.txtPageOf.Height = 0.2!
        Me.txtPageOf.Left = 7.302001!
        Me.txtPageOf.Name = "txtPageOf"
        Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtPageOf.Text = Nothing
        Me.txtPageOf.Top = 0.125!
        Me.txtPageOf.Width = 1.6875!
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
        'Picture
        '
        Me.Picture.Height = 0.4375!
        Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
        Me.Picture.Left = 0.0!
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.Picture.Top = 0.0!
        Me.Picture.Width = 2.0!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line1})
        Me.GroupHeader1.DataField = "SummaryMonth"
        Me.GroupHeader1.Height = 0.1979167!
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.Visible = False
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0!
        Me.Line1.LineColor = System.Drawing.Color.Gray
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.1875!
        Me.Line1.Width = 9.0!
        Me.Line1.X1 = 0.0!
        Me.Line1.X2 = 9.0!
        Me.Line1.Y1 = 0.1875!
        Me.Line1.Y2 = 0.1875!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox5, Me.TextBox33, Me.TextBox35, Me.TextBox24, Me.TextBox34, Me.TextBox32, Me.TextBox25, Me.TextBox23, Me.TextBox22, Me.TextBox21, Me.Shape4, Me.Shape20, Me.Shape3, Me.Shape19, Me.Shape18, Me.Shape17, Me.Shape21})
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'TextBox5
        '
        Me.TextBox5.Height = 0.1875!
        Me.TextBox5.Left = 0.06200004!
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 0, 3, 0)
        Me.TextBox5.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.TextBox5.Text = "Total documents:"
        Me.TextBox5.Top = 0.0!
        Me.TextBox5.Width = 2.136!
        '
        'TextBox33
        '
        Me.TextBox33.DataField = "TotalNotReturned"
        Me.TextBox33.Height = 0.181!
        Me.TextBox33.Left = 6.891!
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox33.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.TextBox33.SummaryGroup = "GroupHeader1"
        Me.TextBox33.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox33.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.TextBox33.Text = Nothing
        Me.TextBox33.Top = 0.0!
        Me.TextBox33.Width = 0.822!
        '
        'TextBox35
        '
        Me.TextBox35.DataField = "TotalOverTwenty"
        Me.TextBox35.Height = 0.181!
        Me.TextBox35.Left = 5.935!
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox35.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.TextBox35.SummaryGroup = "GroupHeader1"
        Me.TextBox35.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox35.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.TextBox35.Text = Nothing
        Me.TextBox35.Top = 0.0!
        Me.TextBox35.Width = 0.822!
        '
        'TextBox24
        '
        Me.TextBox24.DataField = "TotalTotal"
        Me.TextBox24.Height = 0.181!
        Me.TextBox24.Left = 7.81!
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox24.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.TextBox24.SummaryGroup = "GroupHeader1"
        Me.TextBox24.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox24.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.TextBox24.Text = Nothing
        Me.TextBox24.Top = 4.656613E-10!
        Me.TextBox24.Width = 1.169!
        '
        'TextBox34
        '
        Me.TextBox34.DataField = "TotalNotReturned"
        Me.TextBox34.Height = 0.181!
        Me.TextBox34.Left = 6.891!
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox34.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.TextBox34.SummaryGroup = "GroupHeader1"
        Me.TextBox34.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox34.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.TextBox34.Text = Nothing
        Me.TextBox34.Top = 0.0!
        Me.TextBox34.Width = 0.822!
        '
        'TextBox32
        '
        Me.TextBox32.DataField = "TotalOverTwenty"
        Me.TextBox32.Height = 0.181!
        Me.TextBox32.Left = 5.935!
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox32.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.TextBox32.SummaryGroup = "GroupHeader1"
        Me.TextBox32.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox32.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.TextBox32.Text = Nothing
        Me.TextBox32.Top = 0.0!
        Me.TextBox32.Width = 0.822!
        '
        'TextBox25
        '
        Me.TextBox25.DataField = "TotalLessThanTwenty"
        Me.TextBox25.Height = 0.181!
        Me.TextBox25.Left = 4.998!
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox25.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.TextBox25.SummaryGroup = "GroupHeader1"
        Me.TextBox25.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox25.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.TextBox25.Text = Nothing
        Me.TextBox25.Top = -2.328306E-10!
        Me.TextBox25.Width = 0.822!
        '
        'TextBox23
        '
        Me.TextBox23.DataField = "TotalLessThanFifteen"
        Me.TextBox23.Height = 0.181!
        Me.TextBox23.Left = 4.051!
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox23.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.TextBox23.SummaryGroup = "GroupHeader1"
        Me.TextBox23.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox23.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.TextBox23.Text = Nothing
        Me.TextBox23.Top = 0.0!
        Me.TextBox23.Width = 0.822!
        '
        'TextBox22
        '
        Me.TextBox22.DataField = "TotalLessThanTen"
        Me.TextBox22.Height = 0.181!
        Me.TextBox22.Left = 3.114!
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox22.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.TextBox22.SummaryGroup = "GroupHeader1"
        Me.TextBox22.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox22.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.TextBox22.Text = Nothing
        Me.TextBox22.Top = 0.0!
        Me.TextBox22.Width = 0.822!
        '
        'TextBox21
        '
        Me.TextBox21.DataField = "TotalLessThanFive"
        Me.TextBox21.Height = 0.1875!
        Me.TextBox21.Left = 2.198001!
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 3, 0)
        Me.TextBox21.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.TextBox21.SummaryGroup = "GroupHeader1"
        Me.TextBox21.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox21.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.TextBox21.Text = Nothing
        Me.TextBox21.Top = 5.215406E-08!
        Me.TextBox21.Width = 0.8220004!
        '
        'Shape4
        '
        Me.Shape4.Height = 0.181!
        Me.Shape4.Left = 6.873!
        Me.Shape4.Name = "Shape4"
        Me.Shape4.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(10.0!, Nothing, Nothing, Nothing, Nothing)
        Me.Shape4.Top = 0.0!
        Me.Shape4.Width = 0.9370007!
        '
        'Shape20
        '
        Me.Shape20.Height = 0.181!
        Me.Shape20.Left = 7.81!
        Me.Shape20.Name = "Shape20"
        Me.Shape20.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(10.0!, Nothing, Nothing, Nothing, Nothing)
        Me.Shape20.Top = 0.0!
        Me.Shape20.Width = 1.179!
        '
        'Shape3
        '
        Me.Shape3.Height = 0.181!
        Me.Shape3.Left = 5.935!
        Me.Shape3.Name = "Shape3"
        Me.Shape3.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(10.0!, Nothing, Nothing, Nothing, Nothing)
        Me.Shape3.Top = 0.0!
        Me.Shape3.Width = 0.9370007!
        '
        'Shape19
        '
        Me.Shape19.Height = 0.181!
        Me.Shape19.Left = 4.998!
        Me.Shape19.Name = "Shape19"
        Me.Shape19.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(10.0!, Nothing, Nothing, Nothing, Nothing)
        Me.Shape19.Top = 0.0!
        Me.Shape19.Width = 0.9370004!
        '
        'Shape18
        '
        Me.Shape18.Height = 0.181!
        Me.Shape18.Left = 4.051!
        Me.Shape18.Name = "Shape18"
        Me.Shape18.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(10.0!, Nothing, Nothing, Nothing, Nothing)
        Me.Shape18.Top = 0.0!
        Me.Shape18.Width = 0.9470001!
        '
        'Shape17
        '
        Me.Shape17.Height = 0.181!
        Me.Shape17.Left = 3.114!
        Me.Shape17.Name = "Shape17"
        Me.Shape17.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(10.0!, Nothing, Nothing, Nothing, Nothing)
        Me.Shape17.Top = 0.0!
        Me.Shape17.Width = 0.9369999!
        '
        'Shape21
        '
        Me.Shape21.Height = 0.181!
        Me.Shape21.Left = 2.198001!
        Me.Shape21.Name = "Shape21"
        Me.Shape21.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(10.0!, Nothing, Nothing, Nothing, Nothing)
        Me.Shape21.Top = 0.0!
        Me.Shape21.Width = 0.9159993!
        '
        'ReportHeader1
        '
        Me.ReportHeader1.Height = 0.01041667!
        Me.ReportHeader1.Name = "ReportHeader1"
        '
        'ReportFooter1
        '
        Me.ReportFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Shape1, Me.PercentCompliantTextBox, Me.Label6, Me.CompliantTextBox, Me.Label13, Me.NonCompliantTextBox, Me.Label4, Me.NotReturnedTextBox, Me.Label12})
        Me.ReportFooter1.Height = 1.198417!
        Me.ReportFooter1.Name = "ReportFooter1"
        '
        'Shape1
        '
        Me.Shape1.Height = 1.105!
        Me.Shape1.Left = 5.99!
        Me.Shape1.Name = "Shape1"
        Me.Shape1.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999!, Nothing, Nothing, Nothing, Nothing)
        Me.Shape1.Top = 0.0!
        Me.Shape1.Width = 3.0!
        '
        'PercentCompliantTextBox
        '
        Me.PercentCompliantTextBox.Height = 0.188!
        Me.PercentCompliantTextBox.Left = 8.000999!
        Me.PercentCompliantTextBox.Name = "PercentCompliantTextBox"
        Me.PercentCompliantTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.PercentCompliantTextBox.Text = Nothing
        Me.PercentCompliantTextBox.Top = 0.543!
        Me.PercentCompliantTextBox.Width = 0.927!
        '
        'Label6
        '
        Me.Label6.Height = 0.188!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 6.115!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label6.Text = "Percent in Compliance:"
        Me.Label6.Top = 0.543!
        Me.Label6.Width = 1.886001!
        '
        'CompliantTextBox
        '
        Me.CompliantTextBox.Height = 0.188!
        Me.CompliantTextBox.Left = 8.000999!
        Me.CompliantTextBox.Name = "CompliantTextBox"
        Me.CompliantTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.CompliantTextBox.Text = Nothing
        Me.CompliantTextBox.Top = 0.167!
        Me.CompliantTextBox.Width = 0.927!
        '
        'Label13
        '
        Me.Label13.Height = 0.188!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 6.115!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label13.Text = "Documents in Compliance:"
        Me.Label13.Top = 0.167!
        Me.Label13.Width = 1.886!
        '
        'NonCompliantTextBox
        '
        Me.NonCompliantTextBox.Height = 0.188!
        Me.NonCompliantTextBox.Left = 8.000999!
        Me.NonCompliantTextBox.Name = "NonCompliantTextBox"
        Me.NonCompliantTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.NonCompliantTextBox.Text = Nothing
        Me.NonCompliantTextBox.Top = 0.355!
        Me.NonCompliantTextBox.Width = 0.927!
        '
        'Label4
        '
        Me.Label4.Height = 0.188!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 6.115!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label4.Text = "Documents not in Compliance:"
        Me.Label4.Top = 0.355!
        Me.Label4.Width = 1.886!
        '
        'NotReturnedTextBox
        '
        Me.NotReturnedTextBox.Height = 0.188!
        Me.NotReturnedTextBox.Left = 8.01!
        Me.NotReturnedTextBox.Name = "NotReturnedTextBox"
        Me.NotReturnedTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.NotReturnedTextBox.Text = Nothing
        Me.NotReturnedTextBox.Top = 0.802!
        Me.NotReturnedTextBox.Width = 0.927!
        '
        'Label12
        '
        Me.Label12.Height = 0.188!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 6.124!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label12.Text = "Documents not Returned:"
        Me.Label12.Top = 0.802!
        Me.Label12.Width = 1.886!
        '
        'TurnAroundSummaryByDeparmentReport
        '
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.MasterReport = False
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 9.0!
        Me.Sections.Add(Me.ReportHeader1)
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.Sections.Add(Me.ReportFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-si" &
            "ze: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PercentCompliantTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CompliantTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NonCompliantTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NotReturnedTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Friend WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Picture As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents lblCriteria As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblCountyName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents ReportHeader1 As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents ReportFooter1 As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Shape1 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Private WithEvents PercentCompliantTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents CompliantTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents NonCompliantTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox13 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox14 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox15 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox16 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox17 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox18 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox19 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox20 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Shape21 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Private WithEvents Shape17 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Private WithEvents Shape18 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Private WithEvents Shape19 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Private WithEvents Shape20 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Private WithEvents TextBox21 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox22 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox23 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox24 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox25 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Shape2 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Private WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox29 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox30 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox31 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox28 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox27 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox26 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line11 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents TextBox33 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox32 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Shape3 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Private WithEvents Shape4 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Private WithEvents TextBox34 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox35 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents NotReturnedTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
End Class
End Namespace
