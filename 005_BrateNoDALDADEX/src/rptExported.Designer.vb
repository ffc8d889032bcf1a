Partial Public Class rptExported
Inherits DataDynamics.ActiveReports.ActiveReport


  Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
  Private WithEvents Detail As DataDynamics.ActiveReports.Detail
  Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter
  Private Label2 As DataDynamics.ActiveReports.Label
  Private lblCountyName As DataDynamics.ActiveReports.Label
  Private lblDate As DataDynamics.ActiveReports.Label
  Private lblTime As DataDynamics.ActiveReports.Label
  Private Line As DataDynamics.ActiveReports.Line
  Private TextBox2 As DataDynamics.ActiveReports.TextBox
  Private txtDocCount As DataDynamics.ActiveReports.TextBox
  Private TextBox As DataDynamics.ActiveReports.TextBox
  Private txtValidationDate As DataDynamics.ActiveReports.TextBox
  Private TextBox3 As DataDynamics.ActiveReports.TextBox
  Private TextBox1 As DataDynamics.ActiveReports.TextBox
  Private Picture As DataDynamics.ActiveReports.Picture
  Private txtPage As DataDynamics.ActiveReports.TextBox
  Private txtPageCount As DataDynamics.ActiveReports.TextBox
  Private txtPageOf As DataDynamics.ActiveReports.TextBox
  Private Sub InitializeComponent()
    Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(rptExported))
    Me.Detail = New DataDynamics.ActiveReports.Detail()
    Me.PageHeader = New DataDynamics.ActiveReports.PageHeader()
    Me.PageFooter = New DataDynamics.ActiveReports.PageFooter()
    Me.Label2 = New DataDynamics.ActiveReports.Label()
    Me.lblCountyName = New DataDynamics.ActiveReports.Label()
    Me.lblDate = New DataDynamics.ActiveReports.Label()
    Me.lblTime = New DataDynamics.ActiveReports.Label()
    Me.Line = New DataDynamics.ActiveReports.Line()
    Me.TextBox2 = New DataDynamics.ActiveReports.TextBox()
    Me.txtDocCount = New DataDynamics.ActiveReports.TextBox()
    Me.TextBox = New DataDynamics.ActiveReports.TextBox()
    Me.txtValidationDate = New DataDynamics.ActiveReports.TextBox()
    Me.TextBox3 = New DataDynamics.ActiveReports.TextBox()
    Me.TextBox1 = New DataDynamics.ActiveReports.TextBox()
    Me.Picture = New DataDynamics.ActiveReports.Picture()
    Me.txtPage = New DataDynamics.ActiveReports.TextBox()
    Me.txtPageCount = New DataDynamics.ActiveReports.TextBox()
    Me.txtPageOf = New DataDynamics.ActiveReports.TextBox()
    CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblTime, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtDocCount, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TextBox, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtValidationDate, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
    '
    'Detail
    '
    Me.Detail.ColumnCount = 4
    Me.Detail.ColumnSpacing = 0.0!
    Me.Detail.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.TextBox1})
    Me.Detail.Height = 0.1875!
    Me.Detail.Name = "Detail"
    '
    'PageHeader
    '
    Me.PageHeader.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label2, Me.lblCountyName, Me.lblDate, Me.lblTime, Me.Line, Me.TextBox2, Me.txtDocCount, Me.TextBox, Me.txtValidationDate, Me.TextBox3})
    Me.PageHeader.Height = 1.0625!
    Me.PageHeader.Name = "PageHeader"
    '
    'PageFooter
    '
    Me.PageFooter.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Picture, Me.txtPage, Me.txtPageCount, Me.txtPageOf})
    Me.PageFooter.Height = 0.4375!
    Me.PageFooter.Name = "PageFooter"
    '
    'Label2
    '
    Me.Label2.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.Label2.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.Label2.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.Label2.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.Label2.HyperLink = Nothing
    Me.Label2.Location = resources.GetObject("Label2.Location")
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.SizeF(2.75!, 0.25!)
    Me.Label2.Text = "DALDADEX Export List"
    '
    'lblCountyName
    '
    Me.lblCountyName.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.lblCountyName.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.lblCountyName.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.lblCountyName.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.lblCountyName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblCountyName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.lblCountyName.HyperLink = Nothing
    Me.lblCountyName.Location = resources.GetObject("lblCountyName.Location")
    Me.lblCountyName.Name = "lblCountyName"
    Me.lblCountyName.Size = New System.Drawing.SizeF(1.0!, 0.2!)
    Me.lblCountyName.Text = "County Name"
    '
    'lblDate
    '
    Me.lblDate.Alignment = DataDynamics.ActiveReports.TextAlignment.Center
    Me.lblDate.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.lblDate.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.lblDate.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.lblDate.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.lblDate.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.lblDate.HyperLink = Nothing
    Me.lblDate.Location = resources.GetObject("lblDate.Location")
    Me.lblDate.Name = "lblDate"
    Me.lblDate.Size = New System.Drawing.SizeF(2.5625!, 0.2!)
    Me.lblDate.Text = ""
    '
    'lblTime
    '
    Me.lblTime.Alignment = DataDynamics.ActiveReports.TextAlignment.Center
    Me.lblTime.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.lblTime.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.lblTime.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.lblTime.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.lblTime.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.lblTime.HyperLink = Nothing
    Me.lblTime.Location = resources.GetObject("lblTime.Location")
    Me.lblTime.Name = "lblTime"
    Me.lblTime.Size = New System.Drawing.SizeF(2.5625!, 0.2!)
    Me.lblTime.Text = ""
    '
    'Line
    '
    Me.Line.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.Line.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.Line.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.Line.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.Line.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
    Me.Line.LineWeight = 4.0!
    Me.Line.Name = "Line"
    Me.Line.X1 = 0.0625!
    Me.Line.X2 = 7.4375!
    Me.Line.Y1 = 0.5!
    Me.Line.Y2 = 0.5!
    '
    'TextBox2
    '
    Me.TextBox2.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.TextBox2.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.TextBox2.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.TextBox2.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.TextBox2.DistinctField = Nothing
    Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.TextBox2.Location = resources.GetObject("TextBox2.Location")
    Me.TextBox2.Name = "TextBox2"
    Me.TextBox2.OutputFormat = Nothing
    Me.TextBox2.Size = New System.Drawing.SizeF(1.5625!, 0.171875!)
    Me.TextBox2.Text = "# of Documents Exported:"
    '
    'txtDocCount
    '
    Me.txtDocCount.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.txtDocCount.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.txtDocCount.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.txtDocCount.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.txtDocCount.DistinctField = Nothing
    Me.txtDocCount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtDocCount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.txtDocCount.Location = resources.GetObject("txtDocCount.Location")
    Me.txtDocCount.Name = "txtDocCount"
    Me.txtDocCount.OutputFormat = Nothing
    Me.txtDocCount.Size = New System.Drawing.SizeF(0.625!, 0.171875!)
    '
    'TextBox
    '
    Me.TextBox.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.TextBox.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.TextBox.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.TextBox.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.TextBox.DistinctField = Nothing
    Me.TextBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.TextBox.Location = resources.GetObject("TextBox.Location")
    Me.TextBox.Name = "TextBox"
    Me.TextBox.OutputFormat = Nothing
    Me.TextBox.Size = New System.Drawing.SizeF(1.0!, 0.171875!)
    Me.TextBox.Text = "Validation Date:"
    '
    'txtValidationDate
    '
    Me.txtValidationDate.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.txtValidationDate.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.txtValidationDate.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.txtValidationDate.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.txtValidationDate.DistinctField = Nothing
    Me.txtValidationDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtValidationDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.txtValidationDate.Location = resources.GetObject("txtValidationDate.Location")
    Me.txtValidationDate.Name = "txtValidationDate"
    Me.txtValidationDate.OutputFormat = Nothing
    Me.txtValidationDate.Size = New System.Drawing.SizeF(1.125!, 0.171875!)
    '
    'TextBox3
    '
    Me.TextBox3.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.TextBox3.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.TextBox3.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.TextBox3.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.TextBox3.DistinctField = Nothing
    Me.TextBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TextBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.TextBox3.Location = resources.GetObject("TextBox3.Location")
    Me.TextBox3.Name = "TextBox3"
    Me.TextBox3.OutputFormat = Nothing
    Me.TextBox3.Size = New System.Drawing.SizeF(1.375!, 0.171875!)
    Me.TextBox3.Text = "Documents:"
    '
    'TextBox1
    '
    Me.TextBox1.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.TextBox1.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.TextBox1.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.TextBox1.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.TextBox1.DataField = "DocNumber"
    Me.TextBox1.DistinctField = Nothing
    Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.TextBox1.Location = resources.GetObject("TextBox1.Location")
    Me.TextBox1.Name = "TextBox1"
    Me.TextBox1.OutputFormat = Nothing
    Me.TextBox1.Size = New System.Drawing.SizeF(1.75!, 0.171875!)
    '
    'Picture
    '
    Me.Picture.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.Picture.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.Picture.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.Picture.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.Picture.Image = CType(resources.GetObject("Picture.Image"), System.Drawing.Image)
    Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
    Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Picture.LineWeight = 0.0!
    Me.Picture.Location = resources.GetObject("Picture.Location")
    Me.Picture.Name = "Picture"
    Me.Picture.Size = New System.Drawing.SizeF(2.0!, 0.4375!)
    Me.Picture.SizeMode = DataDynamics.ActiveReports.SizeModes.Zoom
    '
    'txtPage
    '
    Me.txtPage.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.txtPage.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.txtPage.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.txtPage.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.txtPage.DistinctField = Nothing
    Me.txtPage.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtPage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.txtPage.Location = resources.GetObject("txtPage.Location")
    Me.txtPage.Name = "txtPage"
    Me.txtPage.OutputFormat = Nothing
    Me.txtPage.Size = New System.Drawing.SizeF(0.375!, 0.2!)
    Me.txtPage.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.All
    Me.txtPage.SummaryType = DataDynamics.ActiveReports.SummaryType.PageCount
    Me.txtPage.Visible = False
    '
    'txtPageCount
    '
    Me.txtPageCount.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.txtPageCount.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.txtPageCount.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.txtPageCount.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.txtPageCount.DistinctField = Nothing
    Me.txtPageCount.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtPageCount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.txtPageCount.Location = resources.GetObject("txtPageCount.Location")
    Me.txtPageCount.Name = "txtPageCount"
    Me.txtPageCount.OutputFormat = Nothing
    Me.txtPageCount.Size = New System.Drawing.SizeF(0.375!, 0.2!)
    Me.txtPageCount.SummaryType = DataDynamics.ActiveReports.SummaryType.PageCount
    Me.txtPageCount.Visible = False
    '
    'txtPageOf
    '
    Me.txtPageOf.Alignment = DataDynamics.ActiveReports.TextAlignment.Center
    Me.txtPageOf.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.txtPageOf.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.txtPageOf.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.txtPageOf.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
    Me.txtPageOf.DistinctField = Nothing
    Me.txtPageOf.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtPageOf.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.txtPageOf.Location = resources.GetObject("txtPageOf.Location")
    Me.txtPageOf.Name = "txtPageOf"
    Me.txtPageOf.OutputFormat = Nothing
    Me.txtPageOf.Size = New System.Drawing.SizeF(1.6875!, 0.2!)
    '
    'rptExported
    '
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
    CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblTime, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtDocCount, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TextBox, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtValidationDate, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()

  End Sub
End Class
