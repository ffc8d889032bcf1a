Namespace BrateNo
Partial Public Class rptDocument
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader = Nothing
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail = Nothing
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter = Nothing
    Private Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblCountyName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line As GrapeCity.ActiveReports.SectionReportModel.Line
    Private lblDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblTime As GrapeCity.ActiveReports.SectionReportModel.Label
    Private subGrantors As GrapeCity.ActiveReports.SectionReportModel.SubReport
    Private subGrantees As GrapeCity.ActiveReports.SectionReportModel.SubReport
    Private Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private subLegals As GrapeCity.ActiveReports.SectionReportModel.SubReport
    Private Shape As GrapeCity.ActiveReports.SectionReportModel.Shape
    Private lblDocNum As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblDocDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblRecDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblDocType As GrapeCity.ActiveReports.SectionReportModel.Label
    Private BookReportLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblBook As GrapeCity.ActiveReports.SectionReportModel.Label
    Private PageReportLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblPage As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblFileNo As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblConsideration As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblUCC As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblReturnTo As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblReturned As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblValidated As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblReceivedFrom As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblReleasedBy As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblNotes As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private subRelating As GrapeCity.ActiveReports.SectionReportModel.SubReport
    Private subClasses As GrapeCity.ActiveReports.SectionReportModel.SubReport
    Private subImages As GrapeCity.ActiveReports.SectionReportModel.SubReport
    Private Picture As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtAssessorNumbers As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents lblAssessorNumbers As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtCollateral As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents lblCollateral As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents rtfExtended As GrapeCity.ActiveReports.SectionReportModel.RichTextBox
    Private WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblVol As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelMortgageAmount As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelExpirationDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox

    'NOTE: The follow procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptDocument))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.subGrantors = New GrapeCity.ActiveReports.SectionReportModel.SubReport()
        Me.subGrantees = New GrapeCity.ActiveReports.SectionReportModel.SubReport()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.subLegals = New GrapeCity.ActiveReports.SectionReportModel.SubReport()
        Me.Shape = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.lblDocNum = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblDocDate = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblRecDate = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblDocType = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.BookReportLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblBook = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageReportLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblPage = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblFileNo = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblConsideration = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblUCC = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblReturnTo = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblReturned = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblValidated = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblReceivedFrom = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblReleasedBy = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblNotes = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.subRelating = New GrapeCity.ActiveReports.SectionReportModel.SubReport()
        Me.subClasses = New GrapeCity.ActiveReports.SectionReportModel.SubReport()
        Me.subImages = New GrapeCity.ActiveReports.SectionReportModel.SubReport()
        Me.txtAssessorNumbers = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.lblAssessorNumbers = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtCollateral = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.lblCollateral = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.rtfExtended = New GrapeCity.ActiveReports.SectionReportModel.RichTextBox()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblVol = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelMortgageAmount = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelExpirationDate = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblCountyName = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.lblDate = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblTime = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Picture = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDocNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDocDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblRecDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDocType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFileNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblConsideration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblUCC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblReturnTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblReturned, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblValidated, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblReceivedFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblReleasedBy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAssessorNumbers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAssessorNumbers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCollateral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCollateral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblVol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelMortgageAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelExpirationDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.subGrantors, Me.subGrantees, Me.Label1, Me.Label, Me.Label6, Me.subLegals, Me.Shape, Me.lblDocNum, Me.Label3, Me.Label4, Me.Label5, Me.lblDocDate, Me.lblRecDate, Me.Label7, Me.lblDocType, Me.BookReportLabel, Me.lblBook, Me.PageReportLabel, Me.lblPage, Me.Label8, Me.lblFileNo, Me.Label12, Me.lblConsideration, Me.Label14, Me.lblUCC, Me.Label16, Me.lblReturnTo, Me.Label17, Me.lblReturned, Me.lblValidated, Me.Label20, Me.lblReceivedFrom, Me.Label22, Me.Label10, Me.lblReleasedBy, Me.lblNotes, Me.Label15, Me.Label18, Me.Label19, Me.Label21, Me.subRelating, Me.subClasses, Me.subImages, Me.txtAssessorNumbers, Me.lblAssessorNumbers, Me.txtCollateral, Me.lblCollateral, Me.rtfExtended, Me.Label13, Me.lblVol, Me.Label9, Me.Label11, Me.LabelMortgageAmount, Me.LabelExpirationDate})
        Me.Detail.Height = 5.03125!
        Me.Detail.Name = "Detail"
        '
        'subGrantors
        '
        Me.subGrantors.CloseBorder = False
        Me.subGrantors.Height = 0.5625!
        Me.subGrantors.Left = 0.062!
        Me.subGrantors.Name = "subGrantors"
        Me.subGrantors.Report = Nothing
        Me.subGrantors.ReportName = "rptSubParty"
        Me.subGrantors.Top = 2.428!
        Me.subGrantors.Width = 3.625!
        '
        'subGrantees
        '
        Me.subGrantees.CloseBorder = False
        Me.subGrantees.Height = 0.5625!
        Me.subGrantees.Left = 3.812!
        Me.subGrantees.Name = "subGrantees"
        Me.subGrantees.Report = Nothing
        Me.subGrantees.Top = 2.428!
        Me.subGrantees.Width = 3.625!
        '
        'Label1
        '
        Me.Label1.Height = 0.2!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 3.812!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label1.Text = "Grantees:"
        Me.Label1.Top = 2.2405!
        Me.Label1.Width = 3.625!
        '
        'Label
        '
        Me.Label.Height = 0.2!
        Me.Label.HyperLink = Nothing
        Me.Label.Left = 0.062!
        Me.Label.Name = "Label"
        Me.Label.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label.Text = "Grantors:"
        Me.Label.Top = 2.2405!
        Me.Label.Width = 3.625!
        '
        'Label6
        '
        Me.Label6.Height = 0.2!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0.062!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label6.Text = "Legals:"
        Me.Label6.Top = 3.053!
        Me.Label6.Width = 7.375!
        '
        'subLegals
        '
        Me.subLegals.CloseBorder = False
        Me.subLegals.Height = 0.375!
        Me.subLegals.Left = 0.062!
        Me.subLegals.Name = "subLegals"
        Me.subLegals.Report = Nothing
        Me.subLegals.Top = 3.2405!
        Me.subLegals.Width = 7.375!
        '
        'Shape
        '
        Me.Shape.Height = 2.042!
        Me.Shape.Left = 0.0!
        Me.Shape.LineColor = System.Drawing.Color.FromArgb(192, 192, 192)
        Me.Shape.Name = "Shape"
        Me.Shape.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999!)
        Me.Shape.Top = 0.062!
        Me.Shape.Width = 7.375!
        '
        'lblDocNum
        '
        Me.lblDocNum.Height = 0.1875!
        Me.lblDocNum.HyperLink = Nothing
        Me.lblDocNum.Left = 1.3125!
        Me.lblDocNum.Name = "lblDocNum"
        Me.lblDocNum.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.lblDocNum.Text = ""
        Me.lblDocNum.Top = 0.125!
        Me.lblDocNum.Width = 1.3125!
        '
        'Label3
        '
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 0.125!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label3.Text = "Document Number:"
        Me.Label3.Top = 0.125!
        Me.Label3.Width = 1.1875!
        '
        'Label4
        '
        Me.Label4.Height = 0.1875!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 0.125!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label4.Text = "Document Date:"
        Me.Label4.Top = 0.3125!
        Me.Label4.Width = 1.1875!
        '
        'Label5
        '
        Me.Label5.Height = 0.1875!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0.125!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label5.Text = "Record Date:"
        Me.Label5.Top = 0.5!
        Me.Label5.Width = 1.1875!
        '
        'lblDocDate
        '
        Me.lblDocDate.Height = 0.1875!
        Me.lblDocDate.HyperLink = Nothing
        Me.lblDocDate.Left = 1.3125!
        Me.lblDocDate.Name = "lblDocDate"
        Me.lblDocDate.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.lblDocDate.Text = ""
        Me.lblDocDate.Top = 0.3125!
        Me.lblDocDate.Width = 1.3125!
        '
        'lblRecDate
        '
        Me.lblRecDate.Height = 0.1875!
        Me.lblRecDate.HyperLink = Nothing
        Me.lblRecDate.Left = 1.3125!
        Me.lblRecDate.Name = "lblRecDate"
        Me.lblRecDate.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.lblRecDate.Text = ""
        Me.lblRecDate.Top = 0.5!
        Me.lblRecDate.Width = 1.3125!
        '
        'Label7
        '
        Me.Label7.Height = 0.1875!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 2.75!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label7.Text = "Document Type:"
        Me.Label7.Top = 0.125!
        Me.Label7.Width = 1.0625!
        '
        'lblDocType
        '
        Me.lblDocType.Height = 0.1875!
        Me.lblDocType.HyperLink = Nothing
        Me.lblDocType.Left = 3.8125!
        Me.lblDocType.Name = "lblDocType"
        Me.lblDocType.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.lblDocType.Text = ""
        Me.lblDocType.Top = 0.125!
        Me.lblDocType.Width = 3.5625!
        '
        'BookReportLabel
        '
        Me.BookReportLabel.Height = 0.1875!
        Me.BookReportLabel.HyperLink = Nothing
        Me.BookReportLabel.Left = 4.583!
        Me.BookReportLabel.Name = "BookReportLabel"
        Me.BookReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.BookReportLabel.Text = "Book:"
        Me.BookReportLabel.Top = 0.5!
        Me.BookReportLabel.Width = 0.7090001!
        '
        'lblBook
        '
        Me.lblBook.Height = 0.1875!
        Me.lblBook.HyperLink = Nothing
        Me.lblBook.Left = 5.292!
        Me.lblBook.Name = "lblBook"
        Me.lblBook.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.lblBook.Text = ""
        Me.lblBook.Top = 0.5!
        Me.lblBook.Width = 0.6560001!
        '
        'PageReportLabel
        '
        Me.PageReportLabel.Height = 0.1875!
        Me.PageReportLabel.HyperLink = Nothing
        Me.PageReportLabel.Left = 5.948!
        Me.PageReportLabel.Name = "PageReportLabel"
        Me.PageReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.PageReportLabel.Text = "Page:"
        Me.PageReportLabel.Top = 0.5!
        Me.PageReportLabel.Width = 0.6449995!
        '
        'lblPage
        '
        Me.lblPage.Height = 0.1875!
        Me.lblPage.HyperLink = Nothing
        Me.lblPage.Left = 6.593!
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.lblPage.Text = ""
        Me.lblPage.Top = 0.5!
        Me.lblPage.Width = 0.7814999!
        '
        'Label8
        '
        Me.Label8.Height = 0.1875!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 5.385!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label8.Text = "File No:"
        Me.Label8.Top = 0.312!
        Me.Label8.Width = 0.5100002!
        '
        'lblFileNo
        '
        Me.lblFileNo.Height = 0.1875!
        Me.lblFileNo.HyperLink = Nothing
        Me.lblFileNo.Left = 5.948!
        Me.lblFileNo.Name = "lblFileNo"
        Me.lblFileNo.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.lblFileNo.Text = ""
        Me.lblFileNo.Top = 0.3125!
        Me.lblFileNo.Width = 1.427!
        '
        'Label12
        '
        Me.Label12.Height = 0.1875!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 0.125!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label12.Text = "Consideration:"
        Me.Label12.Top = 1.0625!
        Me.Label12.Width = 1.1875!
        '
        'lblConsideration
        '
        Me.lblConsideration.Height = 0.1875!
        Me.lblConsideration.HyperLink = Nothing
        Me.lblConsideration.Left = 1.3125!
        Me.lblConsideration.Name = "lblConsideration"
        Me.lblConsideration.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.lblConsideration.Text = ""
        Me.lblConsideration.Top = 1.0625!
        Me.lblConsideration.Width = 1.3125!
        '
        'Label14
        '
        Me.Label14.Height = 0.1875!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 0.125!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label14.Text = "UCC Description:"
        Me.Label14.Top = 1.64!
        Me.Label14.Width = 1.1875!
        '
        'lblUCC
        '
        Me.lblUCC.Height = 0.1875!
        Me.lblUCC.HyperLink = Nothing
        Me.lblUCC.Left = 1.312!
        Me.lblUCC.Name = "lblUCC"
        Me.lblUCC.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.lblUCC.Text = ""
        Me.lblUCC.Top = 1.64!
        Me.lblUCC.Width = 6.0!
        '
        'Label16
        '
        Me.Label16.Height = 0.1875!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 2.75!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label16.Text = "Return To:"
        Me.Label16.Top = 0.75!
        Me.Label16.Width = 0.6875!
        '
        'lblReturnTo
        '
        Me.lblReturnTo.Height = 0.6875!
        Me.lblReturnTo.HyperLink = Nothing
        Me.lblReturnTo.Left = 2.75!
        Me.lblReturnTo.Name = "lblReturnTo"
        Me.lblReturnTo.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.lblReturnTo.Text = ""
        Me.lblReturnTo.Top = 0.9375!
        Me.lblReturnTo.Width = 2.25!
        '
        'Label17
        '
        Me.Label17.Height = 0.1875!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 0.125!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label17.Text = "Returned:"
        Me.Label17.Top = 0.6875!
        Me.Label17.Width = 1.1875!
        '
        'lblReturned
        '
        Me.lblReturned.Height = 0.1875!
        Me.lblReturned.HyperLink = Nothing
        Me.lblReturned.Left = 1.3125!
        Me.lblReturned.Name = "lblReturned"
        Me.lblReturned.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.lblReturned.Text = ""
        Me.lblReturned.Top = 0.6875!
        Me.lblReturned.Width = 1.3125!
        '
        'lblValidated
        '
        Me.lblValidated.Height = 0.1875!
        Me.lblValidated.HyperLink = Nothing
        Me.lblValidated.Left = 1.3125!
        Me.lblValidated.Name = "lblValidated"
        Me.lblValidated.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.lblValidated.Text = ""
        Me.lblValidated.Top = 0.875!
        Me.lblValidated.Width = 1.3125!
        '
        'Label20
        '
        Me.Label20.Height = 0.1875!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 0.125!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label20.Text = "Validated:"
        Me.Label20.Top = 0.875!
        Me.Label20.Width = 1.1875!
        '
        'lblReceivedFrom
        '
        Me.lblReceivedFrom.Height = 0.1875!
        Me.lblReceivedFrom.HyperLink = Nothing
        Me.lblReceivedFrom.Left = 1.312!
        Me.lblReceivedFrom.Name = "lblReceivedFrom"
        Me.lblReceivedFrom.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.lblReceivedFrom.Text = ""
        Me.lblReceivedFrom.Top = 1.838!
        Me.lblReceivedFrom.Width = 6.0!
        '
        'Label22
        '
        Me.Label22.Height = 0.1875!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 0.1245!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label22.Text = "Received From:"
        Me.Label22.Top = 1.838!
        Me.Label22.Width = 1.1875!
        '
        'Label10
        '
        Me.Label10.Height = 0.1875!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 2.75!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label10.Text = "Released By:"
        Me.Label10.Top = 0.3125!
        Me.Label10.Width = 1.0625!
        '
        'lblReleasedBy
        '
        Me.lblReleasedBy.Height = 0.1875!
        Me.lblReleasedBy.HyperLink = Nothing
        Me.lblReleasedBy.Left = 3.8125!
        Me.lblReleasedBy.Name = "lblReleasedBy"
        Me.lblReleasedBy.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.lblReleasedBy.Text = ""
        Me.lblReleasedBy.Top = 0.3125!
        Me.lblReleasedBy.Width = 1.4795!
        '
        'lblNotes
        '
        Me.lblNotes.Height = 0.6875!
        Me.lblNotes.HyperLink = Nothing
        Me.lblNotes.Left = 5.125!
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.lblNotes.Text = ""
        Me.lblNotes.Top = 0.9375!
        Me.lblNotes.Width = 2.25!
        '
        'Label15
        '
        Me.Label15.Height = 0.1875!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 5.125!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label15.Text = "Notes:"
        Me.Label15.Top = 0.75!
        Me.Label15.Width = 0.4375!
        '
        'Label18
        '
        Me.Label18.Height = 0.2!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 0.062!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label18.Text = "Relating:"
        Me.Label18.Top = 3.678!
        Me.Label18.Width = 0.75!
        '
        'Label19
        '
        Me.Label19.Height = 0.2!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 5.4995!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label19.Text = "Images:"
        Me.Label19.Top = 3.678!
        Me.Label19.Width = 1.625!
        '
        'Label21
        '
        Me.Label21.Height = 0.2!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 4.1245!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label21.Text = "Classes:"
        Me.Label21.Top = 3.678!
        Me.Label21.Width = 0.6875!
        '
        'subRelating
        '
        Me.subRelating.CloseBorder = False
        Me.subRelating.Height = 0.4375!
        Me.subRelating.Left = 0.062!
        Me.subRelating.Name = "subRelating"
        Me.subRelating.Report = Nothing
        Me.subRelating.Top = 3.8655!
        Me.subRelating.Width = 4.0625!
        '
        'subClasses
        '
        Me.subClasses.CloseBorder = False
        Me.subClasses.Height = 0.4375!
        Me.subClasses.Left = 4.1245!
        Me.subClasses.Name = "subClasses"
        Me.subClasses.Report = Nothing
        Me.subClasses.Top = 3.8655!
        Me.subClasses.Width = 1.375!
        '
        'subImages
        '
        Me.subImages.CloseBorder = False
        Me.subImages.Height = 0.4375!
        Me.subImages.Left = 5.4995!
        Me.subImages.Name = "subImages"
        Me.subImages.Report = Nothing
        Me.subImages.Top = 3.8655!
        Me.subImages.Width = 1.9375!
        '
        'txtAssessorNumbers
        '
        Me.txtAssessorNumbers.CanShrink = True
        Me.txtAssessorNumbers.Height = 0.1875!
        Me.txtAssessorNumbers.Left = 1.1245!
        Me.txtAssessorNumbers.Name = "txtAssessorNumbers"
        Me.txtAssessorNumbers.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtAssessorNumbers.Text = Nothing
        Me.txtAssessorNumbers.Top = 4.365508!
        Me.txtAssessorNumbers.Width = 6.3125!
        '
        'lblAssessorNumbers
        '
        Me.lblAssessorNumbers.Height = 0.1875!
        Me.lblAssessorNumbers.HyperLink = Nothing
        Me.lblAssessorNumbers.Left = 0.062!
        Me.lblAssessorNumbers.Name = "lblAssessorNumbers"
        Me.lblAssessorNumbers.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.lblAssessorNumbers.Text = "Assessor #"
        Me.lblAssessorNumbers.Top = 4.365508!
        Me.lblAssessorNumbers.Width = 1.0!
        '
        'txtCollateral
        '
        Me.txtCollateral.CanShrink = True
        Me.txtCollateral.Height = 0.1875!
        Me.txtCollateral.Left = 1.1245!
        Me.txtCollateral.Name = "txtCollateral"
        Me.txtCollateral.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtCollateral.Text = Nothing
        Me.txtCollateral.Top = 4.615511!
        Me.txtCollateral.Width = 6.3125!
        '
        'lblCollateral
        '
        Me.lblCollateral.Height = 0.1875!
        Me.lblCollateral.HyperLink = Nothing
        Me.lblCollateral.Left = 0.062!
        Me.lblCollateral.Name = "lblCollateral"
        Me.lblCollateral.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.lblCollateral.Text = "Collateral Info:"
        Me.lblCollateral.Top = 4.615511!
        Me.lblCollateral.Width = 1.0625!
        '
        'rtfExtended
        '
        Me.rtfExtended.AutoReplaceFields = True
        Me.rtfExtended.CanShrink = True
        Me.rtfExtended.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.rtfExtended.Height = 0.0625!
        Me.rtfExtended.Left = 0.062!
        Me.rtfExtended.Name = "rtfExtended"
        Me.rtfExtended.RTF = resources.GetString("rtfExtended.RTF")
        Me.rtfExtended.Top = 4.865511!
        Me.rtfExtended.Width = 7.375!
        '
        'Label13
        '
        Me.Label13.Height = 0.1875!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 2.75!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label13.Text = "Volume:"
        Me.Label13.Top = 0.5!
        Me.Label13.Width = 1.062!
        '
        'lblVol
        '
        Me.lblVol.Height = 0.1875!
        Me.lblVol.HyperLink = Nothing
        Me.lblVol.Left = 3.812!
        Me.lblVol.Name = "lblVol"
        Me.lblVol.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.lblVol.Text = ""
        Me.lblVol.Top = 0.5!
        Me.lblVol.Width = 0.7709999!
        '
        'Label9
        '
        Me.Label9.Height = 0.1875!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 0.1245!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label9.Text = "Mortgage Amount:"
        Me.Label9.Top = 1.25!
        Me.Label9.Width = 1.1875!
        '
        'Label11
        '
        Me.Label11.Height = 0.1875!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 0.1245!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label11.Text = "Expiration Date:"
        Me.Label11.Top = 1.4375!
        Me.Label11.Width = 1.1875!
        '
        'LabelMortgageAmount
        '
        Me.LabelMortgageAmount.Height = 0.1875!
        Me.LabelMortgageAmount.HyperLink = Nothing
        Me.LabelMortgageAmount.Left = 1.312!
        Me.LabelMortgageAmount.Name = "LabelMortgageAmount"
        Me.LabelMortgageAmount.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.LabelMortgageAmount.Text = ""
        Me.LabelMortgageAmount.Top = 1.25!
        Me.LabelMortgageAmount.Width = 1.3125!
        '
        'LabelExpirationDate
        '
        Me.LabelExpirationDate.Height = 0.1875!
        Me.LabelExpirationDate.HyperLink = Nothing
        Me.LabelExpirationDate.Left = 1.312!
        Me.LabelExpirationDate.Name = "LabelExpirationDate"
        Me.LabelExpirationDate.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.LabelExpirationDate.Text = ""
        Me.LabelExpirationDate.Top = 1.4375!
        Me.LabelExpirationDate.Width = 1.3125!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label2, Me.lblCountyName, Me.Line, Me.lblDate, Me.lblTime})
        Me.PageHeader.Height = 0.53125!
        Me.PageHeader.Name = "PageHeader"
        '
        'Label2
        '
        Me.Label2.Height = 0.25!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.0625!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.Label2.Text = "Document Report"
        Me.Label2.Top = 0.0625!
        Me.Label2.Width = 2.0!
        '
        'lblCountyName
        '
        Me.lblCountyName.Height = 0.1875!
        Me.lblCountyName.HyperLink = Nothing
        Me.lblCountyName.Left = 0.0625!
        Me.lblCountyName.Name = "lblCountyName"
        Me.lblCountyName.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.lblCountyName.Text = "County Name"
        Me.lblCountyName.Top = 0.25!
        Me.lblCountyName.Width = 2.0!
        '
        'Line
        '
        Me.Line.Height = 0.0!
        Me.Line.Left = 0.0625!
        Me.Line.LineColor = System.Drawing.Color.FromArgb(128, 128, 128)
        Me.Line.LineWeight = 4.0!
        Me.Line.Name = "Line"
        Me.Line.Top = 0.5!
        Me.Line.Width = 7.375!
        Me.Line.X1 = 0.0625!
        Me.Line.X2 = 7.4375!
        Me.Line.Y1 = 0.5!
        Me.Line.Y2 = 0.5!
        '
        'lblDate
        '
        Me.lblDate.Height = 0.2!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 4.875!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblDate.Text = ""
        Me.lblDate.Top = 0.0625!
        Me.lblDate.Width = 2.5625!
        '
        'lblTime
        '
        Me.lblTime.Height = 0.2!
        Me.lblTime.HyperLink = Nothing
        Me.lblTime.Left = 4.875!
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblTime.Text = ""
        Me.lblTime.Top = 0.25!
        Me.lblTime.Width = 2.5625!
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
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(255, 255, 255)
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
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
        'rptDocument
        '
        Me.MasterReport = False
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.5!
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDocNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDocDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblRecDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDocType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFileNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblConsideration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblUCC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblReturnTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblReturned, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblValidated, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblReceivedFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblReleasedBy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssessorNumbers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAssessorNumbers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCollateral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCollateral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblVol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelMortgageAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelExpirationDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
End Class
End Namespace
