Namespace BrateNo.Forms.Titles
Partial Class TitleForm
    Inherits BratenoFormTemplate

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TitleForm))
        Dim AppearanceObject1 As New DevExpress.Utils.SerializableAppearanceObject()
        Dim AppearanceObject2 As New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject1 As New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As New DevExpress.Utils.SerializableAppearanceObject()
        Me.LienLine1 = New System.Windows.Forms.TextBox()
        Me.LiensBinding = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReturnToMailedRadioButton = New System.Windows.Forms.RadioButton()
        Me.TitleBinding = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReturnToInPersonRadioButton = New System.Windows.Forms.RadioButton()
        Me.ReturnToPhoneNumberTextBox = New System.Windows.Forms.TextBox()
        Me.ReturnToAddress1TextBox = New System.Windows.Forms.TextBox()
        Me.ReturnToAddress2TextBox = New System.Windows.Forms.TextBox()
        Me.ReturnToAddress3TextBox = New System.Windows.Forms.TextBox()
        Me.ReturnToCityTextBox = New System.Windows.Forms.TextBox()
        Me.ReturnToStateTextBox = New System.Windows.Forms.TextBox()
        Me.ReturnToZipCodeTextBox = New System.Windows.Forms.TextBox()
        Me.OwnerTextBox = New System.Windows.Forms.TextBox()
        Me.Owner2TextBox = New System.Windows.Forms.TextBox()
        Me.OwnerAddress1TextBox = New System.Windows.Forms.TextBox()
        Me.OwnerAddress2TextBox = New System.Windows.Forms.TextBox()
        Me.OwnerCityTextBox = New System.Windows.Forms.TextBox()
        Me.OwnerStateTextBox = New System.Windows.Forms.TextBox()
        Me.OwnerZipCodeTextBox = New System.Windows.Forms.TextBox()
        Me.SellerAddress1TextBox = New System.Windows.Forms.TextBox()
        Me.SellerAddress2TextBox = New System.Windows.Forms.TextBox()
        Me.SellerCityTextBox = New System.Windows.Forms.TextBox()
        Me.SellerStateTextBox = New System.Windows.Forms.TextBox()
        Me.SellerZipCodeTextBox = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Seller2TextBox = New System.Windows.Forms.TextBox()
        Me.SellerComboBox = New System.Windows.Forms.ComboBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TrustLine4TextBox = New System.Windows.Forms.TextBox()
        Me.TrustLine3TextBox = New System.Windows.Forms.TextBox()
        Me.TrustLine2TextBox = New System.Windows.Forms.TextBox()
        Me.TrustLine1TextBox = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.CreateNewLienButton = New System.Windows.Forms.Button()
        Me.AddLienButton = New System.Windows.Forms.Button()
        Me.LienRepeater = New Microsoft.VisualBasic.PowerPacks.DataRepeater()
        Me.ViewTermDocumentLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.ExpirationDateLabel = New System.Windows.Forms.Label()
        Me.CreateNewLienCheckBox = New System.Windows.Forms.CheckBox()
        Me.NumberOfTitlesTextBox = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LienLine4 = New System.Windows.Forms.TextBox()
        Me.LienPagesTextBox = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.LienHolderComboBox = New System.Windows.Forms.ComboBox()
        Me.LienHolderLabel = New System.Windows.Forms.Label()
        Me.LoanAmount = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LienReleasedDateText = New System.Windows.Forms.TextBox()
        Me.LienNotesTextBox = New System.Windows.Forms.TextBox()
        Me.LienCommentLabel = New System.Windows.Forms.Label()
        Me.ReleasedCheckBox = New System.Windows.Forms.CheckBox()
        Me.LienLine3 = New System.Windows.Forms.TextBox()
        Me.LienLine2 = New System.Windows.Forms.TextBox()
        Me.RecreateLienLabel = New System.Windows.Forms.Label()
        Me.ViewLienDocumentLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ReturnSameAsComboBox = New System.Windows.Forms.ComboBox()
        Me.ReturnedDatePicker = New BrateNo.CustomDatePicker()
        Me.CopyToReturnCheckBox = New System.Windows.Forms.CheckBox()
        Me.ReturnToComboBox = New System.Windows.Forms.ComboBox()
        Me.ReturnMethodGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.NotesPanel = New System.Windows.Forms.Panel()
        Me.CommentsTextBox = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.TextBox43 = New System.Windows.Forms.TextBox()
        Me.TextBox44 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.ModelCombo = New System.Windows.Forms.ComboBox()
        Me.OdometerFlagCombo = New System.Windows.Forms.ComboBox()
        Me.PriorStateCombo = New System.Windows.Forms.ComboBox()
        Me.OdometerText = New System.Windows.Forms.TextBox()
        Me.PriorTitleNumberTextBox = New System.Windows.Forms.TextBox()
        Me.VINText = New System.Windows.Forms.TextBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.SecondaryColorCombo = New System.Windows.Forms.ComboBox()
        Me.PrimaryColorCombo = New System.Windows.Forms.ComboBox()
        Me.WeightText = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.BodyTypeCombo = New System.Windows.Forms.ComboBox()
        Me.YearText = New System.Windows.Forms.TextBox()
        Me.SecondaryMakeCombo = New System.Windows.Forms.ComboBox()
        Me.MakeCombo = New System.Windows.Forms.ComboBox()
        Me.IssueTimeTextBox = New System.Windows.Forms.TextBox()
        Me.FactoryPriceText = New System.Windows.Forms.TextBox()
        Me.BrandCodeCombo = New System.Windows.Forms.ComboBox()
        Me.BrandedTextBox = New System.Windows.Forms.TextBox()
        Me.VinInspectionCheckBox = New System.Windows.Forms.CheckBox()
        Me.VesselCombo = New System.Windows.Forms.ComboBox()
        Me.HullCombo = New System.Windows.Forms.ComboBox()
        Me.PropulsionCombo = New System.Windows.Forms.ComboBox()
        Me.EngineCombo = New System.Windows.Forms.ComboBox()
        Me.NewUsedToggle = New DevExpress.XtraEditors.ButtonEdit()
        Me.NoChargeCheckbox = New System.Windows.Forms.CheckBox()
        Me.TitleNumberTextBox = New BrateNo.DocumentNumberTextBox()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.UnlockTool = New DevExpress.XtraBars.BarButtonItem()
        Me.SaveTool = New DevExpress.XtraBars.BarButtonItem()
        Me.CancelTool = New DevExpress.XtraBars.BarButtonItem()
        Me.PrintTool = New DevExpress.XtraBars.BarButtonItem()
        Me.PreviewTool = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.TitleMenu = New DevExpress.XtraBars.BarSubItem()
        Me.PrintTitleBarButton = New DevExpress.XtraBars.BarButtonItem()
        Me.PreviewTitleBarButton = New DevExpress.XtraBars.BarButtonItem()
        Me.PrintTitleApplicationBarButton = New DevExpress.XtraBars.BarButtonItem()
        Me.PreviewTitleApplicationBarButton = New DevExpress.XtraBars.BarButtonItem()
        Me.ViewDetailsBarButton = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.VinInspectionTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.PurchaseDatePicker = New BrateNo.CustomDatePicker()
        Me.IssueDatePicker = New BrateNo.CustomDatePicker()
        Me.IssuedByTextBox = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.PagesText = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.WatercraftFieldsPanel = New System.Windows.Forms.Panel()
        Me.WatercraftAlphaButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ViewDocumentLink = New System.Windows.Forms.LinkLabel()
        Me.ViewReceiptLink = New System.Windows.Forms.LinkLabel()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.OdometerFlagLabel = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.OdometerLabel = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.VINLabel = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.WeightLabel = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.BodyTypeLabel = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SecondaryMakeLabel = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.VinInspectionLabel = New System.Windows.Forms.Label()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.Bar4 = New DevExpress.XtraBars.Bar()
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.LockStateManager = New BrateNo.FormStateManager(Me.components)
        Me.EditStateManager = New BrateNo.FormStateManager(Me.components)
        CType(Me.LiensBinding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitleBinding, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.LienRepeater.ItemTemplate.SuspendLayout()
        Me.LienRepeater.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.ReturnMethodGroupBox.SuspendLayout()
        Me.NotesPanel.SuspendLayout()
        CType(Me.NewUsedToggle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        Me.WatercraftFieldsPanel.SuspendLayout()
        CType(Me.WatercraftAlphaButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LienLine1
        '
        Me.LienLine1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.LiensBinding, "Line1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LienLine1.Location = New System.Drawing.Point(214, 24)
        Me.LienLine1.MaxLength = 46
        Me.LienLine1.Name = "LienLine1"
        Me.LienLine1.Size = New System.Drawing.Size(216, 20)
        Me.LienLine1.TabIndex = 5
        '
        'LiensBinding
        '
        Me.LiensBinding.DataSource = GetType(CSA.Titles.Domain.TitleLien)
        '
        'ReturnToMailedRadioButton
        '
        Me.ReturnToMailedRadioButton.AutoSize = True
        Me.LockStateManager.SetFormStateOptions(Me.ReturnToMailedRadioButton, True)
        Me.ReturnToMailedRadioButton.Location = New System.Drawing.Point(22, 23)
        Me.ReturnToMailedRadioButton.Name = "ReturnToMailedRadioButton"
        Me.ReturnToMailedRadioButton.Size = New System.Drawing.Size(56, 17)
        Me.ReturnToMailedRadioButton.TabIndex = 0
        Me.ReturnToMailedRadioButton.TabStop = True
        Me.ReturnToMailedRadioButton.Text = "Mailed"
        Me.ReturnToMailedRadioButton.UseVisualStyleBackColor = True
        '
        'TitleBinding
        '
        Me.TitleBinding.DataSource = GetType(CSA.Titles.Domain.Title)
        '
        'ReturnToInPersonRadioButton
        '
        Me.ReturnToInPersonRadioButton.AutoSize = True
        Me.LockStateManager.SetFormStateOptions(Me.ReturnToInPersonRadioButton, True)
        Me.ReturnToInPersonRadioButton.Location = New System.Drawing.Point(22, 46)
        Me.ReturnToInPersonRadioButton.Name = "ReturnToInPersonRadioButton"
        Me.ReturnToInPersonRadioButton.Size = New System.Drawing.Size(70, 17)
        Me.ReturnToInPersonRadioButton.TabIndex = 1
        Me.ReturnToInPersonRadioButton.TabStop = True
        Me.ReturnToInPersonRadioButton.Text = "In Person"
        Me.ReturnToInPersonRadioButton.UseVisualStyleBackColor = True
        '
        'ReturnToPhoneNumberTextBox
        '
        Me.LockStateManager.SetFormStateOptions(Me.ReturnToPhoneNumberTextBox, True)
        Me.ReturnToPhoneNumberTextBox.Location = New System.Drawing.Point(357, 199)
        Me.ReturnToPhoneNumberTextBox.MaxLength = 22
        Me.ReturnToPhoneNumberTextBox.Name = "ReturnToPhoneNumberTextBox"
        Me.ReturnToPhoneNumberTextBox.Size = New System.Drawing.Size(173, 20)
        Me.ReturnToPhoneNumberTextBox.TabIndex = 8
        '
        'ReturnToAddress1TextBox
        '
        Me.LockStateManager.SetFormStateOptions(Me.ReturnToAddress1TextBox, True)
        Me.ReturnToAddress1TextBox.Location = New System.Drawing.Point(17, 70)
        Me.ReturnToAddress1TextBox.MaxLength = 40
        Me.ReturnToAddress1TextBox.Name = "ReturnToAddress1TextBox"
        Me.ReturnToAddress1TextBox.Size = New System.Drawing.Size(316, 20)
        Me.ReturnToAddress1TextBox.TabIndex = 2
        '
        'ReturnToAddress2TextBox
        '
        Me.LockStateManager.SetFormStateOptions(Me.ReturnToAddress2TextBox, True)
        Me.ReturnToAddress2TextBox.Location = New System.Drawing.Point(17, 113)
        Me.ReturnToAddress2TextBox.MaxLength = 40
        Me.ReturnToAddress2TextBox.Name = "ReturnToAddress2TextBox"
        Me.ReturnToAddress2TextBox.Size = New System.Drawing.Size(316, 20)
        Me.ReturnToAddress2TextBox.TabIndex = 3
        '
        'ReturnToAddress3TextBox
        '
        Me.LockStateManager.SetFormStateOptions(Me.ReturnToAddress3TextBox, True)
        Me.ReturnToAddress3TextBox.Location = New System.Drawing.Point(17, 156)
        Me.ReturnToAddress3TextBox.MaxLength = 40
        Me.ReturnToAddress3TextBox.Name = "ReturnToAddress3TextBox"
        Me.ReturnToAddress3TextBox.Size = New System.Drawing.Size(316, 20)
        Me.ReturnToAddress3TextBox.TabIndex = 4
        '
        'ReturnToCityTextBox
        '
        Me.LockStateManager.SetFormStateOptions(Me.ReturnToCityTextBox, True)
        Me.ReturnToCityTextBox.Location = New System.Drawing.Point(17, 199)
        Me.ReturnToCityTextBox.MaxLength = 30
        Me.ReturnToCityTextBox.Name = "ReturnToCityTextBox"
        Me.ReturnToCityTextBox.Size = New System.Drawing.Size(173, 20)
        Me.ReturnToCityTextBox.TabIndex = 6
        '
        'ReturnToStateTextBox
        '
        Me.LockStateManager.SetFormStateOptions(Me.ReturnToStateTextBox, True)
        Me.ReturnToStateTextBox.Location = New System.Drawing.Point(196, 199)
        Me.ReturnToStateTextBox.MaxLength = 2
        Me.ReturnToStateTextBox.Name = "ReturnToStateTextBox"
        Me.ReturnToStateTextBox.Size = New System.Drawing.Size(43, 20)
        Me.ReturnToStateTextBox.TabIndex = 7
        '
        'ReturnToZipCodeTextBox
        '
        Me.LockStateManager.SetFormStateOptions(Me.ReturnToZipCodeTextBox, True)
        Me.ReturnToZipCodeTextBox.Location = New System.Drawing.Point(245, 199)
        Me.ReturnToZipCodeTextBox.MaxLength = 10
        Me.ReturnToZipCodeTextBox.Name = "ReturnToZipCodeTextBox"
        Me.ReturnToZipCodeTextBox.Size = New System.Drawing.Size(88, 20)
        Me.ReturnToZipCodeTextBox.TabIndex = 5
        '
        'OwnerTextBox
        '
        Me.OwnerTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "OwnerName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.OwnerTextBox, True)
        Me.OwnerTextBox.Location = New System.Drawing.Point(17, 27)
        Me.OwnerTextBox.MaxLength = 40
        Me.OwnerTextBox.Name = "OwnerTextBox"
        Me.OwnerTextBox.Size = New System.Drawing.Size(294, 20)
        Me.OwnerTextBox.TabIndex = 1
        '
        'Owner2TextBox
        '
        Me.Owner2TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "OwnerName2", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.Owner2TextBox, True)
        Me.Owner2TextBox.Location = New System.Drawing.Point(17, 70)
        Me.Owner2TextBox.MaxLength = 40
        Me.Owner2TextBox.Name = "Owner2TextBox"
        Me.Owner2TextBox.Size = New System.Drawing.Size(294, 20)
        Me.Owner2TextBox.TabIndex = 3
        '
        'OwnerAddress1TextBox
        '
        Me.OwnerAddress1TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "OwnerAddress1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.OwnerAddress1TextBox, True)
        Me.OwnerAddress1TextBox.Location = New System.Drawing.Point(17, 113)
        Me.OwnerAddress1TextBox.MaxLength = 40
        Me.OwnerAddress1TextBox.Name = "OwnerAddress1TextBox"
        Me.OwnerAddress1TextBox.Size = New System.Drawing.Size(294, 20)
        Me.OwnerAddress1TextBox.TabIndex = 5
        '
        'OwnerAddress2TextBox
        '
        Me.OwnerAddress2TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "OwnerAddress2", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.OwnerAddress2TextBox, True)
        Me.OwnerAddress2TextBox.Location = New System.Drawing.Point(17, 156)
        Me.OwnerAddress2TextBox.MaxLength = 40
        Me.OwnerAddress2TextBox.Name = "OwnerAddress2TextBox"
        Me.OwnerAddress2TextBox.Size = New System.Drawing.Size(294, 20)
        Me.OwnerAddress2TextBox.TabIndex = 7
        '
        'OwnerCityTextBox
        '
        Me.OwnerCityTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "OwnerCity", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.OwnerCityTextBox, True)
        Me.OwnerCityTextBox.Location = New System.Drawing.Point(17, 199)
        Me.OwnerCityTextBox.MaxLength = 20
        Me.OwnerCityTextBox.Name = "OwnerCityTextBox"
        Me.OwnerCityTextBox.Size = New System.Drawing.Size(151, 20)
        Me.OwnerCityTextBox.TabIndex = 11
        '
        'OwnerStateTextBox
        '
        Me.OwnerStateTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "OwnerState", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.OwnerStateTextBox, True)
        Me.OwnerStateTextBox.Location = New System.Drawing.Point(174, 199)
        Me.OwnerStateTextBox.MaxLength = 2
        Me.OwnerStateTextBox.Name = "OwnerStateTextBox"
        Me.OwnerStateTextBox.Size = New System.Drawing.Size(43, 20)
        Me.OwnerStateTextBox.TabIndex = 13
        '
        'OwnerZipCodeTextBox
        '
        Me.OwnerZipCodeTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "OwnerZip", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.OwnerZipCodeTextBox, True)
        Me.OwnerZipCodeTextBox.Location = New System.Drawing.Point(223, 199)
        Me.OwnerZipCodeTextBox.MaxLength = 10
        Me.OwnerZipCodeTextBox.Name = "OwnerZipCodeTextBox"
        Me.OwnerZipCodeTextBox.Size = New System.Drawing.Size(88, 20)
        Me.OwnerZipCodeTextBox.TabIndex = 9
        '
        'SellerAddress1TextBox
        '
        Me.LockStateManager.SetFormStateOptions(Me.SellerAddress1TextBox, True)
        Me.SellerAddress1TextBox.Location = New System.Drawing.Point(621, 113)
        Me.SellerAddress1TextBox.MaxLength = 40
        Me.SellerAddress1TextBox.Name = "SellerAddress1TextBox"
        Me.SellerAddress1TextBox.Size = New System.Drawing.Size(294, 20)
        Me.SellerAddress1TextBox.TabIndex = 19
        '
        'SellerAddress2TextBox
        '
        Me.LockStateManager.SetFormStateOptions(Me.SellerAddress2TextBox, True)
        Me.SellerAddress2TextBox.Location = New System.Drawing.Point(621, 156)
        Me.SellerAddress2TextBox.MaxLength = 40
        Me.SellerAddress2TextBox.Name = "SellerAddress2TextBox"
        Me.SellerAddress2TextBox.Size = New System.Drawing.Size(294, 20)
        Me.SellerAddress2TextBox.TabIndex = 21
        '
        'SellerCityTextBox
        '
        Me.LockStateManager.SetFormStateOptions(Me.SellerCityTextBox, True)
        Me.SellerCityTextBox.Location = New System.Drawing.Point(621, 199)
        Me.SellerCityTextBox.MaxLength = 20
        Me.SellerCityTextBox.Name = "SellerCityTextBox"
        Me.SellerCityTextBox.Size = New System.Drawing.Size(151, 20)
        Me.SellerCityTextBox.TabIndex = 25
        '
        'SellerStateTextBox
        '
        Me.LockStateManager.SetFormStateOptions(Me.SellerStateTextBox, True)
        Me.SellerStateTextBox.Location = New System.Drawing.Point(778, 199)
        Me.SellerStateTextBox.MaxLength = 2
        Me.SellerStateTextBox.Name = "SellerStateTextBox"
        Me.SellerStateTextBox.Size = New System.Drawing.Size(43, 20)
        Me.SellerStateTextBox.TabIndex = 27
        '
        'SellerZipCodeTextBox
        '
        Me.LockStateManager.SetFormStateOptions(Me.SellerZipCodeTextBox, True)
        Me.SellerZipCodeTextBox.Location = New System.Drawing.Point(827, 199)
        Me.SellerZipCodeTextBox.MaxLength = 10
        Me.SellerZipCodeTextBox.Name = "SellerZipCodeTextBox"
        Me.SellerZipCodeTextBox.Size = New System.Drawing.Size(88, 20)
        Me.SellerZipCodeTextBox.TabIndex = 23
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 283)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(939, 259)
        Me.TabControl1.TabIndex = 54
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Seller2TextBox)
        Me.TabPage1.Controls.Add(Me.SellerComboBox)
        Me.TabPage1.Controls.Add(Me.CheckBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.OwnerTextBox)
        Me.TabPage1.Controls.Add(Me.Owner2TextBox)
        Me.TabPage1.Controls.Add(Me.OwnerAddress1TextBox)
        Me.TabPage1.Controls.Add(Me.OwnerAddress2TextBox)
        Me.TabPage1.Controls.Add(Me.OwnerCityTextBox)
        Me.TabPage1.Controls.Add(Me.OwnerStateTextBox)
        Me.TabPage1.Controls.Add(Me.OwnerZipCodeTextBox)
        Me.TabPage1.Controls.Add(Me.SellerAddress1TextBox)
        Me.TabPage1.Controls.Add(Me.SellerAddress2TextBox)
        Me.TabPage1.Controls.Add(Me.SellerCityTextBox)
        Me.TabPage1.Controls.Add(Me.SellerStateTextBox)
        Me.TabPage1.Controls.Add(Me.SellerZipCodeTextBox)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(931, 233)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Owner && Seller"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Seller2TextBox
        '
        Me.LockStateManager.SetFormStateOptions(Me.Seller2TextBox, True)
        Me.Seller2TextBox.Location = New System.Drawing.Point(621, 70)
        Me.Seller2TextBox.MaxLength = 40
        Me.Seller2TextBox.Name = "Seller2TextBox"
        Me.Seller2TextBox.Size = New System.Drawing.Size(294, 20)
        Me.Seller2TextBox.TabIndex = 18
        '
        'SellerComboBox
        '
        Me.SellerComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.SellerComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.SellerComboBox.FormattingEnabled = True
        Me.LockStateManager.SetFormStateOptions(Me.SellerComboBox, True)
        Me.SellerComboBox.Location = New System.Drawing.Point(621, 26)
        Me.SellerComboBox.MaxLength = 40
        Me.SellerComboBox.Name = "SellerComboBox"
        Me.SellerComboBox.Size = New System.Drawing.Size(294, 21)
        Me.SellerComboBox.TabIndex = 17
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.TitleBinding, "JTWROS", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.CheckBox3, True)
        Me.CheckBox3.Location = New System.Drawing.Point(337, 50)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(72, 17)
        Me.CheckBox3.TabIndex = 14
        Me.CheckBox3.Text = "JTWROS"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TrustLine4TextBox)
        Me.GroupBox3.Controls.Add(Me.TrustLine3TextBox)
        Me.GroupBox3.Controls.Add(Me.TrustLine2TextBox)
        Me.GroupBox3.Controls.Add(Me.TrustLine1TextBox)
        Me.GroupBox3.Location = New System.Drawing.Point(325, 81)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(282, 138)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Trust Info"
        '
        'TrustLine4TextBox
        '
        Me.TrustLine4TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "Trust4", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.TrustLine4TextBox, True)
        Me.TrustLine4TextBox.Location = New System.Drawing.Point(14, 105)
        Me.TrustLine4TextBox.MaxLength = 30
        Me.TrustLine4TextBox.Name = "TrustLine4TextBox"
        Me.TrustLine4TextBox.Size = New System.Drawing.Size(254, 20)
        Me.TrustLine4TextBox.TabIndex = 3
        '
        'TrustLine3TextBox
        '
        Me.TrustLine3TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "Trust3", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.TrustLine3TextBox, True)
        Me.TrustLine3TextBox.Location = New System.Drawing.Point(14, 79)
        Me.TrustLine3TextBox.MaxLength = 30
        Me.TrustLine3TextBox.Name = "TrustLine3TextBox"
        Me.TrustLine3TextBox.Size = New System.Drawing.Size(254, 20)
        Me.TrustLine3TextBox.TabIndex = 2
        '
        'TrustLine2TextBox
        '
        Me.TrustLine2TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "Trust2", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.TrustLine2TextBox, True)
        Me.TrustLine2TextBox.Location = New System.Drawing.Point(14, 53)
        Me.TrustLine2TextBox.MaxLength = 30
        Me.TrustLine2TextBox.Name = "TrustLine2TextBox"
        Me.TrustLine2TextBox.Size = New System.Drawing.Size(254, 20)
        Me.TrustLine2TextBox.TabIndex = 1
        '
        'TrustLine1TextBox
        '
        Me.TrustLine1TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "Trust1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.TrustLine1TextBox, True)
        Me.TrustLine1TextBox.Location = New System.Drawing.Point(14, 27)
        Me.TrustLine1TextBox.MaxLength = 30
        Me.TrustLine1TextBox.Name = "TrustLine1TextBox"
        Me.TrustLine1TextBox.Size = New System.Drawing.Size(254, 20)
        Me.TrustLine1TextBox.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(14, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Owner:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(14, 54)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Owner 2:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(14, 97)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Address 1:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(14, 140)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(57, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Address 2:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(14, 183)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(27, 13)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "City:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(171, 183)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 13)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "State:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(220, 183)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(25, 13)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Zip:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(618, 11)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(36, 13)
        Me.Label23.TabIndex = 16
        Me.Label23.Text = "Seller:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(618, 97)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(57, 13)
        Me.Label21.TabIndex = 100
        Me.Label21.Text = "Address 1:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(618, 140)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(57, 13)
        Me.Label20.TabIndex = 20
        Me.Label20.Text = "Address 2:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(618, 183)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(27, 13)
        Me.Label19.TabIndex = 24
        Me.Label19.Text = "City:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(775, 183)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 13)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "State:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(824, 183)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(25, 13)
        Me.Label17.TabIndex = 22
        Me.Label17.Text = "Zip:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(618, 54)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(45, 13)
        Me.Label35.TabIndex = 29
        Me.Label35.Text = "Seller 2:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage2.Controls.Add(Me.LienRepeater)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(931, 233)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Liens"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.CreateNewLienButton, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.AddLienButton, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(601, 201)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(324, 29)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'CreateNewLienButton
        '
        Me.CreateNewLienButton.AutoSize = True
        Me.CreateNewLienButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.LockStateManager.SetFormStateOptions(Me.CreateNewLienButton, True)
        Me.CreateNewLienButton.Image = CType(resources.GetObject("CreateNewLienButton.Image"), System.Drawing.Image)
        Me.CreateNewLienButton.Location = New System.Drawing.Point(137, 3)
        Me.CreateNewLienButton.Name = "CreateNewLienButton"
        Me.CreateNewLienButton.Size = New System.Drawing.Size(112, 23)
        Me.CreateNewLienButton.TabIndex = 2
        Me.CreateNewLienButton.Text = "&Create New Lien"
        Me.CreateNewLienButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CreateNewLienButton.UseVisualStyleBackColor = True
        Me.CreateNewLienButton.Visible = False
        '
        'AddLienButton
        '
        Me.AddLienButton.AutoSize = True
        Me.AddLienButton.Dock = System.Windows.Forms.DockStyle.Top
        Me.LockStateManager.SetFormStateOptions(Me.AddLienButton, True)
        Me.AddLienButton.Image = CType(resources.GetObject("AddLienButton.Image"), System.Drawing.Image)
        Me.AddLienButton.Location = New System.Drawing.Point(255, 3)
        Me.AddLienButton.Name = "AddLienButton"
        Me.AddLienButton.Size = New System.Drawing.Size(66, 23)
        Me.AddLienButton.TabIndex = 1
        Me.AddLienButton.Text = "&Add"
        Me.AddLienButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.AddLienButton.UseVisualStyleBackColor = True
        '
        'LienRepeater
        '
        Me.LienRepeater.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LienRepeater.BackColor = System.Drawing.Color.White
        Me.LienRepeater.DataSource = Me.LiensBinding
        '
        '
        '
        Me.LienRepeater.ItemTemplate.BackColor = System.Drawing.SystemColors.Control
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.ViewTermDocumentLinkLabel)
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.ExpirationDateLabel)
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.CreateNewLienCheckBox)
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.NumberOfTitlesTextBox)
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.Label9)
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.LienLine4)
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.LienPagesTextBox)
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.Label31)
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.LienHolderComboBox)
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.LienHolderLabel)
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.LoanAmount)
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.Label4)
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.LienReleasedDateText)
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.LienNotesTextBox)
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.LienCommentLabel)
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.ReleasedCheckBox)
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.LienLine3)
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.LienLine2)
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.LienLine1)
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.RecreateLienLabel)
        Me.LienRepeater.ItemTemplate.Controls.Add(Me.ViewLienDocumentLinkLabel)
        Me.LienRepeater.ItemTemplate.Enabled = False
        Me.LienRepeater.ItemTemplate.Size = New System.Drawing.Size(911, 132)
        Me.LienRepeater.Location = New System.Drawing.Point(6, 6)
        Me.LienRepeater.Name = "LienRepeater"
        Me.LienRepeater.Size = New System.Drawing.Size(919, 193)
        Me.LienRepeater.TabIndex = 0
        '
        'ViewTermDocumentLinkLabel
        '
        Me.ViewTermDocumentLinkLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ViewTermDocumentLinkLabel.AutoSize = True
        Me.ViewTermDocumentLinkLabel.DataBindings.Add(New System.Windows.Forms.Binding("Tag", Me.LiensBinding, "TermDocID", True))
        Me.ViewTermDocumentLinkLabel.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.LiensBinding, "HasTermDoc", True))
        Me.ViewTermDocumentLinkLabel.Location = New System.Drawing.Point(675, 27)
        Me.ViewTermDocumentLinkLabel.Name = "ViewTermDocumentLinkLabel"
        Me.ViewTermDocumentLinkLabel.Size = New System.Drawing.Size(103, 13)
        Me.ViewTermDocumentLinkLabel.TabIndex = 59
        Me.ViewTermDocumentLinkLabel.TabStop = True
        Me.ViewTermDocumentLinkLabel.Text = "View term document"
        '
        'ExpirationDateLabel
        '
        Me.ExpirationDateLabel.AutoSize = True
        Me.ExpirationDateLabel.Enabled = False
        Me.ExpirationDateLabel.Location = New System.Drawing.Point(750, 46)
        Me.ExpirationDateLabel.Name = "ExpirationDateLabel"
        Me.ExpirationDateLabel.Size = New System.Drawing.Size(44, 13)
        Me.ExpirationDateLabel.TabIndex = 58
        Me.ExpirationDateLabel.Text = "Expires:"
        '
        'CreateNewLienCheckBox
        '
        Me.CreateNewLienCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CreateNewLienCheckBox.AutoSize = True
        Me.CreateNewLienCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.LiensBinding, "RecreateDocument", True))
        Me.CreateNewLienCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.LiensBinding, "CopiedLien", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged, "False"))
        Me.CreateNewLienCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateNewLienCheckBox.Location = New System.Drawing.Point(678, 64)
        Me.CreateNewLienCheckBox.Name = "CreateNewLienCheckBox"
        Me.CreateNewLienCheckBox.Size = New System.Drawing.Size(100, 17)
        Me.CreateNewLienCheckBox.TabIndex = 10
        Me.CreateNewLienCheckBox.Text = "New Document"
        Me.CreateNewLienCheckBox.UseVisualStyleBackColor = True
        Me.CreateNewLienCheckBox.Visible = False
        '
        'NumberOfTitlesTextBox
        '
        Me.NumberOfTitlesTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.LiensBinding, "NumberOfTitles", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.EditStateManager.SetFormStateOptions(Me.NumberOfTitlesTextBox, True)
        Me.NumberOfTitlesTextBox.Location = New System.Drawing.Point(15, 100)
        Me.NumberOfTitlesTextBox.Name = "NumberOfTitlesTextBox"
        Me.NumberOfTitlesTextBox.Size = New System.Drawing.Size(181, 20)
        Me.NumberOfTitlesTextBox.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 84)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "# of Titles:"
        '
        'LienLine4
        '
        Me.LienLine4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.LiensBinding, "Line4", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LienLine4.Location = New System.Drawing.Point(214, 100)
        Me.LienLine4.MaxLength = 46
        Me.LienLine4.Name = "LienLine4"
        Me.LienLine4.Size = New System.Drawing.Size(216, 20)
        Me.LienLine4.TabIndex = 8
        '
        'LienPagesTextBox
        '
        Me.LienPagesTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.LiensBinding, "Pages", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.EditStateManager.SetFormStateOptions(Me.LienPagesTextBox, True)
        Me.LienPagesTextBox.Location = New System.Drawing.Point(133, 24)
        Me.LienPagesTextBox.Name = "LienPagesTextBox"
        Me.LienPagesTextBox.Size = New System.Drawing.Size(63, 20)
        Me.LienPagesTextBox.TabIndex = 2
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(130, 8)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(40, 13)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "Pages:"
        '
        'LienHolderComboBox
        '
        Me.LienHolderComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.LienHolderComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.LienHolderComboBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.LiensBinding, "LienHolder", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LienHolderComboBox.FormattingEnabled = True
        Me.LockStateManager.SetFormStateOptions(Me.LienHolderComboBox, True)
        Me.LienHolderComboBox.Location = New System.Drawing.Point(15, 62)
        Me.LienHolderComboBox.Name = "LienHolderComboBox"
        Me.LienHolderComboBox.Size = New System.Drawing.Size(181, 21)
        Me.LienHolderComboBox.TabIndex = 3
        '
        'LienHolderLabel
        '
        Me.LienHolderLabel.AutoSize = True
        Me.LienHolderLabel.Location = New System.Drawing.Point(12, 46)
        Me.LienHolderLabel.Name = "LienHolderLabel"
        Me.LienHolderLabel.Size = New System.Drawing.Size(64, 13)
        Me.LienHolderLabel.TabIndex = 4
        Me.LienHolderLabel.Text = "Lien Holder:"
        '
        'LoanAmount
        '
        Me.LoanAmount.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.LiensBinding, "Amount", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged, Nothing, "C2"))
        Me.EditStateManager.SetFormStateOptions(Me.LoanAmount, True)
        Me.LoanAmount.Location = New System.Drawing.Point(15, 24)
        Me.LoanAmount.Name = "LoanAmount"
        Me.LoanAmount.Size = New System.Drawing.Size(112, 20)
        Me.LoanAmount.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Loan Amount:"
        '
        'LienReleasedDateText
        '
        Me.LienReleasedDateText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LienReleasedDateText.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.LiensBinding, "ReleaseDateTime", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged, Nothing, "d") With {.FormattingEnabled = True})
        Me.LienReleasedDateText.Location = New System.Drawing.Point(-537, 100)
        Me.LienReleasedDateText.Name = "LienReleasedDateText"
        Me.LienReleasedDateText.Size = New System.Drawing.Size(115, 20)
        Me.LienReleasedDateText.TabIndex = 12
        '
        'LienNotesTextBox
        '
        Me.LienNotesTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LienNotesTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.LiensBinding, "Notes", True))
        Me.LienNotesTextBox.Location = New System.Drawing.Point(447, 24)
        Me.LienNotesTextBox.MaxLength = 80
        Me.LienNotesTextBox.Multiline = True
        Me.LienNotesTextBox.Name = "LienNotesTextBox"
        Me.LienNotesTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LienNotesTextBox.Size = New System.Drawing.Size(0, 96)
        Me.LienNotesTextBox.TabIndex = 9
        '
        'LienCommentLabel
        '
        Me.LienCommentLabel.AutoSize = True
        Me.LienCommentLabel.Location = New System.Drawing.Point(444, 8)
        Me.LienCommentLabel.Name = "LienCommentLabel"
        Me.LienCommentLabel.Size = New System.Drawing.Size(59, 13)
        Me.LienCommentLabel.TabIndex = 9
        Me.LienCommentLabel.Text = "Comments:"
        '
        'ReleasedCheckBox
        '
        Me.ReleasedCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReleasedCheckBox.AutoSize = True
        Me.ReleasedCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.LiensBinding, "Released", True))
        Me.ReleasedCheckBox.Location = New System.Drawing.Point(678, 83)
        Me.ReleasedCheckBox.Name = "ReleasedCheckBox"
        Me.ReleasedCheckBox.Size = New System.Drawing.Size(71, 17)
        Me.ReleasedCheckBox.TabIndex = 11
        Me.ReleasedCheckBox.Text = "Released"
        Me.ReleasedCheckBox.UseVisualStyleBackColor = True
        '
        'LienLine3
        '
        Me.LienLine3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.LiensBinding, "Line3", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LienLine3.Location = New System.Drawing.Point(214, 74)
        Me.LienLine3.MaxLength = 46
        Me.LienLine3.Name = "LienLine3"
        Me.LienLine3.Size = New System.Drawing.Size(216, 20)
        Me.LienLine3.TabIndex = 7
        '
        'LienLine2
        '
        Me.LienLine2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.LiensBinding, "Line2", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LienLine2.Location = New System.Drawing.Point(214, 49)
        Me.LienLine2.MaxLength = 46
        Me.LienLine2.Name = "LienLine2"
        Me.LienLine2.Size = New System.Drawing.Size(216, 20)
        Me.LienLine2.TabIndex = 6
        '
        'RecreateLienLabel
        '
        Me.RecreateLienLabel.AutoSize = True
        Me.RecreateLienLabel.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.LiensBinding, "RecreateDocument", True, System.Windows.Forms.DataSourceUpdateMode.Never))
        Me.RecreateLienLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecreateLienLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RecreateLienLabel.Location = New System.Drawing.Point(750, 8)
        Me.RecreateLienLabel.Name = "RecreateLienLabel"
        Me.RecreateLienLabel.Size = New System.Drawing.Size(99, 13)
        Me.RecreateLienLabel.TabIndex = 57
        Me.RecreateLienLabel.Text = "View lien document"
        Me.RecreateLienLabel.Visible = False
        '
        'ViewLienDocumentLinkLabel
        '
        Me.ViewLienDocumentLinkLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ViewLienDocumentLinkLabel.AutoSize = True
        Me.ViewLienDocumentLinkLabel.DataBindings.Add(New System.Windows.Forms.Binding("Tag", Me.LiensBinding, "DocID", True))
        Me.ViewLienDocumentLinkLabel.Location = New System.Drawing.Point(675, 8)
        Me.ViewLienDocumentLinkLabel.Name = "ViewLienDocumentLinkLabel"
        Me.ViewLienDocumentLinkLabel.Size = New System.Drawing.Size(99, 13)
        Me.ViewLienDocumentLinkLabel.TabIndex = 54
        Me.ViewLienDocumentLinkLabel.TabStop = True
        Me.ViewLienDocumentLinkLabel.Text = "View lien document"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ReturnSameAsComboBox)
        Me.TabPage3.Controls.Add(Me.ReturnedDatePicker)
        Me.TabPage3.Controls.Add(Me.CopyToReturnCheckBox)
        Me.TabPage3.Controls.Add(Me.ReturnToComboBox)
        Me.TabPage3.Controls.Add(Me.ReturnMethodGroupBox)
        Me.TabPage3.Controls.Add(Me.ReturnToPhoneNumberTextBox)
        Me.TabPage3.Controls.Add(Me.Label44)
        Me.TabPage3.Controls.Add(Me.Label43)
        Me.TabPage3.Controls.Add(Me.ReturnToAddress1TextBox)
        Me.TabPage3.Controls.Add(Me.ReturnToAddress2TextBox)
        Me.TabPage3.Controls.Add(Me.ReturnToAddress3TextBox)
        Me.TabPage3.Controls.Add(Me.ReturnToCityTextBox)
        Me.TabPage3.Controls.Add(Me.ReturnToStateTextBox)
        Me.TabPage3.Controls.Add(Me.ReturnToZipCodeTextBox)
        Me.TabPage3.Controls.Add(Me.Label36)
        Me.TabPage3.Controls.Add(Me.Label37)
        Me.TabPage3.Controls.Add(Me.Label38)
        Me.TabPage3.Controls.Add(Me.Label39)
        Me.TabPage3.Controls.Add(Me.Label40)
        Me.TabPage3.Controls.Add(Me.Label41)
        Me.TabPage3.Controls.Add(Me.Label42)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(931, 237)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Return To"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ReturnSameAsComboBox
        '
        Me.ReturnSameAsComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ReturnSameAsComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ReturnSameAsComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReturnSameAsComboBox.DropDownWidth = 200
        Me.ReturnSameAsComboBox.FormattingEnabled = True
        Me.LockStateManager.SetFormStateOptions(Me.ReturnSameAsComboBox, True)
        Me.ReturnSameAsComboBox.Items.AddRange(New Object() {"Owner", "First lien holder"})
        Me.ReturnSameAsComboBox.Location = New System.Drawing.Point(422, 9)
        Me.ReturnSameAsComboBox.MaxLength = 40
        Me.ReturnSameAsComboBox.Name = "ReturnSameAsComboBox"
        Me.ReturnSameAsComboBox.Size = New System.Drawing.Size(105, 21)
        Me.ReturnSameAsComboBox.TabIndex = 10
        '
        'ReturnedDatePicker
        '
        Me.ReturnedDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ReturnedDatePicker.Date = Nothing
        Me.ReturnedDatePicker.DefaultDate = Nothing
        Me.ReturnedDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LockStateManager.SetFormStateOptions(Me.ReturnedDatePicker, True)
        Me.ReturnedDatePicker.Location = New System.Drawing.Point(356, 59)
        Me.ReturnedDatePicker.Name = "ReturnedDatePicker"
        Me.ReturnedDatePicker.Size = New System.Drawing.Size(144, 20)
        Me.ReturnedDatePicker.TabIndex = 11
        '
        'CopyToReturnCheckBox
        '
        Me.CopyToReturnCheckBox.AutoSize = True
        Me.LockStateManager.SetFormStateOptions(Me.CopyToReturnCheckBox, True)
        Me.CopyToReturnCheckBox.Location = New System.Drawing.Point(357, 11)
        Me.CopyToReturnCheckBox.Name = "CopyToReturnCheckBox"
        Me.CopyToReturnCheckBox.Size = New System.Drawing.Size(70, 17)
        Me.CopyToReturnCheckBox.TabIndex = 9
        Me.CopyToReturnCheckBox.Text = "Same as "
        Me.CopyToReturnCheckBox.UseVisualStyleBackColor = True
        '
        'ReturnToComboBox
        '
        Me.ReturnToComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ReturnToComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ReturnToComboBox.FormattingEnabled = True
        Me.LockStateManager.SetFormStateOptions(Me.ReturnToComboBox, True)
        Me.ReturnToComboBox.Location = New System.Drawing.Point(17, 27)
        Me.ReturnToComboBox.MaxLength = 40
        Me.ReturnToComboBox.Name = "ReturnToComboBox"
        Me.ReturnToComboBox.Size = New System.Drawing.Size(316, 21)
        Me.ReturnToComboBox.TabIndex = 1
        '
        'ReturnMethodGroupBox
        '
        Me.ReturnMethodGroupBox.Controls.Add(Me.ReturnToMailedRadioButton)
        Me.ReturnMethodGroupBox.Controls.Add(Me.ReturnToInPersonRadioButton)
        Me.ReturnMethodGroupBox.Location = New System.Drawing.Point(357, 88)
        Me.ReturnMethodGroupBox.Name = "ReturnMethodGroupBox"
        Me.ReturnMethodGroupBox.Size = New System.Drawing.Size(173, 77)
        Me.ReturnMethodGroupBox.TabIndex = 12
        Me.ReturnMethodGroupBox.TabStop = False
        Me.ReturnMethodGroupBox.Text = "Returned"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(354, 183)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(81, 13)
        Me.Label44.TabIndex = 16
        Me.Label44.Text = "Phone Number:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(354, 43)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(80, 13)
        Me.Label43.TabIndex = 14
        Me.Label43.Text = "Returned Date:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(14, 11)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(38, 13)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "Name:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(14, 54)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(57, 13)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "Address 1:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(14, 97)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(57, 13)
        Me.Label38.TabIndex = 4
        Me.Label38.Text = "Address 2:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(14, 140)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(57, 13)
        Me.Label39.TabIndex = 6
        Me.Label39.Text = "Address 3:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(14, 183)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(27, 13)
        Me.Label40.TabIndex = 10
        Me.Label40.Text = "City:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(193, 183)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(35, 13)
        Me.Label41.TabIndex = 12
        Me.Label41.Text = "State:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(242, 183)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(25, 13)
        Me.Label42.TabIndex = 8
        Me.Label42.Text = "Zip:"
        '
        'NotesPanel
        '
        Me.NotesPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NotesPanel.Controls.Add(Me.CommentsTextBox)
        Me.NotesPanel.Controls.Add(Me.Label48)
        Me.NotesPanel.Controls.Add(Me.TextBox43)
        Me.NotesPanel.Controls.Add(Me.TextBox44)
        Me.NotesPanel.Controls.Add(Me.TextBox20)
        Me.NotesPanel.Controls.Add(Me.Label49)
        Me.NotesPanel.Location = New System.Drawing.Point(679, 10)
        Me.NotesPanel.Name = "NotesPanel"
        Me.NotesPanel.Size = New System.Drawing.Size(272, 214)
        Me.NotesPanel.TabIndex = 49
        '
        'CommentsTextBox
        '
        Me.CommentsTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CommentsTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "GUIComments", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.CommentsTextBox, True)
        Me.CommentsTextBox.Location = New System.Drawing.Point(8, 15)
        Me.CommentsTextBox.Multiline = True
        Me.CommentsTextBox.Name = "CommentsTextBox"
        Me.CommentsTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.CommentsTextBox.Size = New System.Drawing.Size(258, 83)
        Me.CommentsTextBox.TabIndex = 1
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(6, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(142, 13)
        Me.Label48.TabIndex = 0
        Me.Label48.Text = "Comments - Office Use Only:"
        '
        'TextBox43
        '
        Me.TextBox43.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox43.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "Notes1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.TextBox43, True)
        Me.TextBox43.Location = New System.Drawing.Point(8, 126)
        Me.TextBox43.MaxLength = 35
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.Size = New System.Drawing.Size(258, 20)
        Me.TextBox43.TabIndex = 3
        '
        'TextBox44
        '
        Me.TextBox44.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox44.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "Notes2", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.TextBox44, True)
        Me.TextBox44.Location = New System.Drawing.Point(8, 152)
        Me.TextBox44.MaxLength = 35
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.Size = New System.Drawing.Size(258, 20)
        Me.TextBox44.TabIndex = 4
        '
        'TextBox20
        '
        Me.TextBox20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox20.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "Notes3", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.TextBox20, True)
        Me.TextBox20.Location = New System.Drawing.Point(8, 178)
        Me.TextBox20.MaxLength = 35
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(258, 20)
        Me.TextBox20.TabIndex = 5
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(6, 110)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(38, 13)
        Me.Label49.TabIndex = 2
        Me.Label49.Text = "Notes:"
        '
        'ModelCombo
        '
        Me.ModelCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ModelCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ModelCombo.FormattingEnabled = True
        Me.LockStateManager.SetFormStateOptions(Me.ModelCombo, True)
        Me.ModelCombo.Location = New System.Drawing.Point(353, 198)
        Me.ModelCombo.MaxLength = 60
        Me.ModelCombo.Name = "ModelCombo"
        Me.ModelCombo.Size = New System.Drawing.Size(190, 21)
        Me.ModelCombo.TabIndex = 41
        '
        'OdometerFlagCombo
        '
        Me.OdometerFlagCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.OdometerFlagCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.OdometerFlagCombo.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.TitleBinding, "OdometerFlag", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.OdometerFlagCombo.DropDownWidth = 150
        Me.OdometerFlagCombo.FormattingEnabled = True
        Me.LockStateManager.SetFormStateOptions(Me.OdometerFlagCombo, True)
        Me.OdometerFlagCombo.Location = New System.Drawing.Point(269, 199)
        Me.OdometerFlagCombo.MaxLength = 2
        Me.OdometerFlagCombo.Name = "OdometerFlagCombo"
        Me.OdometerFlagCombo.Size = New System.Drawing.Size(78, 21)
        Me.OdometerFlagCombo.TabIndex = 39
        '
        'PriorStateCombo
        '
        Me.PriorStateCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.PriorStateCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PriorStateCombo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "State", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.PriorStateCombo.FormattingEnabled = True
        Me.LockStateManager.SetFormStateOptions(Me.PriorStateCombo, True)
        Me.PriorStateCombo.Location = New System.Drawing.Point(353, 155)
        Me.PriorStateCombo.MaxLength = 2
        Me.PriorStateCombo.Name = "PriorStateCombo"
        Me.PriorStateCombo.Size = New System.Drawing.Size(72, 21)
        Me.PriorStateCombo.TabIndex = 31
        '
        'OdometerText
        '
        Me.OdometerText.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "OdometerRead", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.OdometerText, True)
        Me.OdometerText.Location = New System.Drawing.Point(141, 200)
        Me.OdometerText.MaxLength = 8
        Me.OdometerText.Name = "OdometerText"
        Me.OdometerText.Size = New System.Drawing.Size(123, 20)
        Me.OdometerText.TabIndex = 37
        '
        'PriorTitleNumberTextBox
        '
        Me.PriorTitleNumberTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "PriorTitleNumber", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.PriorTitleNumberTextBox, True)
        Me.PriorTitleNumberTextBox.Location = New System.Drawing.Point(431, 157)
        Me.PriorTitleNumberTextBox.MaxLength = 20
        Me.PriorTitleNumberTextBox.Name = "PriorTitleNumberTextBox"
        Me.PriorTitleNumberTextBox.Size = New System.Drawing.Size(112, 20)
        Me.PriorTitleNumberTextBox.TabIndex = 33
        '
        'VINText
        '
        Me.VINText.BackColor = System.Drawing.SystemColors.Window
        Me.VINText.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "VIN", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.VINText, True)
        Me.VINText.Location = New System.Drawing.Point(353, 112)
        Me.VINText.MaxLength = 25
        Me.VINText.Name = "VINText"
        Me.VINText.Size = New System.Drawing.Size(190, 20)
        Me.VINText.TabIndex = 25
        '
        'ComboBox7
        '
        Me.ComboBox7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ComboBox7.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox7.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "Country", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ComboBox7.DropDownWidth = 150
        Me.ComboBox7.FormattingEnabled = True
        Me.LockStateManager.SetFormStateOptions(Me.ComboBox7, True)
        Me.ComboBox7.Items.AddRange(New Object() {"USA", "Canada", "Europe"})
        Me.ComboBox7.Location = New System.Drawing.Point(232, 155)
        Me.ComboBox7.MaxLength = 8
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(115, 21)
        Me.ComboBox7.TabIndex = 29
        '
        'SecondaryColorCombo
        '
        Me.SecondaryColorCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.SecondaryColorCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.SecondaryColorCombo.DropDownWidth = 150
        Me.SecondaryColorCombo.FormattingEnabled = True
        Me.LockStateManager.SetFormStateOptions(Me.SecondaryColorCombo, True)
        Me.SecondaryColorCombo.Location = New System.Drawing.Point(431, 69)
        Me.SecondaryColorCombo.MaxLength = 40
        Me.SecondaryColorCombo.Name = "SecondaryColorCombo"
        Me.SecondaryColorCombo.Size = New System.Drawing.Size(113, 21)
        Me.SecondaryColorCombo.TabIndex = 15
        '
        'PrimaryColorCombo
        '
        Me.PrimaryColorCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.PrimaryColorCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PrimaryColorCombo.DropDownWidth = 150
        Me.PrimaryColorCombo.FormattingEnabled = True
        Me.LockStateManager.SetFormStateOptions(Me.PrimaryColorCombo, True)
        Me.PrimaryColorCombo.Location = New System.Drawing.Point(431, 26)
        Me.PrimaryColorCombo.MaxLength = 40
        Me.PrimaryColorCombo.Name = "PrimaryColorCombo"
        Me.PrimaryColorCombo.Size = New System.Drawing.Size(113, 21)
        Me.PrimaryColorCombo.TabIndex = 7
        '
        'WeightText
        '
        Me.WeightText.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "Weight", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.WeightText, True)
        Me.WeightText.Location = New System.Drawing.Point(312, 69)
        Me.WeightText.MaxLength = 6
        Me.WeightText.Name = "WeightText"
        Me.WeightText.Size = New System.Drawing.Size(113, 20)
        Me.WeightText.TabIndex = 13
        '
        'TextBox18
        '
        Me.TextBox18.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "SalesTaxNumber", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.TextBox18, True)
        Me.TextBox18.Location = New System.Drawing.Point(174, 69)
        Me.TextBox18.MaxLength = 10
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(132, 20)
        Me.TextBox18.TabIndex = 11
        '
        'BodyTypeCombo
        '
        Me.BodyTypeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.BodyTypeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.BodyTypeCombo.DropDownWidth = 200
        Me.BodyTypeCombo.FormattingEnabled = True
        Me.LockStateManager.SetFormStateOptions(Me.BodyTypeCombo, True)
        Me.BodyTypeCombo.Location = New System.Drawing.Point(12, 156)
        Me.BodyTypeCombo.MaxLength = 40
        Me.BodyTypeCombo.Name = "BodyTypeCombo"
        Me.BodyTypeCombo.Size = New System.Drawing.Size(122, 21)
        Me.BodyTypeCombo.TabIndex = 25
        '
        'YearText
        '
        Me.YearText.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "Year", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.YearText, True)
        Me.YearText.Location = New System.Drawing.Point(269, 112)
        Me.YearText.MaxLength = 4
        Me.YearText.Name = "YearText"
        Me.YearText.Size = New System.Drawing.Size(78, 20)
        Me.YearText.TabIndex = 21
        '
        'SecondaryMakeCombo
        '
        Me.SecondaryMakeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.SecondaryMakeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.SecondaryMakeCombo.DropDownWidth = 200
        Me.SecondaryMakeCombo.FormattingEnabled = True
        Me.LockStateManager.SetFormStateOptions(Me.SecondaryMakeCombo, True)
        Me.SecondaryMakeCombo.Location = New System.Drawing.Point(141, 112)
        Me.SecondaryMakeCombo.MaxLength = 40
        Me.SecondaryMakeCombo.Name = "SecondaryMakeCombo"
        Me.SecondaryMakeCombo.Size = New System.Drawing.Size(123, 21)
        Me.SecondaryMakeCombo.TabIndex = 19
        '
        'MakeCombo
        '
        Me.MakeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.MakeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MakeCombo.DropDownWidth = 200
        Me.MakeCombo.FormattingEnabled = True
        Me.LockStateManager.SetFormStateOptions(Me.MakeCombo, True)
        Me.MakeCombo.Location = New System.Drawing.Point(12, 112)
        Me.MakeCombo.MaxLength = 40
        Me.MakeCombo.Name = "MakeCombo"
        Me.MakeCombo.Size = New System.Drawing.Size(122, 21)
        Me.MakeCombo.TabIndex = 17
        '
        'IssueTimeTextBox
        '
        Me.IssueTimeTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "IssueDate", True, System.Windows.Forms.DataSourceUpdateMode.Never, Nothing, "t") With {.FormattingEnabled = True})
        Me.LockStateManager.SetFormStateOptions(Me.IssueTimeTextBox, True)
        Me.IssueTimeTextBox.Location = New System.Drawing.Point(312, 26)
        Me.IssueTimeTextBox.Name = "IssueTimeTextBox"
        Me.IssueTimeTextBox.Size = New System.Drawing.Size(113, 20)
        Me.IssueTimeTextBox.TabIndex = 5
        '
        'FactoryPriceText
        '
        Me.FactoryPriceText.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "FactoryPrice", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged, Nothing, "C2"))
        Me.LockStateManager.SetFormStateOptions(Me.FactoryPriceText, True)
        Me.FactoryPriceText.Location = New System.Drawing.Point(140, 156)
        Me.FactoryPriceText.MaxLength = 10
        Me.FactoryPriceText.Name = "FactoryPriceText"
        Me.FactoryPriceText.Size = New System.Drawing.Size(87, 20)
        Me.FactoryPriceText.TabIndex = 27
        '
        'BrandCodeCombo
        '
        Me.BrandCodeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.BrandCodeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.BrandCodeCombo.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.TitleBinding, "BrandCode", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.BrandCodeCombo.FormattingEnabled = True
        Me.LockStateManager.SetFormStateOptions(Me.BrandCodeCombo, True)
        Me.BrandCodeCombo.Location = New System.Drawing.Point(12, 243)
        Me.BrandCodeCombo.MaxLength = 20
        Me.BrandCodeCombo.Name = "BrandCodeCombo"
        Me.BrandCodeCombo.Size = New System.Drawing.Size(122, 21)
        Me.BrandCodeCombo.TabIndex = 43
        '
        'BrandedTextBox
        '
        Me.BrandedTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "Branded", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LockStateManager.SetFormStateOptions(Me.BrandedTextBox, True)
        Me.BrandedTextBox.Location = New System.Drawing.Point(141, 243)
        Me.BrandedTextBox.MaxLength = 30
        Me.BrandedTextBox.Name = "BrandedTextBox"
        Me.BrandedTextBox.Size = New System.Drawing.Size(123, 20)
        Me.BrandedTextBox.TabIndex = 45
        '
        'VinInspectionCheckBox
        '
        Me.VinInspectionCheckBox.AutoSize = True
        Me.VinInspectionCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.TitleBinding, "VinInspect", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged, "0"))
        Me.LockStateManager.SetFormStateOptions(Me.VinInspectionCheckBox, True)
        Me.VinInspectionCheckBox.Location = New System.Drawing.Point(557, 226)
        Me.VinInspectionCheckBox.Name = "VinInspectionCheckBox"
        Me.VinInspectionCheckBox.Size = New System.Drawing.Size(96, 17)
        Me.VinInspectionCheckBox.TabIndex = 50
        Me.VinInspectionCheckBox.Text = "VIN Inspection"
        Me.VinInspectionCheckBox.UseVisualStyleBackColor = True
        '
        'VesselCombo
        '
        Me.VesselCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.VesselCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.VesselCombo.FormattingEnabled = True
        Me.LockStateManager.SetFormStateOptions(Me.VesselCombo, True)
        Me.VesselCombo.Location = New System.Drawing.Point(8, 26)
        Me.VesselCombo.Name = "VesselCombo"
        Me.VesselCombo.Size = New System.Drawing.Size(119, 21)
        Me.VesselCombo.TabIndex = 1
        '
        'HullCombo
        '
        Me.HullCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.HullCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.HullCombo.FormattingEnabled = True
        Me.LockStateManager.SetFormStateOptions(Me.HullCombo, True)
        Me.HullCombo.Location = New System.Drawing.Point(8, 70)
        Me.HullCombo.Name = "HullCombo"
        Me.HullCombo.Size = New System.Drawing.Size(119, 21)
        Me.HullCombo.TabIndex = 3
        '
        'PropulsionCombo
        '
        Me.PropulsionCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.PropulsionCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PropulsionCombo.FormattingEnabled = True
        Me.LockStateManager.SetFormStateOptions(Me.PropulsionCombo, True)
        Me.PropulsionCombo.Location = New System.Drawing.Point(8, 113)
        Me.PropulsionCombo.Name = "PropulsionCombo"
        Me.PropulsionCombo.Size = New System.Drawing.Size(119, 21)
        Me.PropulsionCombo.TabIndex = 5
        '
        'EngineCombo
        '
        Me.EngineCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.EngineCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.EngineCombo.FormattingEnabled = True
        Me.LockStateManager.SetFormStateOptions(Me.EngineCombo, True)
        Me.EngineCombo.Location = New System.Drawing.Point(8, 157)
        Me.EngineCombo.Name = "EngineCombo"
        Me.EngineCombo.Size = New System.Drawing.Size(119, 21)
        Me.EngineCombo.TabIndex = 7
        '
        'NewUsedToggle
        '
        Me.NewUsedToggle.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.TitleBinding, "IsNew", True))
        Me.LockStateManager.SetFormStateOptions(Me.NewUsedToggle, True)
        Me.NewUsedToggle.Location = New System.Drawing.Point(33, 57)
        Me.NewUsedToggle.Name = "NewUsedToggle"
        Me.NewUsedToggle.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.NewUsedToggle.Properties.Appearance.ForeColor = System.Drawing.Color.White
        Me.NewUsedToggle.Properties.Appearance.Options.UseBackColor = True
        Me.NewUsedToggle.Properties.Appearance.Options.UseForeColor = True
        Me.NewUsedToggle.Properties.AutoHeight = False
        AppearanceObject1.BackColor = System.Drawing.Color.LightSkyBlue
        AppearanceObject1.Options.UseBackColor = True
        AppearanceObject2.BackColor = System.Drawing.SystemColors.Control
        AppearanceObject2.Options.UseBackColor = True
        Me.NewUsedToggle.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "New", 48, True, True, True, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), AppearanceObject1, "Click to toggle", Nothing, Nothing, False), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Used", 48, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), AppearanceObject2, "Click to toggle", Nothing, Nothing, False)})
        Me.NewUsedToggle.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.NewUsedToggle.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.NewUsedToggle.Size = New System.Drawing.Size(112, 26)
        Me.NewUsedToggle.TabIndex = 8
        '
        'NoChargeCheckbox
        '
        Me.NoChargeCheckbox.AutoSize = True
        Me.NoChargeCheckbox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.TitleBinding, "NoCharge", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.EditStateManager.SetFormStateOptions(Me.NoChargeCheckbox, True)
        Me.LockStateManager.SetFormStateOptions(Me.NoChargeCheckbox, True)
        Me.NoChargeCheckbox.Location = New System.Drawing.Point(711, 245)
        Me.NoChargeCheckbox.Name = "NoChargeCheckbox"
        Me.NoChargeCheckbox.Size = New System.Drawing.Size(77, 17)
        Me.NoChargeCheckbox.TabIndex = 51
        Me.NoChargeCheckbox.Text = "No Charge"
        Me.NoChargeCheckbox.UseVisualStyleBackColor = True
        '
        'TitleNumberTextBox
        '
        Me.TitleNumberTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "Number", True))
        Me.TitleNumberTextBox.Location = New System.Drawing.Point(12, 26)
        Me.TitleNumberTextBox.Name = "TitleNumberTextBox"
        Me.TitleNumberTextBox.ReadOnly = True
        Me.TitleNumberTextBox.Size = New System.Drawing.Size(156, 20)
        Me.TitleNumberTextBox.TabIndex = 1
        Me.TitleNumberTextBox.TabStop = False
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.Bar3})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.UnlockTool, Me.SaveTool, Me.CancelTool, Me.PrintTool, Me.PreviewTool, Me.TitleMenu, Me.PrintTitleBarButton, Me.PreviewTitleBarButton, Me.PrintTitleApplicationBarButton, Me.BarStaticItem1, Me.PreviewTitleApplicationBarButton, Me.ViewDetailsBarButton})
        Me.BarManager1.MainMenu = Me.Bar3
        Me.BarManager1.MaxItemId = 12
        Me.BarManager1.ShowFullMenus = True
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 1"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 1
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.UnlockTool, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.SaveTool, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.CancelTool, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.PrintTool, True), New DevExpress.XtraBars.LinkPersistInfo(Me.PreviewTool)})
        Me.Bar1.Text = "Custom 1"
        '
        'UnlockTool
        '
        Me.UnlockTool.Caption = "Unlock"
        Me.UnlockTool.Glyph = My.Resources.Resources.unlock
        Me.UnlockTool.Id = 0
        Me.UnlockTool.Name = "UnlockTool"
        '
        'SaveTool
        '
        Me.SaveTool.Caption = "Save"
        Me.SaveTool.Glyph = My.Resources.Resources.save
        Me.SaveTool.Id = 1
        Me.SaveTool.Name = "SaveTool"
        '
        'CancelTool
        '
        Me.CancelTool.Caption = "Cancel"
        Me.CancelTool.Glyph = My.Resources.Resources.cancelDoc
        Me.CancelTool.Id = 2
        Me.CancelTool.Name = "CancelTool"
        '
        'PrintTool
        '
        Me.PrintTool.Caption = "Print"
        Me.PrintTool.Glyph = My.Resources.Resources.print
        Me.PrintTool.Id = 3
        Me.PrintTool.Name = "PrintTool"
        '
        'PreviewTool
        '
        Me.PreviewTool.Caption = "Preview"
        Me.PreviewTool.Glyph = My.Resources.Resources.preview
        Me.PreviewTool.Id = 4
        Me.PreviewTool.Name = "PreviewTool"
        '
        'Bar3
        '
        Me.Bar3.BarName = "Custom 2"
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.TitleMenu)})
        Me.Bar3.OptionsBar.AllowRename = True
        Me.Bar3.OptionsBar.MultiLine = True
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Custom 2"
        '
        'TitleMenu
        '
        Me.TitleMenu.Caption = "&Title"
        Me.TitleMenu.Id = 5
        Me.TitleMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PrintTitleBarButton), New DevExpress.XtraBars.LinkPersistInfo(Me.PreviewTitleBarButton), New DevExpress.XtraBars.LinkPersistInfo(Me.PrintTitleApplicationBarButton, True), New DevExpress.XtraBars.LinkPersistInfo(Me.PreviewTitleApplicationBarButton), New DevExpress.XtraBars.LinkPersistInfo(Me.ViewDetailsBarButton, True)})
        Me.TitleMenu.MergeOrder = 600
        Me.TitleMenu.Name = "TitleMenu"
        '
        'PrintTitleBarButton
        '
        Me.PrintTitleBarButton.Caption = "Print Title"
        Me.PrintTitleBarButton.Glyph = My.Resources.Resources.print
        Me.PrintTitleBarButton.Id = 6
        Me.PrintTitleBarButton.Name = "PrintTitleBarButton"
        '
        'PreviewTitleBarButton
        '
        Me.PreviewTitleBarButton.Caption = "Preview Title"
        Me.PreviewTitleBarButton.Glyph = My.Resources.Resources.preview
        Me.PreviewTitleBarButton.Id = 7
        Me.PreviewTitleBarButton.Name = "PreviewTitleBarButton"
        '
        'PrintTitleApplicationBarButton
        '
        Me.PrintTitleApplicationBarButton.Caption = "Print Application"
        Me.PrintTitleApplicationBarButton.Enabled = False
        Me.PrintTitleApplicationBarButton.Glyph = My.Resources.Resources.print
        Me.PrintTitleApplicationBarButton.Id = 8
        Me.PrintTitleApplicationBarButton.Name = "PrintTitleApplicationBarButton"
        '
        'PreviewTitleApplicationBarButton
        '
        Me.PreviewTitleApplicationBarButton.Caption = "Preview Application"
        Me.PreviewTitleApplicationBarButton.Enabled = False
        Me.PreviewTitleApplicationBarButton.Glyph = My.Resources.Resources.preview
        Me.PreviewTitleApplicationBarButton.Id = 10
        Me.PreviewTitleApplicationBarButton.Name = "PreviewTitleApplicationBarButton"
        '
        'ViewDetailsBarButton
        '
        Me.ViewDetailsBarButton.Caption = "View Details"
        Me.ViewDetailsBarButton.Glyph = My.Resources.Resources.eventDetails
        Me.ViewDetailsBarButton.Id = 11
        Me.ViewDetailsBarButton.Name = "ViewDetailsBarButton"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(963, 53)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 607)
        Me.barDockControlBottom.Size = New System.Drawing.Size(963, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 53)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 554)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(963, 53)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 554)
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = "BarStaticItem1"
        Me.BarStaticItem1.Id = 9
        Me.BarStaticItem1.Name = "BarStaticItem1"
        Me.BarStaticItem1.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.VinInspectionTypeComboBox)
        Me.MainPanel.Controls.Add(Me.PurchaseDatePicker)
        Me.MainPanel.Controls.Add(Me.IssueDatePicker)
        Me.MainPanel.Controls.Add(Me.IssuedByTextBox)
        Me.MainPanel.Controls.Add(Me.Label50)
        Me.MainPanel.Controls.Add(Me.PagesText)
        Me.MainPanel.Controls.Add(Me.Label33)
        Me.MainPanel.Controls.Add(Me.NoChargeCheckbox)
        Me.MainPanel.Controls.Add(Me.NewUsedToggle)
        Me.MainPanel.Controls.Add(Me.WatercraftFieldsPanel)
        Me.MainPanel.Controls.Add(Me.StatusLabel)
        Me.MainPanel.Controls.Add(Me.NotesPanel)
        Me.MainPanel.Controls.Add(Me.ViewDocumentLink)
        Me.MainPanel.Controls.Add(Me.ViewReceiptLink)
        Me.MainPanel.Controls.Add(Me.VinInspectionCheckBox)
        Me.MainPanel.Controls.Add(Me.BrandedTextBox)
        Me.MainPanel.Controls.Add(Me.Label47)
        Me.MainPanel.Controls.Add(Me.BrandCodeCombo)
        Me.MainPanel.Controls.Add(Me.Label46)
        Me.MainPanel.Controls.Add(Me.FactoryPriceText)
        Me.MainPanel.Controls.Add(Me.Label45)
        Me.MainPanel.Controls.Add(Me.ModelCombo)
        Me.MainPanel.Controls.Add(Me.Label34)
        Me.MainPanel.Controls.Add(Me.OdometerFlagCombo)
        Me.MainPanel.Controls.Add(Me.OdometerFlagLabel)
        Me.MainPanel.Controls.Add(Me.PriorStateCombo)
        Me.MainPanel.Controls.Add(Me.Label32)
        Me.MainPanel.Controls.Add(Me.OdometerText)
        Me.MainPanel.Controls.Add(Me.OdometerLabel)
        Me.MainPanel.Controls.Add(Me.PriorTitleNumberTextBox)
        Me.MainPanel.Controls.Add(Me.Label30)
        Me.MainPanel.Controls.Add(Me.VINText)
        Me.MainPanel.Controls.Add(Me.VINLabel)
        Me.MainPanel.Controls.Add(Me.Label28)
        Me.MainPanel.Controls.Add(Me.ComboBox7)
        Me.MainPanel.Controls.Add(Me.Label27)
        Me.MainPanel.Controls.Add(Me.SecondaryColorCombo)
        Me.MainPanel.Controls.Add(Me.Label26)
        Me.MainPanel.Controls.Add(Me.PrimaryColorCombo)
        Me.MainPanel.Controls.Add(Me.Label25)
        Me.MainPanel.Controls.Add(Me.WeightText)
        Me.MainPanel.Controls.Add(Me.WeightLabel)
        Me.MainPanel.Controls.Add(Me.TextBox18)
        Me.MainPanel.Controls.Add(Me.Label22)
        Me.MainPanel.Controls.Add(Me.BodyTypeCombo)
        Me.MainPanel.Controls.Add(Me.YearText)
        Me.MainPanel.Controls.Add(Me.SecondaryMakeCombo)
        Me.MainPanel.Controls.Add(Me.MakeCombo)
        Me.MainPanel.Controls.Add(Me.IssueTimeTextBox)
        Me.MainPanel.Controls.Add(Me.TitleNumberTextBox)
        Me.MainPanel.Controls.Add(Me.BodyTypeLabel)
        Me.MainPanel.Controls.Add(Me.Label7)
        Me.MainPanel.Controls.Add(Me.SecondaryMakeLabel)
        Me.MainPanel.Controls.Add(Me.Label5)
        Me.MainPanel.Controls.Add(Me.Label3)
        Me.MainPanel.Controls.Add(Me.Label2)
        Me.MainPanel.Controls.Add(Me.Label1)
        Me.MainPanel.Controls.Add(Me.TabControl1)
        Me.MainPanel.Controls.Add(Me.VinInspectionLabel)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(0, 53)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(963, 554)
        Me.MainPanel.TabIndex = 0
        '
        'VinInspectionTypeComboBox
        '
        Me.VinInspectionTypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.VinInspectionTypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.VinInspectionTypeComboBox.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.TitleBinding, "InspectionType", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.VinInspectionTypeComboBox.DropDownWidth = 150
        Me.VinInspectionTypeComboBox.FormattingEnabled = True
        Me.LockStateManager.SetFormStateOptions(Me.VinInspectionTypeComboBox, True)
        Me.VinInspectionTypeComboBox.Location = New System.Drawing.Point(557, 243)
        Me.VinInspectionTypeComboBox.MaxLength = 20
        Me.VinInspectionTypeComboBox.Name = "VinInspectionTypeComboBox"
        Me.VinInspectionTypeComboBox.Size = New System.Drawing.Size(122, 21)
        Me.VinInspectionTypeComboBox.TabIndex = 50
        Me.VinInspectionTypeComboBox.Visible = False
        '
        'PurchaseDatePicker
        '
        Me.PurchaseDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PurchaseDatePicker.CausesValidation = False
        Me.PurchaseDatePicker.Date = Nothing
        Me.PurchaseDatePicker.DefaultDate = Nothing
        Me.PurchaseDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LockStateManager.SetFormStateOptions(Me.PurchaseDatePicker, True)
        Me.PurchaseDatePicker.Location = New System.Drawing.Point(12, 199)
        Me.PurchaseDatePicker.Name = "PurchaseDatePicker"
        Me.PurchaseDatePicker.Size = New System.Drawing.Size(122, 20)
        Me.PurchaseDatePicker.TabIndex = 35
        '
        'IssueDatePicker
        '
        Me.IssueDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.IssueDatePicker.Date = Nothing
        Me.IssueDatePicker.DefaultDate = Nothing
        Me.IssueDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LockStateManager.SetFormStateOptions(Me.IssueDatePicker, True)
        Me.IssueDatePicker.Location = New System.Drawing.Point(174, 26)
        Me.IssueDatePicker.Name = "IssueDatePicker"
        Me.IssueDatePicker.Size = New System.Drawing.Size(132, 20)
        Me.IssueDatePicker.TabIndex = 3
        '
        'IssuedByTextBox
        '
        Me.IssuedByTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "IssuedByFullName", True))
        Me.IssuedByTextBox.Enabled = False
        Me.EditStateManager.SetFormStateOptions(Me.IssuedByTextBox, True)
        Me.LockStateManager.SetFormStateOptions(Me.IssuedByTextBox, True)
        Me.IssuedByTextBox.Location = New System.Drawing.Point(431, 243)
        Me.IssuedByTextBox.MaxLength = 20
        Me.IssuedByTextBox.Name = "IssuedByTextBox"
        Me.IssuedByTextBox.ReadOnly = True
        Me.IssuedByTextBox.Size = New System.Drawing.Size(112, 20)
        Me.IssuedByTextBox.TabIndex = 49
        Me.IssuedByTextBox.TabStop = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(428, 227)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(56, 13)
        Me.Label50.TabIndex = 48
        Me.Label50.Text = "Issued By:"
        '
        'PagesText
        '
        Me.EditStateManager.SetFormStateOptions(Me.PagesText, True)
        Me.LockStateManager.SetFormStateOptions(Me.PagesText, True)
        Me.PagesText.Location = New System.Drawing.Point(270, 243)
        Me.PagesText.MaxLength = 20
        Me.PagesText.Name = "PagesText"
        Me.PagesText.Size = New System.Drawing.Size(77, 20)
        Me.PagesText.TabIndex = 47
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(267, 227)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(40, 13)
        Me.Label33.TabIndex = 46
        Me.Label33.Text = "Pages:"
        '
        'WatercraftFieldsPanel
        '
        Me.WatercraftFieldsPanel.Controls.Add(Me.WatercraftAlphaButtonEdit)
        Me.WatercraftFieldsPanel.Controls.Add(Me.VesselCombo)
        Me.WatercraftFieldsPanel.Controls.Add(Me.HullCombo)
        Me.WatercraftFieldsPanel.Controls.Add(Me.PropulsionCombo)
        Me.WatercraftFieldsPanel.Controls.Add(Me.EngineCombo)
        Me.WatercraftFieldsPanel.Controls.Add(Me.Label6)
        Me.WatercraftFieldsPanel.Controls.Add(Me.Label8)
        Me.WatercraftFieldsPanel.Controls.Add(Me.Label24)
        Me.WatercraftFieldsPanel.Controls.Add(Me.Label29)
        Me.WatercraftFieldsPanel.Location = New System.Drawing.Point(549, 0)
        Me.WatercraftFieldsPanel.Name = "WatercraftFieldsPanel"
        Me.WatercraftFieldsPanel.Size = New System.Drawing.Size(130, 224)
        Me.WatercraftFieldsPanel.TabIndex = 48
        '
        'WatercraftAlphaButtonEdit
        '
        Me.WatercraftAlphaButtonEdit.EditValue = ""
        Me.LockStateManager.SetFormStateOptions(Me.WatercraftAlphaButtonEdit, True)
        Me.WatercraftAlphaButtonEdit.Location = New System.Drawing.Point(42, 188)
        Me.WatercraftAlphaButtonEdit.Name = "WatercraftAlphaButtonEdit"
        Me.WatercraftAlphaButtonEdit.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.WatercraftAlphaButtonEdit.Properties.Appearance.ForeColor = System.Drawing.Color.White
        Me.WatercraftAlphaButtonEdit.Properties.Appearance.Options.UseBackColor = True
        Me.WatercraftAlphaButtonEdit.Properties.Appearance.Options.UseForeColor = True
        Me.WatercraftAlphaButtonEdit.Properties.AutoHeight = False
        SerializableAppearanceObject1.BackColor = System.Drawing.Color.LightSkyBlue
        SerializableAppearanceObject1.Options.UseBackColor = True
        SerializableAppearanceObject2.BackColor = System.Drawing.SystemColors.Control
        SerializableAppearanceObject2.Options.UseBackColor = True
        Me.WatercraftAlphaButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "A", 20, True, True, True, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "Alpha", Nothing, Nothing, False), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "#", 20, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "Numeric", Nothing, Nothing, False)})
        Me.WatercraftAlphaButtonEdit.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.WatercraftAlphaButtonEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.WatercraftAlphaButtonEdit.Size = New System.Drawing.Size(55, 26)
        Me.WatercraftAlphaButtonEdit.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Vessel:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(5, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Hull:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(5, 96)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(59, 13)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "Propulsion:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(5, 141)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(43, 13)
        Me.Label29.TabIndex = 6
        Me.Label29.Text = "Engine:"
        '
        'StatusLabel
        '
        Me.StatusLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StatusLabel.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TitleBinding, "Status", True))
        Me.StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.Location = New System.Drawing.Point(431, 269)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(520, 23)
        Me.StatusLabel.TabIndex = 0
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ViewDocumentLink
        '
        Me.ViewDocumentLink.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ViewDocumentLink.AutoSize = True
        Me.ViewDocumentLink.DataBindings.Add(New System.Windows.Forms.Binding("Tag", Me.TitleBinding, "DocID", True))
        Me.ViewDocumentLink.Location = New System.Drawing.Point(826, 246)
        Me.ViewDocumentLink.Name = "ViewDocumentLink"
        Me.ViewDocumentLink.Size = New System.Drawing.Size(125, 13)
        Me.ViewDocumentLink.TabIndex = 53
        Me.ViewDocumentLink.TabStop = True
        Me.ViewDocumentLink.Text = "View recorded document"
        '
        'ViewReceiptLink
        '
        Me.ViewReceiptLink.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ViewReceiptLink.AutoSize = True
        Me.ViewReceiptLink.DataBindings.Add(New System.Windows.Forms.Binding("Tag", Me.TitleBinding, "ReceiptID", True))
        Me.ViewReceiptLink.Location = New System.Drawing.Point(826, 227)
        Me.ViewReceiptLink.Name = "ViewReceiptLink"
        Me.ViewReceiptLink.Size = New System.Drawing.Size(65, 13)
        Me.ViewReceiptLink.TabIndex = 52
        Me.ViewReceiptLink.TabStop = True
        Me.ViewReceiptLink.Text = "View receipt"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(138, 227)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(73, 13)
        Me.Label47.TabIndex = 44
        Me.Label47.Text = "Branded Line:"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(9, 227)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(66, 13)
        Me.Label46.TabIndex = 42
        Me.Label46.Text = "Brand Code:"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(137, 139)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(72, 13)
        Me.Label45.TabIndex = 26
        Me.Label45.Text = "Factory Price:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(350, 182)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(39, 13)
        Me.Label34.TabIndex = 40
        Me.Label34.Text = "Model:"
        '
        'OdometerFlagLabel
        '
        Me.OdometerFlagLabel.AutoSize = True
        Me.OdometerFlagLabel.Location = New System.Drawing.Point(266, 183)
        Me.OdometerFlagLabel.Name = "OdometerFlagLabel"
        Me.OdometerFlagLabel.Size = New System.Drawing.Size(79, 13)
        Me.OdometerFlagLabel.TabIndex = 38
        Me.OdometerFlagLabel.Text = "Odometer Flag:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(350, 139)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(59, 13)
        Me.Label32.TabIndex = 30
        Me.Label32.Text = "Prior State:"
        '
        'OdometerLabel
        '
        Me.OdometerLabel.AutoSize = True
        Me.OdometerLabel.Location = New System.Drawing.Point(138, 184)
        Me.OdometerLabel.Name = "OdometerLabel"
        Me.OdometerLabel.Size = New System.Drawing.Size(56, 13)
        Me.OdometerLabel.TabIndex = 36
        Me.OdometerLabel.Text = "Odometer:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(428, 141)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(94, 13)
        Me.Label30.TabIndex = 32
        Me.Label30.Text = "Prior Title Number:"
        '
        'VINLabel
        '
        Me.VINLabel.AutoSize = True
        Me.VINLabel.Location = New System.Drawing.Point(350, 96)
        Me.VINLabel.Name = "VINLabel"
        Me.VINLabel.Size = New System.Drawing.Size(28, 13)
        Me.VINLabel.TabIndex = 22
        Me.VINLabel.Text = "VIN:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(9, 184)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(81, 13)
        Me.Label28.TabIndex = 34
        Me.Label28.Text = "Purchase Date:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(229, 139)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(70, 13)
        Me.Label27.TabIndex = 28
        Me.Label27.Text = "Prior Country:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(428, 53)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(88, 13)
        Me.Label26.TabIndex = 14
        Me.Label26.Text = "Secondary Color:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(428, 10)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(71, 13)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "Primary Color:"
        '
        'WeightLabel
        '
        Me.WeightLabel.AutoSize = True
        Me.WeightLabel.Location = New System.Drawing.Point(309, 53)
        Me.WeightLabel.Name = "WeightLabel"
        Me.WeightLabel.Size = New System.Drawing.Size(44, 13)
        Me.WeightLabel.TabIndex = 12
        Me.WeightLabel.Text = "Weight:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(171, 53)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(97, 13)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "Sales Tax Number:"
        '
        'BodyTypeLabel
        '
        Me.BodyTypeLabel.AutoSize = True
        Me.BodyTypeLabel.Location = New System.Drawing.Point(9, 140)
        Me.BodyTypeLabel.Name = "BodyTypeLabel"
        Me.BodyTypeLabel.Size = New System.Drawing.Size(34, 13)
        Me.BodyTypeLabel.TabIndex = 24
        Me.BodyTypeLabel.Text = "Body:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(266, 95)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Year:"
        '
        'SecondaryMakeLabel
        '
        Me.SecondaryMakeLabel.AutoSize = True
        Me.SecondaryMakeLabel.Location = New System.Drawing.Point(137, 96)
        Me.SecondaryMakeLabel.Name = "SecondaryMakeLabel"
        Me.SecondaryMakeLabel.Size = New System.Drawing.Size(91, 13)
        Me.SecondaryMakeLabel.TabIndex = 18
        Me.SecondaryMakeLabel.Text = "Secondary Make:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Make:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(309, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Issue Time:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(171, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Issue Date:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Title Number:"
        '
        'VinInspectionLabel
        '
        Me.VinInspectionLabel.AutoSize = True
        Me.VinInspectionLabel.Location = New System.Drawing.Point(554, 227)
        Me.VinInspectionLabel.Name = "VinInspectionLabel"
        Me.VinInspectionLabel.Size = New System.Drawing.Size(80, 13)
        Me.VinInspectionLabel.TabIndex = 56
        Me.VinInspectionLabel.Text = "VIN Inspection:"
        Me.VinInspectionLabel.Visible = False
        '
        'Bar2
        '
        Me.Bar2.BarName = "Custom 1"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Custom 1"
        '
        'Bar4
        '
        Me.Bar4.BarName = "Custom 1"
        Me.Bar4.DockCol = 0
        Me.Bar4.DockRow = 0
        Me.Bar4.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar4.OptionsBar.MultiLine = True
        Me.Bar4.OptionsBar.UseWholeRow = True
        Me.Bar4.Text = "Custom 1"
        '
        'BarAndDockingController1
        '
        Me.BarAndDockingController1.PropertiesBar.AllowLinkLighting = False
        Me.BarAndDockingController1.PropertiesBar.DefaultGlyphSize = New System.Drawing.Size(16, 16)
        Me.BarAndDockingController1.PropertiesBar.DefaultLargeGlyphSize = New System.Drawing.Size(32, 32)
        '
        'TitleForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(963, 607)
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "TitleForm"
        Me.Text = "Title"
        CType(Me.LiensBinding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitleBinding, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.LienRepeater.ItemTemplate.ResumeLayout(False)
        Me.LienRepeater.ItemTemplate.PerformLayout()
        Me.LienRepeater.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ReturnMethodGroupBox.ResumeLayout(False)
        Me.ReturnMethodGroupBox.PerformLayout()
        Me.NotesPanel.ResumeLayout(False)
        Me.NotesPanel.PerformLayout()
        CType(Me.NewUsedToggle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        Me.MainPanel.PerformLayout()
        Me.WatercraftFieldsPanel.ResumeLayout(False)
        Me.WatercraftFieldsPanel.PerformLayout()
        CType(Me.WatercraftAlphaButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
