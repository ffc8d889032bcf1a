Imports GrapeCity.ActiveReports

Namespace BrateNo
''' <summary>
''' Sub-report with one row per exported document. Its column captions are set at ReportStart, and
''' the group header carrying them repeats on every page.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class rptExportSubDetails
    Inherits GrapeCity.ActiveReports.SectionReport

    Dim rowNumber As Integer = 0

    ''' <summary>
    ''' Nothing is released on the disposing path here; all disposal is left to the SectionReport
    ''' base.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer... 
    'Do not modify it using the code editor.
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    ''' <summary>
    ''' Each row is 0.24 in high with 0.1875 in boxes at top 0.02; KeepTogether stops a row
    ''' splitting across pages, and CanGrow false on most boxes keeps a row to one line.
    ''' </summary>
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    ''' <summary>
    ''' Hidden, so no footer prints; the page header and the repeating group header carry the
    ''' titles.
    ''' </summary>
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(rptExportSubDetails))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.VolumeReportTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtExportTime = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.VolumeReportLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.BookReportLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageReportLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        CType(Me.Label2,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.VolumeReportTextBox,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtExportTime,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.TextBox1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PageTextBox,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.TextBox2,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.TextBox3,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.TextBox4,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.VolumeReportLabel,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Label7,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.BookReportLabel,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PageReportLabel,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Label1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Label3,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Label4,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me,System.ComponentModel.ISupportInitialize).BeginInit
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label2, Me.Line})
        Me.PageHeader1.Height = 0.1979167!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Label2
        '
        Me.Label2.Height = 0.187!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.0625!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 10pt; font-weight: bold; ddo-char-set: 0"
        Me.Label2.Text = "Documents"
        Me.Label2.Top = 0!
        Me.Label2.Width = 2.75!
        '
        'Line
        '
        Me.Line.Height = 0!
        Me.Line.Left = 0.062!
        Me.Line.LineColor = System.Drawing.Color.FromArgb(CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
        Me.Line.LineWeight = 4!
        Me.Line.Name = "Line"
        Me.Line.Top = 0.187!
        Me.Line.Width = 6.938!
        Me.Line.X1 = 0.062!
        Me.Line.X2 = 7!
        Me.Line.Y1 = 0.187!
        Me.Line.Y2 = 0.187!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.VolumeReportTextBox, Me.txtExportTime, Me.TextBox1, Me.PageTextBox, Me.TextBox2, Me.TextBox3, Me.TextBox4})
        Me.Detail1.Height = 0.2395833!
        Me.Detail1.KeepTogether = true
        Me.Detail1.Name = "Detail1"
        '
        'VolumeReportTextBox
        '
        Me.VolumeReportTextBox.CanGrow = false
        Me.VolumeReportTextBox.DataField = "Volume"
        Me.VolumeReportTextBox.Height = 0.1875!
        Me.VolumeReportTextBox.Left = 0.936!
        Me.VolumeReportTextBox.MultiLine = false
        Me.VolumeReportTextBox.Name = "VolumeReportTextBox"
        Me.VolumeReportTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: left; ddo-char-set: 0"
        Me.VolumeReportTextBox.Text = Nothing
        Me.VolumeReportTextBox.Top = 0.02!
        Me.VolumeReportTextBox.Width = 0.885!
        '
        'txtExportTime
        '
        Me.txtExportTime.CanGrow = false
        Me.txtExportTime.DataField = "DocumentNumber"
        Me.txtExportTime.Height = 0.1875!
        Me.txtExportTime.Left = 0.062!
        Me.txtExportTime.MultiLine = false
        Me.txtExportTime.Name = "txtExportTime"
        Me.txtExportTime.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtExportTime.Text = Nothing
        Me.txtExportTime.Top = 0.02!
        Me.txtExportTime.Width = 0.823!
        '
        'TextBox1
        '
        Me.TextBox1.CanGrow = false
        Me.TextBox1.DataField = "Book"
        Me.TextBox1.Height = 0.1875!
        Me.TextBox1.Left = 1.874!
        Me.TextBox1.MultiLine = false
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: left; ddo-char-set: 0"
        Me.TextBox1.Text = Nothing
        Me.TextBox1.Top = 0.02!
        Me.TextBox1.Width = 0.885!
        '
        'PageTextBox
        '
        Me.PageTextBox.CanGrow = false
        Me.PageTextBox.DataField = "Page"
        Me.PageTextBox.Height = 0.1875!
        Me.PageTextBox.Left = 2.811!
        Me.PageTextBox.MultiLine = false
        Me.PageTextBox.Name = "PageTextBox"
        Me.PageTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: left; ddo-char-set: 0"
        Me.PageTextBox.Text = Nothing
        Me.PageTextBox.Top = 0.02!
        Me.PageTextBox.Width = 0.7810001!
        '
        'TextBox2
        '
        Me.TextBox2.CanGrow = false
        Me.TextBox2.DataField = "InstrumentType"
        Me.TextBox2.Height = 0.1875!
        Me.TextBox2.Left = 3.6455!
        Me.TextBox2.MultiLine = false
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: left; ddo-char-set: 0"
        Me.TextBox2.Text = Nothing
        Me.TextBox2.Top = 0.02!
        Me.TextBox2.Width = 1.9675!
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "Pages"
        Me.TextBox3.Height = 0.1875!
        Me.TextBox3.Left = 5.673!
        Me.TextBox3.MultiLine = false
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.TextBox3.Text = Nothing
        Me.TextBox3.Top = 0.02!
        Me.TextBox3.Width = 0.645!
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "ImagesExportedCount"
        Me.TextBox4.Height = 0.1875!
        Me.TextBox4.Left = 6.3645!
        Me.TextBox4.MultiLine = false
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.TextBox4.Text = Nothing
        Me.TextBox4.Top = 0.02!
        Me.TextBox4.Width = 0.5829997!
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0.15625!
        Me.PageFooter1.Name = "PageFooter1"
        Me.PageFooter1.Visible = false
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.VolumeReportLabel, Me.Label7, Me.BookReportLabel, Me.PageReportLabel, Me.Label1, Me.Label3, Me.Label4, Me.Line1})
        Me.GroupHeader1.Height = 0.3333334!
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.RepeatStyle = GrapeCity.ActiveReports.SectionReportModel.RepeatStyle.OnPage
        '
        'VolumeReportLabel
        '
        Me.VolumeReportLabel.Height = 0.1875!
        Me.VolumeReportLabel.HyperLink = Nothing
        Me.VolumeReportLabel.Left = 0.936!
        Me.VolumeReportLabel.Name = "VolumeReportLabel"
        Me.VolumeReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.VolumeReportLabel.Text = "Volume"
        Me.VolumeReportLabel.Top = 0.14!
        Me.VolumeReportLabel.Width = 0.885!
        '
        'Label7
        '
        Me.Label7.Height = 0.1875!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0.062!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label7.Text = "Document #"
        Me.Label7.Top = 0.14!
        Me.Label7.Width = 0.823!
        '
        'BookReportLabel
        '
        Me.BookReportLabel.Height = 0.1875!
        Me.BookReportLabel.HyperLink = Nothing
        Me.BookReportLabel.Left = 1.874!
        Me.BookReportLabel.Name = "BookReportLabel"
        Me.BookReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.BookReportLabel.Text = "Book"
        Me.BookReportLabel.Top = 0.14!
        Me.BookReportLabel.Width = 0.885!
        '
        'PageReportLabel
        '
        Me.PageReportLabel.Height = 0.1875!
        Me.PageReportLabel.HyperLink = Nothing
        Me.PageReportLabel.Left = 2.811!
        Me.PageReportLabel.Name = "PageReportLabel"
        Me.PageReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.PageReportLabel.Text = "Page"
        Me.PageReportLabel.Top = 0.14!
        Me.PageReportLabel.Width = 0.7810001!
        '
        'Label1
        '
        Me.Label1.Height = 0.1875!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 3.6455!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label1.Text = "Instrument"
        Me.Label1.Top = 0.14!
        Me.Label1.Width = 1.9675!
        '
        'Label3
        '
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 5.673!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; d"& _ 
    "do-char-set: 0"
        Me.Label3.Text = "Pages"
        Me.Label3.Top = 0.14!
        Me.Label3.Width = 0.645!
        '
        'Label4
        '
        Me.Label4.Height = 0.3!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 6.365!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; d"& _ 
    "do-char-set: 0"
        Me.Label4.Text = "Exported Images"
        Me.Label4.Top = 0!
        Me.Label4.Width = 0.5829997!
        '
        'Line1
        '
        Me.Line1.Height = 0!
        Me.Line1.Left = 0.062!
        Me.Line1.LineWeight = 1!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.3275!
        Me.Line1.Width = 6.9375!
        Me.Line1.X1 = 0.062!
        Me.Line1.X2 = 6.9995!
        Me.Line1.Y1 = 0.3275!
        Me.Line1.Y2 = 0.3275!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Height = 0!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'rptExportSubDetails
        '
        Me.MasterReport = false
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 6.989583!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma"& _ 
        "l; font-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita"& _ 
        "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label2,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.VolumeReportTextBox,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtExportTime,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.TextBox1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PageTextBox,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.TextBox2,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.TextBox3,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.TextBox4,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.VolumeReportLabel,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Label7,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.BookReportLabel,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PageReportLabel,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Label1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Label3,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Label4,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me,System.ComponentModel.ISupportInitialize).EndInit

End Sub
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Grey 4-point rule drawn 0.187 in down, under the "Documents" title, from x 0.062 to 7 in.
    ''' </summary>
    Private WithEvents Line As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Repeats on each page, so the column captions reappear wherever detail rows continue.
    ''' </summary>
    Friend WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Each caption shares its Left and Width with its detail box; this one and VolumeReportTextBox
    ''' both sit at 0.936 in and are 0.885 in wide, so the columns line up.
    ''' </summary>
    Friend WithEvents VolumeReportLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Height 0, so it adds no space after the rows.
    ''' </summary>
    Friend WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Friend WithEvents VolumeReportTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' This box is bound to DocumentNumber.
    ''' </summary>
    Friend WithEvents txtExportTime As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents BookReportLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents PageReportLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents PageTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Starts at top 0 with height 0.3 instead of 0.14, so its longer caption has room for two
    ''' lines above Line1 at 0.3275.
    ''' </summary>
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Runs before any section prints, so caption changes here reach every repeat of the column
    ''' header.
    ''' </summary>
    Private Sub rptExport_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' Caption and field are hidden together, so the volume column is either complete or empty.
        ' The other columns keep their fixed Left positions, leaving a blank gap.
        If ShowVolCert Then
            VolumeReportLabel.Visible = True
            ' Only this branch replaces the volume caption; in the other branch the label is
            ' hidden, so its designer text never prints.
            VolumeReportLabel.Text = VolCertLabel
            VolumeReportTextBox.Visible = True
        Else
            VolumeReportLabel.Visible = False
            VolumeReportTextBox.Visible = False
        End If
        ' Book and page captions are always replaced, so the designer texts never print.
        BookReportLabel.Text = BookLabel
        PageReportLabel.Text = PageLabel
    End Sub
End Class
End Namespace
