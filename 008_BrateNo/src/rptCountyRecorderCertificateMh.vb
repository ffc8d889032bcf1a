Namespace BrateNo
''' <summary>
''' Fills in a one-page county recorder certificate for manufactured-home affidavits from values the
''' caller supplies. InitializeComponent builds the fixed layout: a page header with the titles and
''' boxes for county, month and year, a detail section with the certificate wording, count boxes and
''' signature lines, and an empty footer. The caller sets the public fields and then runs the
''' report. ReportStart then reads the county and clerk names from AppOptions, picks monthly or
''' daily wording from bMonthly, formats dtRecordDate, and writes the four counts. No data source is
''' bound, so every printed value comes from these fields and options.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class rptCountyRecorderCertificateMh
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The caller must set these public fields before the report runs, because ReportStart reads
    ''' them. An unset date prints "January" and "01".
    ''' </summary>
    Public dtRecordDate As Date
    ''' <summary>
    ''' Printed in txtExempt, beside the wording about affidavits claimed to be exempt from
    ''' reporting full consideration.
    ''' </summary>
    Public iExemptCount As Integer
    ''' <summary>
    ''' Printed in txtFull, beside the wording about attached statements of full consideration.
    ''' </summary>
    Public iFullCount As Integer
    ''' <summary>
    ''' Printed in txtScheduleA, beside the Label15 wording. Like the other count boxes it is only
    ''' 0.25 in wide, so counts with many digits may not fit.
    ''' </summary>
    Public iScheduleACount As Integer
    ''' <summary>
    ''' Printed in txtScheduleBx, beside the Label16 wording. Both of those labels take their text
    ''' from the resource file.
    ''' </summary>
    Public iScheduleBxCount As Integer

    ''' <summary>
    ''' True selects the monthly title and a month-only date. False selects the daily wording with
    ''' month and day. Boolean defaults to False, so a caller that never sets it gets the daily
    ''' form.
    ''' </summary>
    Public bMonthly As Boolean

    ''' <summary>
    ''' Only the layout is built here. The public fields keep their defaults until the caller
    ''' assigns them, which must happen before the report runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub


    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Nothing of this class's own is released in this branch, so disposal rests on the base
        ' report.
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptCountyRecorderCertificateMh))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.txtCounty = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtMonth = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtYear = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Shape1 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line17 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line18 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line13 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line14 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line15 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line16 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.txtClerk = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtExempt = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtFull = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtScheduleA = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtScheduleBx = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCounty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtClerk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtExempt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtScheduleA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtScheduleBx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.Label7, Me.Label8, Me.Line2, Me.Line3, Me.Line4, Me.txtCounty, Me.txtMonth, Me.txtYear})
        Me.PageHeader1.Height = 1.823!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Label1
        '
        Me.Label1.Height = 0.1875!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 1.5!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 11.25pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label1.Text = "State of North Dakota"
        Me.Label1.Top = 0.0!
        Me.Label1.Width = 3.5!
        '
        'Label2
        '
        Me.Label2.Height = 0.1875!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 1.5!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 11.25pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label2.Text = "State Board Of Equalization"
        Me.Label2.Top = 0.3125!
        Me.Label2.Width = 3.5!
        '
        'Label3
        '
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 0.0625!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 11.25pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label3.Text = "Monthly Report Of The County Recorder - Manufactured Homes"
        Me.Label3.Top = 0.625!
        Me.Label3.Width = 6.4375!
        '
        'Label4
        '
        Me.Label4.Height = 0.1875!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 0.25!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Times New Roman; font-size: 9.75pt; ddo-char-set: 0"
        Me.Label4.Text = "Of the County of"
        Me.Label4.Top = 1.1875!
        Me.Label4.Width = 1.0!
        '
        'Label5
        '
        Me.Label5.Height = 0.1875!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 2.625!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Times New Roman; font-size: 9.75pt; ddo-char-set: 0"
        Me.Label5.Text = "for the Month of"
        Me.Label5.Top = 1.1875!
        Me.Label5.Width = 0.9375!
        '
        'Label6
        '
        Me.Label6.Height = 0.1875!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 4.812!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Times New Roman; font-size: 9.75pt; ddo-char-set: 0"
        Me.Label6.Text = ", 20"
        Me.Label6.Top = 1.187!
        Me.Label6.Width = 0.25!
        '
        'Label7
        '
        Me.Label7.Height = 0.1875!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0.25!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Times New Roman; font-size: 9.75pt; ddo-char-set: 0"
        Me.Label7.Text = "containing a report of statements of full consideration for affidavits of affixat" & _
    "ion as required by North"
        Me.Label7.Top = 1.375!
        Me.Label7.Width = 5.8125!
        '
        'Label8
        '
        Me.Label8.Height = 0.1875!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0.25!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-family: Times New Roman; font-size: 9.75pt; ddo-char-set: 0"
        Me.Label8.Text = "Dakota Century Code § 11-18-02.2(3)."
        Me.Label8.Top = 1.5625!
        Me.Label8.Width = 4.25!
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 1.25!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 1.375!
        Me.Line2.Width = 1.25!
        Me.Line2.X1 = 1.25!
        Me.Line2.X2 = 2.5!
        Me.Line2.Y1 = 1.375!
        Me.Line2.Y2 = 1.375!
        '
        'Line3
        '
        Me.Line3.Height = 0.0!
        Me.Line3.Left = 3.5625!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 1.375!
        Me.Line3.Width = 1.125!
        Me.Line3.X1 = 3.5625!
        Me.Line3.X2 = 4.6875!
        Me.Line3.Y1 = 1.375!
        Me.Line3.Y2 = 1.375!
        '
        'Line4
        '
        Me.Line4.Height = 0.0!
        Me.Line4.Left = 5.0625!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 1.375!
        Me.Line4.Width = 0.4375!
        Me.Line4.X1 = 5.0625!
        Me.Line4.X2 = 5.5!
        Me.Line4.Y1 = 1.375!
        Me.Line4.Y2 = 1.375!
        '
        'txtCounty
        '
        Me.txtCounty.Height = 0.1875!
        Me.txtCounty.Left = 1.25!
        Me.txtCounty.Name = "txtCounty"
        Me.txtCounty.Style = "font-family: Times New Roman; font-size: 9.75pt; text-align: center; ddo-char-set" & _
    ": 0"
        Me.txtCounty.Text = Nothing
        Me.txtCounty.Top = 1.1875!
        Me.txtCounty.Width = 1.25!
        '
        'txtMonth
        '
        Me.txtMonth.Height = 0.1875!
        Me.txtMonth.Left = 3.937!
        Me.txtMonth.Name = "txtMonth"
        Me.txtMonth.OutputFormat = resources.GetString("txtMonth.OutputFormat")
        Me.txtMonth.Style = "font-family: Times New Roman; font-size: 9.75pt; text-align: center; ddo-char-set" & _
    ": 0"
        Me.txtMonth.Text = Nothing
        Me.txtMonth.Top = 1.1875!
        Me.txtMonth.Width = 0.875!
        '
        'txtYear
        '
        Me.txtYear.Height = 0.1875!
        Me.txtYear.Left = 5.062!
        Me.txtYear.Name = "txtYear"
        Me.txtYear.OutputFormat = resources.GetString("txtYear.OutputFormat")
        Me.txtYear.Style = "font-family: Times New Roman; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtYear.Text = Nothing
        Me.txtYear.Top = 1.187!
        Me.txtYear.Width = 0.3125!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Shape1, Me.Label26, Me.Label27, Me.Label28, Me.Label29, Me.Label30, Me.Label31, Me.Line17, Me.Line18, Me.Label9, Me.Label10, Me.Line1, Me.Label11, Me.Label12, Me.Label13, Me.Label14, Me.Label15, Me.Label16, Me.Label17, Me.Label18, Me.Label19, Me.Label20, Me.TextBox1, Me.Label21, Me.Label22, Me.Label23, Me.Label24, Me.Label25, Me.Line5, Me.Line6, Me.Line7, Me.Line8, Me.Line9, Me.Line10, Me.Line11, Me.Line12, Me.Line13, Me.Line14, Me.Line15, Me.Line16, Me.txtClerk, Me.txtExempt, Me.txtFull, Me.txtScheduleA, Me.txtScheduleBx})
        Me.Detail1.Height = 7.75!
        Me.Detail1.Name = "Detail1"
        '
        'Shape1
        '
        Me.Shape1.Height = 0.875!
        Me.Shape1.Left = 0.125!
        Me.Shape1.Name = "Shape1"
        Me.Shape1.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999!)
        Me.Shape1.Top = 5.625!
        Me.Shape1.Width = 6.1875!
        '
        'Label26
        '
        Me.Label26.Height = 0.1875!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 0.25!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-family: Times New Roman; font-size: 9.75pt; ddo-char-set: 0"
        Me.Label26.Text = "Schedules Bmh completed and forwarded to the Tax Commissioner on"
        Me.Label26.Top = 5.625!
        Me.Label26.Width = 5.5!
        '
        'Label27
        '
        Me.Label27.Height = 0.1875!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 0.625!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-set" & _
    ": 0"
        Me.Label27.Text = "Date "
        Me.Label27.Top = 6.3125!
        Me.Label27.Width = 1.125!
        '
        'Label28
        '
        Me.Label28.Height = 0.1875!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 3.125!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-set" & _
    ": 0"
        Me.Label28.Text = "Director of Tax Equalization/Class I City Assessor "
        Me.Label28.Top = 6.3125!
        Me.Label28.Width = 2.25!
        '
        'Label29
        '
        Me.Label29.Height = 0.3125!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 0.125!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-family: Times New Roman; font-size: 9.75pt; font-weight: bold; ddo-char-set:" & _
    " 0"
        Me.Label29.Text = "File this report with the Tax Commissioner as Secretary of the State Board of Equ" & _
    "alization, 600 E. Boulevard Ave., Bismarck, ND 58505-0599."
        Me.Label29.Top = 6.6875!
        Me.Label29.Width = 5.4375!
        '
        'Label30
        '
        Me.Label30.Height = 0.125!
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 0.0625!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; ddo-char-set:" & _
    " 0"
        Me.Label30.Text = "Distribution: Original-Tax Commissioner (2) Remains with Sch. Bmh (3) Director of" & _
    " Tax Equaliz. (4) County Recorder"
        Me.Label30.Top = 7.1875!
        Me.Label30.Width = 6.375!
        '
        'Label31
        '
        Me.Label31.Height = 0.125!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 0.125!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-family: Times New Roman; font-size: 6pt; font-weight: bold; ddo-char-set: 0"
        Me.Label31.Text = "24776 (Rev. 07/09) "
        Me.Label31.Top = 7.625!
        Me.Label31.Width = 0.75!
        '
        'Line17
        '
        Me.Line17.Height = 0.0!
        Me.Line17.Left = 0.625!
        Me.Line17.LineWeight = 1.0!
        Me.Line17.Name = "Line17"
        Me.Line17.Top = 6.3125!
        Me.Line17.Width = 1.25!
        Me.Line17.X1 = 0.625!
        Me.Line17.X2 = 1.875!
        Me.Line17.Y1 = 6.3125!
        Me.Line17.Y2 = 6.3125!
        '
        'Line18
        '
        Me.Line18.Height = 0.0!
        Me.Line18.Left = 3.0625!
        Me.Line18.LineWeight = 1.0!
        Me.Line18.Name = "Line18"
        Me.Line18.Top = 6.3125!
        Me.Line18.Width = 2.5625!
        Me.Line18.X1 = 3.0625!
        Me.Line18.X2 = 5.625!
        Me.Line18.Y1 = 6.3125!
        Me.Line18.Y2 = 6.3125!
        '
        'Label9
        '
        Me.Label9.Height = 0.1875!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 2.0!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-family: Times New Roman; font-size: 11.25pt; font-weight: bold; text-align: c" & _
    "enter; ddo-char-set: 0"
        Me.Label9.Text = "County Recorders’ Certificate "
        Me.Label9.Top = 0.0!
        Me.Label9.Width = 2.375!
        '
        'Label10
        '
        Me.Label10.Height = 0.1875!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 0.375!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-family: Times New Roman; font-size: 9.75pt; ddo-char-set: 0"
        Me.Label10.Text = "I,"
        Me.Label10.Top = 0.375!
        Me.Label10.Width = 0.125!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.5625!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.5625!
        Me.Line1.Width = 1.875!
        Me.Line1.X1 = 0.5625!
        Me.Line1.X2 = 2.4375!
        Me.Line1.Y1 = 0.5625!
        Me.Line1.Y2 = 0.5625!
        '
        'Label11
        '
        Me.Label11.Height = 0.1875!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 2.375!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-family: Times New Roman; font-size: 9.75pt; ddo-char-set: 0"
        Me.Label11.Text = ", Recorder of said county, certify that this report of the number"
        Me.Label11.Top = 0.375!
        Me.Label11.Width = 3.6875!
        '
        'Label12
        '
        Me.Label12.Height = 0.375!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 0.125!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-family: Times New Roman; font-size: 9.75pt; ddo-char-set: 0"
        Me.Label12.Text = "of schedules Bmh  and attachments is complete and accurate to the best of my know" & _
    "ledge and belief as required by North Dakota Century Code § 11-18-02.2(3). "
        Me.Label12.Top = 0.5625!
        Me.Label12.Width = 5.9375!
        '
        'Label13
        '
        Me.Label13.Height = 0.3125!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 1.0!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-family: Times New Roman; font-size: 9.75pt; ddo-char-set: 0"
        Me.Label13.Text = "Number of affidavits claimed by the grantee to be exempted from reporting full con" & _
    "sideration. "
        Me.Label13.Top = 1.0625!
        Me.Label13.Width = 5.125!
        '
        'Label14
        '
        Me.Label14.Height = 0.3125!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 1.0!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-family: Times New Roman; font-size: 9.75pt; ddo-char-set: 0"
        Me.Label14.Text = "Number of attached Statements of Manufactured Home Full Consideration filed with t" & _
    "he county recorder. "
        Me.Label14.Top = 1.5!
        Me.Label14.Width = 5.125!
        '
        'Label15
        '
        Me.Label15.Height = 0.5!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 1.0!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-family: Times New Roman; font-size: 9.75pt; ddo-char-set: 0"
        Me.Label15.Text = resources.GetString("Label15.Text")
        Me.Label15.Top = 2.0625!
        Me.Label15.Width = 5.0625!
        '
        'Label16
        '
        Me.Label16.Height = 0.5!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 1.0!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-family: Times New Roman; font-size: 9.75pt; ddo-char-set: 0"
        Me.Label16.Text = resources.GetString("Label16.Text")
        Me.Label16.Top = 2.75!
        Me.Label16.Width = 5.125!
        '
        'Label17
        '
        Me.Label17.Height = 0.1875!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 1.0!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-set" & _
    ": 0"
        Me.Label17.Text = "County Recorder "
        Me.Label17.Top = 3.625!
        Me.Label17.Width = 2.9375!
        '
        'Label18
        '
        Me.Label18.Height = 0.1875!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 4.5!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-set" & _
    ": 0"
        Me.Label18.Text = "Date "
        Me.Label18.Top = 3.625!
        Me.Label18.Width = 1.0625!
        '
        'Label19
        '
        Me.Label19.Height = 0.1875!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 1.25!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-family: Times New Roman; font-size: 9.75pt; ddo-char-set: 0"
        Me.Label19.Text = "Accepted by:"
        Me.Label19.Top = 3.875!
        Me.Label19.Width = 0.8125!
        '
        'Label20
        '
        Me.Label20.Height = 0.1875!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 2.75!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-set" & _
    ": 0"
        Me.Label20.Text = "Director of Tax Equalization "
        Me.Label20.Top = 4.125!
        Me.Label20.Width = 1.5!
        '
        'TextBox1
        '
        Me.TextBox1.Height = 0.1875!
        Me.TextBox1.Left = 4.875!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-set" & _
    ": 0"
        Me.TextBox1.Text = "Date "
        Me.TextBox1.Top = 4.125!
        Me.TextBox1.Width = 0.75!
        '
        'Label21
        '
        Me.Label21.Height = 0.1875!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 1.0!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-family: Times New Roman; font-size: 9.75pt; ddo-char-set: 0"
        Me.Label21.Text = "Number of Schedule Bmh retained by the Director of Tax Equalization. "
        Me.Label21.Top = 4.5!
        Me.Label21.Width = 4.0!
        '
        'Label22
        '
        Me.Label22.Height = 0.1875!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 1.0!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-family: Times New Roman; font-size: 9.75pt; ddo-char-set: 0"
        Me.Label22.Text = "Number of Schedule Bmh transmitted to the Class I City Assessor. "
        Me.Label22.Top = 4.75!
        Me.Label22.Width = 4.0!
        '
        'Label23
        '
        Me.Label23.Height = 0.1875!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 1.25!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-family: Times New Roman; font-size: 9.75pt; ddo-char-set: 0"
        Me.Label23.Text = "Accepted by:"
        Me.Label23.Top = 5.125!
        Me.Label23.Width = 0.8125!
        '
        'Label24
        '
        Me.Label24.Height = 0.1875!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 2.25!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-set" & _
    ": 0"
        Me.Label24.Text = "Class I City Assessor "
        Me.Label24.Top = 5.3125!
        Me.Label24.Width = 2.1875!
        '
        'Label25
        '
        Me.Label25.Height = 0.1875!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 4.875!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-set" & _
    ": 0"
        Me.Label25.Text = "Date "
        Me.Label25.Top = 5.3125!
        Me.Label25.Width = 0.75!
        '
        'Line5
        '
        Me.Line5.Height = 0.0!
        Me.Line5.Left = 0.5!
        Me.Line5.LineWeight = 1.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 1.25!
        Me.Line5.Width = 0.25!
        Me.Line5.X1 = 0.5!
        Me.Line5.X2 = 0.75!
        Me.Line5.Y1 = 1.25!
        Me.Line5.Y2 = 1.25!
        '
        'Line6
        '
        Me.Line6.Height = 0.0!
        Me.Line6.Left = 0.5!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 1.6875!
        Me.Line6.Width = 0.25!
        Me.Line6.X1 = 0.5!
        Me.Line6.X2 = 0.75!
        Me.Line6.Y1 = 1.6875!
        Me.Line6.Y2 = 1.6875!
        '
        'Line7
        '
        Me.Line7.Height = 0.0!
        Me.Line7.Left = 0.5!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 2.25!
        Me.Line7.Width = 0.25!
        Me.Line7.X1 = 0.5!
        Me.Line7.X2 = 0.75!
        Me.Line7.Y1 = 2.25!
        Me.Line7.Y2 = 2.25!
        '
        'Line8
        '
        Me.Line8.Height = 0.0!
        Me.Line8.Left = 0.5!
        Me.Line8.LineWeight = 1.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 2.9375!
        Me.Line8.Width = 0.25!
        Me.Line8.X1 = 0.5!
        Me.Line8.X2 = 0.75!
        Me.Line8.Y1 = 2.9375!
        Me.Line8.Y2 = 2.9375!
        '
        'Line9
        '
        Me.Line9.Height = 0.0!
        Me.Line9.Left = 1.0625!
        Me.Line9.LineWeight = 1.0!
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 3.625!
        Me.Line9.Width = 2.9375!
        Me.Line9.X1 = 1.0625!
        Me.Line9.X2 = 4.0!
        Me.Line9.Y1 = 3.625!
        Me.Line9.Y2 = 3.625!
        '
        'Line10
        '
        Me.Line10.Height = 0.0!
        Me.Line10.Left = 4.5!
        Me.Line10.LineWeight = 1.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 3.625!
        Me.Line10.Width = 1.0625!
        Me.Line10.X1 = 4.5!
        Me.Line10.X2 = 5.5625!
        Me.Line10.Y1 = 3.625!
        Me.Line10.Y2 = 3.625!
        '
        'Line11
        '
        Me.Line11.Height = 0.0!
        Me.Line11.Left = 2.0625!
        Me.Line11.LineWeight = 1.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 4.125!
        Me.Line11.Width = 2.5!
        Me.Line11.X1 = 2.0625!
        Me.Line11.X2 = 4.5625!
        Me.Line11.Y1 = 4.125!
        Me.Line11.Y2 = 4.125!
        '
        'Line12
        '
        Me.Line12.Height = 0.0!
        Me.Line12.Left = 4.9375!
        Me.Line12.LineWeight = 1.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 4.125!
        Me.Line12.Width = 0.75!
        Me.Line12.X1 = 4.9375!
        Me.Line12.X2 = 5.6875!
        Me.Line12.Y1 = 4.125!
        Me.Line12.Y2 = 4.125!
        '
        'Line13
        '
        Me.Line13.Height = 0.0!
        Me.Line13.Left = 0.5625!
        Me.Line13.LineWeight = 1.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 4.625!
        Me.Line13.Width = 0.25!
        Me.Line13.X1 = 0.5625!
        Me.Line13.X2 = 0.8125!
        Me.Line13.Y1 = 4.625!
        Me.Line13.Y2 = 4.625!
        '
        'Line14
        '
        Me.Line14.Height = 0.0!
        Me.Line14.Left = 0.5625!
        Me.Line14.LineWeight = 1.0!
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 4.9375!
        Me.Line14.Width = 0.25!
        Me.Line14.X1 = 0.5625!
        Me.Line14.X2 = 0.8125!
        Me.Line14.Y1 = 4.9375!
        Me.Line14.Y2 = 4.9375!
        '
        'Line15
        '
        Me.Line15.Height = 0.0!
        Me.Line15.Left = 2.0625!
        Me.Line15.LineWeight = 1.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 5.3125!
        Me.Line15.Width = 2.375!
        Me.Line15.X1 = 2.0625!
        Me.Line15.X2 = 4.4375!
        Me.Line15.Y1 = 5.3125!
        Me.Line15.Y2 = 5.3125!
        '
        'Line16
        '
        Me.Line16.Height = 0.0!
        Me.Line16.Left = 4.9375!
        Me.Line16.LineWeight = 1.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 5.3125!
        Me.Line16.Width = 0.75!
        Me.Line16.X1 = 4.9375!
        Me.Line16.X2 = 5.6875!
        Me.Line16.Y1 = 5.3125!
        Me.Line16.Y2 = 5.3125!
        '
        'txtClerk
        '
        Me.txtClerk.Height = 0.1875!
        Me.txtClerk.Left = 0.5!
        Me.txtClerk.Name = "txtClerk"
        Me.txtClerk.Style = "font-family: Times New Roman; font-size: 9.75pt; text-align: center; ddo-char-set" & _
    ": 0"
        Me.txtClerk.Text = Nothing
        Me.txtClerk.Top = 0.375!
        Me.txtClerk.Width = 1.8125!
        '
        'txtExempt
        '
        Me.txtExempt.Height = 0.1875!
        Me.txtExempt.Left = 0.5!
        Me.txtExempt.Name = "txtExempt"
        Me.txtExempt.Style = "font-family: Times New Roman; font-size: 9.75pt; text-align: center; ddo-char-set" & _
    ": 0"
        Me.txtExempt.Text = Nothing
        Me.txtExempt.Top = 1.0625!
        Me.txtExempt.Width = 0.25!
        '
        'txtFull
        '
        Me.txtFull.Height = 0.1875!
        Me.txtFull.Left = 0.5!
        Me.txtFull.Name = "txtFull"
        Me.txtFull.Style = "font-family: Times New Roman; font-size: 9.75pt; text-align: center; ddo-char-set" & _
    ": 0"
        Me.txtFull.Text = Nothing
        Me.txtFull.Top = 1.5!
        Me.txtFull.Width = 0.25!
        '
        'txtScheduleA
        '
        Me.txtScheduleA.Height = 0.1875!
        Me.txtScheduleA.Left = 0.5!
        Me.txtScheduleA.Name = "txtScheduleA"
        Me.txtScheduleA.Style = "font-family: Times New Roman; font-size: 9.75pt; text-align: center; ddo-char-set" & _
    ": 0"
        Me.txtScheduleA.Text = Nothing
        Me.txtScheduleA.Top = 2.0625!
        Me.txtScheduleA.Width = 0.25!
        '
        'txtScheduleBx
        '
        Me.txtScheduleBx.Height = 0.1875!
        Me.txtScheduleBx.Left = 0.5!
        Me.txtScheduleBx.Name = "txtScheduleBx"
        Me.txtScheduleBx.Style = "font-family: Times New Roman; font-size: 9.75pt; text-align: center; ddo-char-set" & _
    ": 0"
        Me.txtScheduleBx.Text = Nothing
        Me.txtScheduleBx.Top = 2.75!
        Me.txtScheduleBx.Width = 0.25!
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0.01041667!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'rptCountyRecorderCertificateMh
        '
        Me.MasterReport = False
        Me.PageSettings.DefaultPaperSize = False
        Me.PageSettings.Margins.Bottom = 0.8!
        Me.PageSettings.Margins.Top = 0.6!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Custom
        Me.PageSettings.PaperName = "Custom paper"
        Me.PageSettings.PaperWidth = 8.5!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-s" & _
            "ize: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCounty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtClerk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtExempt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtScheduleA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtScheduleBx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    ''' <summary>
    ''' Page height check: header 1.823 + detail 7.75 + footer 0.0104 = 9.583 in, and margins 0.6 +
    ''' 0.8 add 1.4 in, giving 10.983 in on the 11 in page. Growing any section by more than about
    ''' 0.017 in would push content onto a second page.
    ''' </summary>
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' The three header boxes sit over Line2, Line3 and Line4, so the filled text lands on those
    ''' blanks.
    ''' </summary>
    Friend WithEvents txtCounty As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtMonth As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtYear As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Shape1 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line17 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line18 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Despite its type, this box holds the fixed caption "Date " like the nearby labels, and
    ''' ReportStart never sets it.
    ''' </summary>
    Friend WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line11 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line12 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line13 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line14 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line15 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line16 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Sits over Line1, after the "I," label, so the clerk name reads as the signer of the
    ''' certificate.
    ''' </summary>
    Friend WithEvents txtClerk As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtExempt As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtFull As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtScheduleA As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtScheduleBx As GrapeCity.ActiveReports.SectionReportModel.TextBox

    ''' <summary>
    ''' This runs once, before any section prints, so every box is filled before the page is laid
    ''' out.
    ''' </summary>
    Private Sub rptCountyRecorderCertificateMh_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' Reused for both option reads; the county value is no longer needed once txtCounty is
        ' set.
        Dim sValue As String

        'County
        sValue = AppOptions.GetOption("county_name")
        ' The form already prints "Of the County of" before this box, so the word is removed from
        ' the stored name. "Cass County" becomes "Cass " with a trailing space. Replace is
        ' case-sensitive, and a Nothing value here would throw.
        txtCounty.Text = sValue.Replace("County", "")

        'Clerk
        sValue = AppOptions.GetOption("clerk_name")
        ' Copied as stored, with no trimming, into a 1.8125 in box, so a long name may overflow
        ' it.
        txtClerk.Text = sValue

        ' Both branches overwrite the header and period wording. That way the daily run never
        ' keeps the monthly text set in the designer.
        If bMonthly Then
            ' Matches the designer default, but is set again because the daily branch may have run
            ' on this instance before.
            Label3.Text = "Monthly Report Of The County Recorder - Manufactured Homes"
            Label5.Text = "for the Month of"
            ' "MMMM" prints only the full month name, for example "March".
            txtMonth.Text = Format(dtRecordDate, "MMMM")
        Else 'Daily
            ' Drops "Monthly" from the title so it suits a report for a single date.
            Label3.Text = "Report Of The County Recorder - Manufactured Homes"
            Label5.Text = "for the Date of"
            ' A daily run adds the day to the month box, for example "March 5". That box is 0.875
            ' in wide, so long month names may crowd it.
            txtMonth.Text = Format(dtRecordDate, "MMMM d")
        End If

        ' The form prints ", 20" just before this box, so only the two-digit year goes here. For
        ' example, 2024 gives "24" and reads ", 2024".
        txtYear.Text = Format(dtRecordDate, "yy")
        ' Each count is converted to text with no formatting, so a zero count prints "0" rather
        ' than a blank.
        txtExempt.Text = iExemptCount
        txtFull.Text = iFullCount
        txtScheduleA.Text = iScheduleACount
        ' Assigning an Integer straight to Text relies on implicit conversion, which only compiles
        ' with Option Strict off.
        txtScheduleBx.Text = iScheduleBxCount

    End Sub

End Class
End Namespace
