Namespace BrateNo.Controls.Widgets
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContactInformationWidget
    Inherits BrateNo.Controls.Core.AWidget

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.LayoutConverter1 = New DevExpress.XtraLayout.Converter.LayoutConverter(Me.components)
        Me.ContactInformationWidgetConvertedLayout = New DevExpress.XtraLayout.LayoutControl()
        Me.PanelConfiguration = New System.Windows.Forms.Panel()
        Me.SaveSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SelectImageButton = New System.Windows.Forms.Button()
        Me.LogoTextBox = New System.Windows.Forms.TextBox()
        Me.MottoTextBox = New System.Windows.Forms.TextBox()
        Me.OfficeHoursTextBox = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelView = New System.Windows.Forms.Panel()
        Me.InfoTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.OfficeMottoLabel = New System.Windows.Forms.Label()
        Me.OfficeNameLabel = New System.Windows.Forms.Label()
        Me.CountyNameLabel = New System.Windows.Forms.Label()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.OfficeHoursLabel = New System.Windows.Forms.Label()
        Me.OfficeAddressLabel = New System.Windows.Forms.Label()
        Me.OfficeCityStateZipLabel = New System.Windows.Forms.Label()
        Me.ClerkNameLabel = New System.Windows.Forms.Label()
        Me.OfficeEmailLabel = New System.Windows.Forms.Label()
        Me.OfficePhoneLabel = New System.Windows.Forms.Label()
        Me.PanelWebsite = New System.Windows.Forms.Panel()
        Me.LinkLabelWebsite = New System.Windows.Forms.LinkLabel()
        Me.LabelOfficeWebsite = New System.Windows.Forms.Label()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ConfigureLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ViewLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.ContactInformationWidgetConvertedLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContactInformationWidgetConvertedLayout.SuspendLayout()
        Me.PanelConfiguration.SuspendLayout()
        Me.PanelView.SuspendLayout()
        Me.InfoTableLayoutPanel.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelWebsite.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfigureLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ViewLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContactInformationWidgetConvertedLayout
        '
        Me.ContactInformationWidgetConvertedLayout.Controls.Add(Me.PanelConfiguration)
        Me.ContactInformationWidgetConvertedLayout.Controls.Add(Me.PanelView)
        Me.ContactInformationWidgetConvertedLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContactInformationWidgetConvertedLayout.Location = New System.Drawing.Point(0, 0)
        Me.ContactInformationWidgetConvertedLayout.Name = "ContactInformationWidgetConvertedLayout"
        Me.ContactInformationWidgetConvertedLayout.Root = Me.LayoutControlGroup1
        Me.ContactInformationWidgetConvertedLayout.Size = New System.Drawing.Size(1513, 550)
        Me.ContactInformationWidgetConvertedLayout.TabIndex = 2
        '
        'PanelConfiguration
        '
        Me.PanelConfiguration.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelConfiguration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelConfiguration.Controls.Add(Me.SaveSimpleButton)
        Me.PanelConfiguration.Controls.Add(Me.CancelSimpleButton)
        Me.PanelConfiguration.Controls.Add(Me.SelectImageButton)
        Me.PanelConfiguration.Controls.Add(Me.LogoTextBox)
        Me.PanelConfiguration.Controls.Add(Me.MottoTextBox)
        Me.PanelConfiguration.Controls.Add(Me.OfficeHoursTextBox)
        Me.PanelConfiguration.Controls.Add(Me.Label4)
        Me.PanelConfiguration.Controls.Add(Me.Label3)
        Me.PanelConfiguration.Controls.Add(Me.Label2)
        Me.PanelConfiguration.Controls.Add(Me.Label1)
        Me.PanelConfiguration.Location = New System.Drawing.Point(2, 277)
        Me.PanelConfiguration.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelConfiguration.Name = "PanelConfiguration"
        Me.PanelConfiguration.Size = New System.Drawing.Size(1509, 271)
        Me.PanelConfiguration.TabIndex = 1
        Me.PanelConfiguration.Visible = False
        '
        'SaveSimpleButton
        '
        Me.SaveSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveSimpleButton.Location = New System.Drawing.Point(1333, 231)
        Me.SaveSimpleButton.Name = "SaveSimpleButton"
        Me.SaveSimpleButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveSimpleButton.TabIndex = 10
        Me.SaveSimpleButton.Text = "Save"
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.Location = New System.Drawing.Point(1414, 231)
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelSimpleButton.TabIndex = 9
        Me.CancelSimpleButton.Text = "Cancel"
        '
        'SelectImageButton
        '
        Me.SelectImageButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SelectImageButton.AutoSize = True
        Me.SelectImageButton.Location = New System.Drawing.Point(1453, 129)
        Me.SelectImageButton.Name = "SelectImageButton"
        Me.SelectImageButton.Size = New System.Drawing.Size(29, 23)
        Me.SelectImageButton.TabIndex = 4
        Me.SelectImageButton.Text = "..."
        Me.SelectImageButton.UseVisualStyleBackColor = True
        '
        'LogoTextBox
        '
        Me.LogoTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LogoTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LogoTextBox.Location = New System.Drawing.Point(87, 131)
        Me.LogoTextBox.Name = "LogoTextBox"
        Me.LogoTextBox.Size = New System.Drawing.Size(1360, 20)
        Me.LogoTextBox.TabIndex = 3
        '
        'MottoTextBox
        '
        Me.MottoTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MottoTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.MottoTextBox.Location = New System.Drawing.Point(87, 93)
        Me.MottoTextBox.MaxLength = 200
        Me.MottoTextBox.Name = "MottoTextBox"
        Me.MottoTextBox.Size = New System.Drawing.Size(1395, 20)
        Me.MottoTextBox.TabIndex = 2
        '
        'OfficeHoursTextBox
        '
        Me.OfficeHoursTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OfficeHoursTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.OfficeHoursTextBox.Location = New System.Drawing.Point(87, 54)
        Me.OfficeHoursTextBox.MaxLength = 150
        Me.OfficeHoursTextBox.Name = "OfficeHoursTextBox"
        Me.OfficeHoursTextBox.Size = New System.Drawing.Size(1395, 20)
        Me.OfficeHoursTextBox.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label4.Location = New System.Drawing.Point(12, 134)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Logo Image:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label3.Location = New System.Drawing.Point(12, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Motto:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.Location = New System.Drawing.Point(12, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Office Hours:"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(0, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1504, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Configure Contact Information"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PanelView
        '
        Me.PanelView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelView.Controls.Add(Me.InfoTableLayoutPanel)
        Me.PanelView.Location = New System.Drawing.Point(0, 0)
        Me.PanelView.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelView.Name = "PanelView"
        Me.PanelView.Size = New System.Drawing.Size(1513, 275)
        Me.PanelView.TabIndex = 0
        '
        'InfoTableLayoutPanel
        '
        Me.InfoTableLayoutPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoTableLayoutPanel.AutoSize = True
        Me.InfoTableLayoutPanel.ColumnCount = 3
        Me.InfoTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.InfoTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.InfoTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.InfoTableLayoutPanel.Controls.Add(Me.OfficeMottoLabel, 0, 7)
        Me.InfoTableLayoutPanel.Controls.Add(Me.OfficeNameLabel, 1, 1)
        Me.InfoTableLayoutPanel.Controls.Add(Me.CountyNameLabel, 1, 0)
        Me.InfoTableLayoutPanel.Controls.Add(Me.LogoPictureBox, 0, 0)
        Me.InfoTableLayoutPanel.Controls.Add(Me.OfficeHoursLabel, 0, 6)
        Me.InfoTableLayoutPanel.Controls.Add(Me.OfficeAddressLabel, 0, 3)
        Me.InfoTableLayoutPanel.Controls.Add(Me.OfficeCityStateZipLabel, 0, 5)
        Me.InfoTableLayoutPanel.Controls.Add(Me.ClerkNameLabel, 0, 2)
        Me.InfoTableLayoutPanel.Controls.Add(Me.OfficeEmailLabel, 2, 3)
        Me.InfoTableLayoutPanel.Controls.Add(Me.OfficePhoneLabel, 2, 2)
        Me.InfoTableLayoutPanel.Controls.Add(Me.PanelWebsite, 2, 5)
        Me.InfoTableLayoutPanel.Location = New System.Drawing.Point(3, 3)
        Me.InfoTableLayoutPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.InfoTableLayoutPanel.Name = "InfoTableLayoutPanel"
        Me.InfoTableLayoutPanel.RowCount = 8
        Me.InfoTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InfoTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InfoTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InfoTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InfoTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InfoTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InfoTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InfoTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InfoTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.InfoTableLayoutPanel.Size = New System.Drawing.Size(1505, 265)
        Me.InfoTableLayoutPanel.TabIndex = 6
        '
        'OfficeMottoLabel
        '
        Me.OfficeMottoLabel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.OfficeMottoLabel.AutoSize = True
        Me.InfoTableLayoutPanel.SetColumnSpan(Me.OfficeMottoLabel, 3)
        Me.OfficeMottoLabel.Font = New System.Drawing.Font("Arial", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.OfficeMottoLabel.Location = New System.Drawing.Point(707, 224)
        Me.OfficeMottoLabel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 25)
        Me.OfficeMottoLabel.Name = "OfficeMottoLabel"
        Me.OfficeMottoLabel.Size = New System.Drawing.Size(90, 16)
        Me.OfficeMottoLabel.TabIndex = 8
        Me.OfficeMottoLabel.Text = "Office Motto"
        Me.OfficeMottoLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'OfficeNameLabel
        '
        Me.OfficeNameLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoTableLayoutPanel.SetColumnSpan(Me.OfficeNameLabel, 2)
        Me.OfficeNameLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.OfficeNameLabel.Location = New System.Drawing.Point(85, 20)
        Me.OfficeNameLabel.Margin = New System.Windows.Forms.Padding(15, 0, 3, 0)
        Me.OfficeNameLabel.Name = "OfficeNameLabel"
        Me.OfficeNameLabel.Size = New System.Drawing.Size(1417, 20)
        Me.OfficeNameLabel.TabIndex = 4
        Me.OfficeNameLabel.Text = "Office Name"
        '
        'CountyNameLabel
        '
        Me.CountyNameLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoTableLayoutPanel.SetColumnSpan(Me.CountyNameLabel, 2)
        Me.CountyNameLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CountyNameLabel.Location = New System.Drawing.Point(85, 0)
        Me.CountyNameLabel.Margin = New System.Windows.Forms.Padding(15, 0, 3, 0)
        Me.CountyNameLabel.Name = "CountyNameLabel"
        Me.CountyNameLabel.Size = New System.Drawing.Size(1417, 20)
        Me.CountyNameLabel.TabIndex = 2
        Me.CountyNameLabel.Text = "County Name"
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LogoPictureBox.Location = New System.Drawing.Point(3, 3)
        Me.LogoPictureBox.MinimumSize = New System.Drawing.Size(64, 32)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.InfoTableLayoutPanel.SetRowSpan(Me.LogoPictureBox, 2)
        Me.LogoPictureBox.Size = New System.Drawing.Size(64, 64)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LogoPictureBox.TabIndex = 3
        Me.LogoPictureBox.TabStop = False
        '
        'OfficeHoursLabel
        '
        Me.OfficeHoursLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OfficeHoursLabel.AutoSize = True
        Me.InfoTableLayoutPanel.SetColumnSpan(Me.OfficeHoursLabel, 3)
        Me.OfficeHoursLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.OfficeHoursLabel.Location = New System.Drawing.Point(3, 151)
        Me.OfficeHoursLabel.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me.OfficeHoursLabel.Name = "OfficeHoursLabel"
        Me.OfficeHoursLabel.Size = New System.Drawing.Size(1499, 17)
        Me.OfficeHoursLabel.TabIndex = 7
        Me.OfficeHoursLabel.Text = "Office Hours"
        '
        'OfficeAddressLabel
        '
        Me.OfficeAddressLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OfficeAddressLabel.AutoSize = True
        Me.InfoTableLayoutPanel.SetColumnSpan(Me.OfficeAddressLabel, 2)
        Me.OfficeAddressLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.OfficeAddressLabel.Location = New System.Drawing.Point(3, 107)
        Me.OfficeAddressLabel.Margin = New System.Windows.Forms.Padding(3, 0, 7, 0)
        Me.OfficeAddressLabel.Name = "OfficeAddressLabel"
        Me.OfficeAddressLabel.Size = New System.Drawing.Size(634, 17)
        Me.OfficeAddressLabel.TabIndex = 6
        Me.OfficeAddressLabel.Text = "Office Address"
        '
        'OfficeCityStateZipLabel
        '
        Me.OfficeCityStateZipLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OfficeCityStateZipLabel.AutoSize = True
        Me.InfoTableLayoutPanel.SetColumnSpan(Me.OfficeCityStateZipLabel, 2)
        Me.OfficeCityStateZipLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.OfficeCityStateZipLabel.Location = New System.Drawing.Point(3, 124)
        Me.OfficeCityStateZipLabel.Margin = New System.Windows.Forms.Padding(3, 0, 7, 0)
        Me.OfficeCityStateZipLabel.Name = "OfficeCityStateZipLabel"
        Me.OfficeCityStateZipLabel.Size = New System.Drawing.Size(634, 17)
        Me.OfficeCityStateZipLabel.TabIndex = 8
        Me.OfficeCityStateZipLabel.Text = "Office City, State Zip"
        '
        'ClerkNameLabel
        '
        Me.ClerkNameLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClerkNameLabel.AutoSize = True
        Me.InfoTableLayoutPanel.SetColumnSpan(Me.ClerkNameLabel, 2)
        Me.ClerkNameLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ClerkNameLabel.Location = New System.Drawing.Point(3, 80)
        Me.ClerkNameLabel.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
        Me.ClerkNameLabel.Name = "ClerkNameLabel"
        Me.ClerkNameLabel.Size = New System.Drawing.Size(638, 17)
        Me.ClerkNameLabel.TabIndex = 5
        Me.ClerkNameLabel.Text = "Clerk Name"
        '
        'OfficeEmailLabel
        '
        Me.OfficeEmailLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OfficeEmailLabel.AutoSize = True
        Me.OfficeEmailLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.OfficeEmailLabel.Location = New System.Drawing.Point(647, 107)
        Me.OfficeEmailLabel.Name = "OfficeEmailLabel"
        Me.OfficeEmailLabel.Size = New System.Drawing.Size(855, 17)
        Me.OfficeEmailLabel.TabIndex = 9
        Me.OfficeEmailLabel.Text = "Office Email"
        '
        'OfficePhoneLabel
        '
        Me.OfficePhoneLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OfficePhoneLabel.AutoSize = True
        Me.OfficePhoneLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.OfficePhoneLabel.Location = New System.Drawing.Point(647, 90)
        Me.OfficePhoneLabel.Name = "OfficePhoneLabel"
        Me.OfficePhoneLabel.Size = New System.Drawing.Size(95, 17)
        Me.OfficePhoneLabel.TabIndex = 12
        Me.OfficePhoneLabel.Text = "Office Phone"
        '
        'PanelWebsite
        '
        Me.PanelWebsite.AutoSize = True
        Me.PanelWebsite.Controls.Add(Me.LinkLabelWebsite)
        Me.PanelWebsite.Controls.Add(Me.LabelOfficeWebsite)
        Me.PanelWebsite.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelWebsite.Location = New System.Drawing.Point(644, 124)
        Me.PanelWebsite.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelWebsite.Name = "PanelWebsite"
        Me.PanelWebsite.Size = New System.Drawing.Size(861, 17)
        Me.PanelWebsite.TabIndex = 13
        '
        'LinkLabelWebsite
        '
        Me.LinkLabelWebsite.AutoSize = True
        Me.LinkLabelWebsite.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LinkLabelWebsite.Location = New System.Drawing.Point(67, 0)
        Me.LinkLabelWebsite.Name = "LinkLabelWebsite"
        Me.LinkLabelWebsite.Size = New System.Drawing.Size(86, 17)
        Me.LinkLabelWebsite.TabIndex = 11
        Me.LinkLabelWebsite.TabStop = True
        Me.LinkLabelWebsite.Text = "Website URL"
        '
        'LabelOfficeWebsite
        '
        Me.LabelOfficeWebsite.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelOfficeWebsite.AutoSize = True
        Me.LabelOfficeWebsite.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LabelOfficeWebsite.Location = New System.Drawing.Point(3, 0)
        Me.LabelOfficeWebsite.Name = "LabelOfficeWebsite"
        Me.LabelOfficeWebsite.Size = New System.Drawing.Size(68, 17)
        Me.LabelOfficeWebsite.TabIndex = 10
        Me.LabelOfficeWebsite.Text = "Website:"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ConfigureLayoutControlItem, Me.ViewLayoutControlItem})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1513, 550)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'ConfigureLayoutControlItem
        '
        Me.ConfigureLayoutControlItem.Control = Me.PanelConfiguration
        Me.ConfigureLayoutControlItem.Location = New System.Drawing.Point(0, 275)
        Me.ConfigureLayoutControlItem.Name = "ConfigureLayoutControlItem"
        Me.ConfigureLayoutControlItem.Size = New System.Drawing.Size(1513, 275)
        Me.ConfigureLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ConfigureLayoutControlItem.TextVisible = False
        Me.ConfigureLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'ViewLayoutControlItem
        '
        Me.ViewLayoutControlItem.Control = Me.PanelView
        Me.ViewLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.ViewLayoutControlItem.Name = "ViewLayoutControlItem"
        Me.ViewLayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.ViewLayoutControlItem.Size = New System.Drawing.Size(1513, 275)
        Me.ViewLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ViewLayoutControlItem.TextVisible = False
        '
        'ContactInformationWidget
        '
        Me.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ContactInformationWidgetConvertedLayout)
        Me.Name = "ContactInformationWidget"
        Me.Size = New System.Drawing.Size(1513, 550)
        CType(Me.ContactInformationWidgetConvertedLayout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContactInformationWidgetConvertedLayout.ResumeLayout(False)
        Me.PanelConfiguration.ResumeLayout(False)
        Me.PanelConfiguration.PerformLayout()
        Me.PanelView.ResumeLayout(False)
        Me.PanelView.PerformLayout()
        Me.InfoTableLayoutPanel.ResumeLayout(False)
        Me.InfoTableLayoutPanel.PerformLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelWebsite.ResumeLayout(False)
        Me.PanelWebsite.PerformLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfigureLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ViewLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelView As System.Windows.Forms.Panel
    Friend WithEvents PanelConfiguration As System.Windows.Forms.Panel
    Friend WithEvents CountyNameLabel As System.Windows.Forms.Label
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents OfficeMottoLabel As System.Windows.Forms.Label
    Friend WithEvents OfficeHoursLabel As System.Windows.Forms.Label
    Friend WithEvents InfoTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OfficeEmailLabel As System.Windows.Forms.Label
    Friend WithEvents OfficeAddressLabel As System.Windows.Forms.Label
    Friend WithEvents OfficeCityStateZipLabel As System.Windows.Forms.Label
    Friend WithEvents ClerkNameLabel As System.Windows.Forms.Label
    Friend WithEvents OfficeNameLabel As System.Windows.Forms.Label
    Friend WithEvents SelectImageButton As System.Windows.Forms.Button
    Friend WithEvents LogoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MottoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OfficeHoursTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SaveSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutConverter1 As DevExpress.XtraLayout.Converter.LayoutConverter
    Friend WithEvents ContactInformationWidgetConvertedLayout As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ConfigureLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ViewLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents OfficePhoneLabel As System.Windows.Forms.Label
    Friend WithEvents PanelWebsite As System.Windows.Forms.Panel
    Friend WithEvents LinkLabelWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelOfficeWebsite As System.Windows.Forms.Label

End Class
End Namespace
