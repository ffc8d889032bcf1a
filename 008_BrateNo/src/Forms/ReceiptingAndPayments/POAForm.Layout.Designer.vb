Imports Infragistics.Win.UltraWinGrid
Imports DevExpress.XtraBars

Namespace BrateNo.Forms.ReceiptingAndPayments
Partial Class POAForm
    Inherits BratenoFormTemplate

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ColScrollRegion1 As Infragistics.Win.UltraWinGrid.ColScrollRegion = New Infragistics.Win.UltraWinGrid.ColScrollRegion(446)
        Dim ColScrollRegion2 As Infragistics.Win.UltraWinGrid.ColScrollRegion = New Infragistics.Win.UltraWinGrid.ColScrollRegion(-7)
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(POAForm))
        Me.cboCustomer = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lvwCharges = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.imlSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.gbPayments = New System.Windows.Forms.GroupBox()
        Me.btnDelete = New Infragistics.Win.Misc.UltraButton()
        Me.txtAmount = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtReference = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblReference = New Infragistics.Win.Misc.UltraLabel()
        Me.lblPaymentType = New Infragistics.Win.Misc.UltraLabel()
        Me.cboPaymentType = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.ugPayments = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.btnAdd = New Infragistics.Win.Misc.UltraButton()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSelect = New Infragistics.Win.Misc.UltraButton()
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.txtBalance = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNewOutstandingCharges = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtNewPOABalance = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtNewBalance = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtOutstandingCharges = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPOABalance = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.linkAutoPay = New System.Windows.Forms.LinkLabel()
        Me.linkClearSelection = New System.Windows.Forms.LinkLabel()
        Me.hpMain = New System.Windows.Forms.HelpProvider()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.PoaDatePicker = New CustomDatePicker()
        Me.cboCashDrawers = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPOATime = New System.Windows.Forms.TextBox()
        Me.txtPOANum = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblPOANumber = New System.Windows.Forms.Label()
        Me.lblVoid = New System.Windows.Forms.Label()
        Me.lblCharges = New System.Windows.Forms.Label()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnSaveNew = New System.Windows.Forms.Button()
        Me.btnVoid = New System.Windows.Forms.Button()
        Me.comboGroups = New System.Windows.Forms.ComboBox()
        Me.GroupBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label11 = New System.Windows.Forms.Label()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.mnuPOA = New DevExpress.XtraBars.BarSubItem()
        Me.tbbPrintPOA = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbEmailPOA = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbViewDetails = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemViewTransactions = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbEndorseChecks = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbVoidPOA = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.tbbUnlock = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbSave = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CheckBoxSendEmail = New System.Windows.Forms.CheckBox()
        Me.ToggleButtonImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.CheckBoxPrintReceipt = New System.Windows.Forms.CheckBox()
        Me.gbPayments.SuspendLayout()
        CType(Me.ugPayments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.GroupBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboCustomer
        '
        Me.cboCustomer.AutoComplete = True
        Me.cboCustomer.AutoSize = True
        Me.cboCustomer.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        Me.cboCustomer.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.cboCustomer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboCustomer.Location = New System.Drawing.Point(104, 24)
        Me.cboCustomer.Name = "cboCustomer"
        Me.cboCustomer.Size = New System.Drawing.Size(256, 19)
        Me.cboCustomer.SupportThemes = False
        Me.cboCustomer.TabIndex = 0
        Me.cboCustomer.Text = Nothing
        '
        'lvwCharges
        '
        Me.lvwCharges.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwCharges.CheckBoxes = True
        Me.lvwCharges.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader7, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lvwCharges.FullRowSelect = True
        Me.lvwCharges.GridLines = True
        Me.lvwCharges.Location = New System.Drawing.Point(508, 191)
        Me.lvwCharges.Name = "lvwCharges"
        Me.lvwCharges.Size = New System.Drawing.Size(368, 283)
        Me.lvwCharges.SmallImageList = Me.imlSmall
        Me.lvwCharges.TabIndex = 18
        Me.lvwCharges.TabStop = False
        Me.lvwCharges.UseCompatibleStateImageBehavior = False
        Me.lvwCharges.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Date"
        Me.ColumnHeader1.Width = 105
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Receipt #"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Doc #"
        Me.ColumnHeader2.Width = 80
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Charge"
        Me.ColumnHeader3.Width = 140
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Fees"
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Outstanding"
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Amount to Pay"
        '
        'imlSmall
        '
        Me.imlSmall.ImageStream = CType(resources.GetObject("imlSmall.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlSmall.TransparentColor = System.Drawing.Color.Transparent
        Me.imlSmall.Images.SetKeyName(0, "up")
        Me.imlSmall.Images.SetKeyName(1, "down")
        Me.imlSmall.Images.SetKeyName(2, "receipt1")
        Me.imlSmall.Images.SetKeyName(3, "receipt")
        Me.imlSmall.Images.SetKeyName(4, "blank")
        '
        'gbPayments
        '
        Me.gbPayments.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbPayments.Controls.Add(Me.btnDelete)
        Me.gbPayments.Controls.Add(Me.txtAmount)
        Me.gbPayments.Controls.Add(Me.txtReference)
        Me.gbPayments.Controls.Add(Me.lblReference)
        Me.gbPayments.Controls.Add(Me.lblPaymentType)
        Me.gbPayments.Controls.Add(Me.cboPaymentType)
        Me.gbPayments.Controls.Add(Me.ugPayments)
        Me.gbPayments.Controls.Add(Me.btnAdd)
        Me.gbPayments.Controls.Add(Me.UltraLabel1)
        Me.gbPayments.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbPayments.Location = New System.Drawing.Point(12, 277)
        Me.gbPayments.Name = "gbPayments"
        Me.gbPayments.Size = New System.Drawing.Size(480, 266)
        Me.gbPayments.TabIndex = 2
        Me.gbPayments.TabStop = False
        Me.gbPayments.Text = "Payments"
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Enabled = False
        Me.btnDelete.Location = New System.Drawing.Point(384, 226)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(80, 24)
        Me.btnDelete.TabIndex = 9
        Me.btnDelete.Text = "Delete"
        '
        'txtAmount
        '
        Me.txtAmount.AutoSize = True
        Me.txtAmount.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        Me.txtAmount.Location = New System.Drawing.Point(168, 40)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(96, 19)
        Me.txtAmount.SupportThemes = False
        Me.txtAmount.TabIndex = 3
        '
        'txtReference
        '
        Me.txtReference.AutoSize = True
        Me.txtReference.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        Me.txtReference.Location = New System.Drawing.Point(272, 40)
        Me.txtReference.MaxLength = 20
        Me.txtReference.Name = "txtReference"
        Me.txtReference.Size = New System.Drawing.Size(136, 19)
        Me.txtReference.SupportThemes = False
        Me.txtReference.TabIndex = 5
        '
        'lblReference
        '
        Appearance3.TextHAlign = Infragistics.Win.HAlign.Left
        Me.lblReference.Appearance = Appearance3
        Me.lblReference.Location = New System.Drawing.Point(272, 24)
        Me.lblReference.Name = "lblReference"
        Me.lblReference.Size = New System.Drawing.Size(104, 16)
        Me.lblReference.TabIndex = 4
        '
        'lblPaymentType
        '
        Appearance4.TextHAlign = Infragistics.Win.HAlign.Left
        Me.lblPaymentType.Appearance = Appearance4
        Me.lblPaymentType.Location = New System.Drawing.Point(16, 24)
        Me.lblPaymentType.Name = "lblPaymentType"
        Me.lblPaymentType.Size = New System.Drawing.Size(104, 16)
        Me.lblPaymentType.TabIndex = 0
        Me.lblPaymentType.Text = "Payment Type:"
        '
        'cboPaymentType
        '
        Me.cboPaymentType.AutoComplete = True
        Me.cboPaymentType.AutoSize = True
        Me.cboPaymentType.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        Me.cboPaymentType.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.cboPaymentType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboPaymentType.Location = New System.Drawing.Point(16, 40)
        Me.cboPaymentType.Name = "cboPaymentType"
        Me.cboPaymentType.Size = New System.Drawing.Size(144, 19)
        Me.cboPaymentType.SupportThemes = False
        Me.cboPaymentType.TabIndex = 1
        Me.cboPaymentType.Text = Nothing
        '
        'ugPayments
        '
        Me.ugPayments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugPayments.DisplayLayout.ColScrollRegions.Add(ColScrollRegion1)
        Me.ugPayments.DisplayLayout.ColScrollRegions.Add(ColScrollRegion2)
        Me.ugPayments.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugPayments.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugPayments.DisplayLayout.Override.MaxSelectedRows = 1
        Me.ugPayments.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugPayments.Location = New System.Drawing.Point(16, 68)
        Me.ugPayments.Name = "ugPayments"
        Me.ugPayments.Size = New System.Drawing.Size(448, 146)
        Me.ugPayments.TabIndex = 7
        Me.ugPayments.TabStop = False
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(416, 38)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(48, 24)
        Me.btnAdd.TabIndex = 6
        Me.btnAdd.Text = "Add"
        '
        'UltraLabel1
        '
        Appearance1.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel1.Appearance = Appearance1
        Me.UltraLabel1.Location = New System.Drawing.Point(168, 24)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(72, 16)
        Me.UltraLabel1.TabIndex = 2
        Me.UltraLabel1.Text = "Amount:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtEmail)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtZip)
        Me.GroupBox1.Controls.Add(Me.txtState)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtCity)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtAddress2)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtAddress1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboCustomer)
        Me.GroupBox1.Controls.Add(Me.btnSelect)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(12, 87)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(480, 184)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Customer"
        '
        'txtEmail
        '
        Me.txtEmail.Enabled = False
        Me.txtEmail.Location = New System.Drawing.Point(104, 149)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(256, 20)
        Me.txtEmail.TabIndex = 15
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(17, 152)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 16)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Email:"
        '
        'txtZip
        '
        Me.txtZip.Enabled = False
        Me.txtZip.Location = New System.Drawing.Point(280, 120)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(80, 20)
        Me.txtZip.TabIndex = 13
        '
        'txtState
        '
        Me.txtState.Enabled = False
        Me.txtState.Location = New System.Drawing.Point(232, 120)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(40, 20)
        Me.txtState.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 123)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 16)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "City, State Zip:"
        '
        'txtCity
        '
        Me.txtCity.Enabled = False
        Me.txtCity.Location = New System.Drawing.Point(104, 120)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(120, 20)
        Me.txtCity.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 91)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Address 2:"
        '
        'txtAddress2
        '
        Me.txtAddress2.Enabled = False
        Me.txtAddress2.Location = New System.Drawing.Point(104, 88)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(256, 20)
        Me.txtAddress2.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Address 1:"
        '
        'txtAddress1
        '
        Me.txtAddress1.Enabled = False
        Me.txtAddress1.Location = New System.Drawing.Point(104, 56)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(256, 20)
        Me.txtAddress1.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name:"
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(376, 24)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(56, 24)
        Me.btnSelect.TabIndex = 2
        Me.btnSelect.Text = "Select"
        '
        'lblBalance
        '
        Me.lblBalance.Location = New System.Drawing.Point(16, 114)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(100, 16)
        Me.lblBalance.TabIndex = 0
        Me.lblBalance.Text = "Amount Owed:"
        '
        'txtBalance
        '
        Me.txtBalance.AutoSize = True
        Me.txtBalance.Enabled = False
        Me.txtBalance.Location = New System.Drawing.Point(16, 168)
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.Size = New System.Drawing.Size(104, 21)
        Me.txtBalance.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtNewOutstandingCharges)
        Me.GroupBox2.Controls.Add(Me.txtNewPOABalance)
        Me.GroupBox2.Controls.Add(Me.txtNewBalance)
        Me.GroupBox2.Controls.Add(Me.txtOutstandingCharges)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtPOABalance)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.lblBalance)
        Me.GroupBox2.Controls.Add(Me.txtBalance)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(508, 10)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(368, 152)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Totals"
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(16, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(256, 1)
        Me.Label5.TabIndex = 9
        '
        'txtNewOutstandingCharges
        '
        Me.txtNewOutstandingCharges.AutoSize = True
        Me.txtNewOutstandingCharges.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        Me.txtNewOutstandingCharges.Enabled = False
        Me.txtNewOutstandingCharges.Location = New System.Drawing.Point(168, 32)
        Me.txtNewOutstandingCharges.Name = "txtNewOutstandingCharges"
        Me.txtNewOutstandingCharges.Size = New System.Drawing.Size(104, 19)
        Me.txtNewOutstandingCharges.SupportThemes = False
        Me.txtNewOutstandingCharges.TabIndex = 8
        '
        'txtNewPOABalance
        '
        Me.txtNewPOABalance.AutoSize = True
        Me.txtNewPOABalance.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        Me.txtNewPOABalance.Enabled = False
        Me.txtNewPOABalance.Location = New System.Drawing.Point(168, 64)
        Me.txtNewPOABalance.Name = "txtNewPOABalance"
        Me.txtNewPOABalance.Size = New System.Drawing.Size(104, 19)
        Me.txtNewPOABalance.SupportThemes = False
        Me.txtNewPOABalance.TabIndex = 7
        '
        'txtNewBalance
        '
        Me.txtNewBalance.AutoSize = True
        Me.txtNewBalance.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        Me.txtNewBalance.Enabled = False
        Me.txtNewBalance.Location = New System.Drawing.Point(168, 112)
        Me.txtNewBalance.Name = "txtNewBalance"
        Me.txtNewBalance.Size = New System.Drawing.Size(104, 19)
        Me.txtNewBalance.SupportThemes = False
        Me.txtNewBalance.TabIndex = 6
        '
        'txtOutstandingCharges
        '
        Me.txtOutstandingCharges.AutoSize = True
        Me.txtOutstandingCharges.Enabled = False
        Me.txtOutstandingCharges.Location = New System.Drawing.Point(240, 168)
        Me.txtOutstandingCharges.Name = "txtOutstandingCharges"
        Me.txtOutstandingCharges.Size = New System.Drawing.Size(104, 21)
        Me.txtOutstandingCharges.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Outstanding Charges:"
        '
        'txtPOABalance
        '
        Me.txtPOABalance.AutoSize = True
        Me.txtPOABalance.Enabled = False
        Me.txtPOABalance.Location = New System.Drawing.Point(128, 168)
        Me.txtPOABalance.Name = "txtPOABalance"
        Me.txtPOABalance.Size = New System.Drawing.Size(104, 21)
        Me.txtPOABalance.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Unapplied Amount:"
        '
        'linkAutoPay
        '
        Me.linkAutoPay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.linkAutoPay.Location = New System.Drawing.Point(728, 172)
        Me.linkAutoPay.Name = "linkAutoPay"
        Me.linkAutoPay.Size = New System.Drawing.Size(64, 16)
        Me.linkAutoPay.TabIndex = 7
        Me.linkAutoPay.TabStop = True
        Me.linkAutoPay.Text = "AutoSelect"
        '
        'linkClearSelection
        '
        Me.linkClearSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.linkClearSelection.AutoSize = True
        Me.linkClearSelection.Location = New System.Drawing.Point(798, 172)
        Me.linkClearSelection.Name = "linkClearSelection"
        Me.linkClearSelection.Size = New System.Drawing.Size(78, 13)
        Me.linkClearSelection.TabIndex = 8
        Me.linkClearSelection.TabStop = True
        Me.linkClearSelection.Text = "Clear Selection"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.PoaDatePicker)
        Me.GroupBox4.Controls.Add(Me.cboCashDrawers)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.txtPOATime)
        Me.GroupBox4.Controls.Add(Me.txtPOANum)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.lblPOANumber)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 10)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(480, 71)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Details"
        '
        'PoaDatePicker
        '
        Me.PoaDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PoaDatePicker.Date = Nothing
        Me.PoaDatePicker.DefaultDate = Nothing
        Me.PoaDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PoaDatePicker.Location = New System.Drawing.Point(126, 36)
        Me.PoaDatePicker.Name = "PoaDatePicker"
        Me.PoaDatePicker.Size = New System.Drawing.Size(100, 20)
        Me.PoaDatePicker.TabIndex = 3
        '
        'cboCashDrawers
        '
        Me.cboCashDrawers.FormattingEnabled = True
        Me.cboCashDrawers.Location = New System.Drawing.Point(338, 36)
        Me.cboCashDrawers.Name = "cboCashDrawers"
        Me.cboCashDrawers.Size = New System.Drawing.Size(126, 21)
        Me.cboCashDrawers.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(335, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Cash Drawer:"
        '
        'txtPOATime
        '
        Me.txtPOATime.Location = New System.Drawing.Point(232, 36)
        Me.txtPOATime.Name = "txtPOATime"
        Me.txtPOATime.Size = New System.Drawing.Size(100, 20)
        Me.txtPOATime.TabIndex = 5
        '
        'txtPOANum
        '
        Me.txtPOANum.Enabled = False
        Me.txtPOANum.Location = New System.Drawing.Point(20, 36)
        Me.txtPOANum.Name = "txtPOANum"
        Me.txtPOANum.Size = New System.Drawing.Size(100, 20)
        Me.txtPOANum.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(229, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Time:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(124, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Date:"
        '
        'lblPOANumber
        '
        Me.lblPOANumber.AutoSize = True
        Me.lblPOANumber.Location = New System.Drawing.Point(17, 20)
        Me.lblPOANumber.Name = "lblPOANumber"
        Me.lblPOANumber.Size = New System.Drawing.Size(72, 13)
        Me.lblPOANumber.TabIndex = 0
        Me.lblPOANumber.Text = "POA Number:"
        '
        'lblVoid
        '
        Me.lblVoid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblVoid.AutoEllipsis = True
        Me.lblVoid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblVoid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVoid.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVoid.Image = CType(resources.GetObject("lblVoid.Image"), System.Drawing.Image)
        Me.lblVoid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVoid.Location = New System.Drawing.Point(12, 558)
        Me.lblVoid.Name = "lblVoid"
        Me.lblVoid.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.lblVoid.Size = New System.Drawing.Size(191, 27)
        Me.lblVoid.TabIndex = 7
        Me.lblVoid.Text = "      This POA has been voided"
        Me.lblVoid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVoid.Visible = False
        '
        'lblCharges
        '
        Me.lblCharges.AutoSize = True
        Me.lblCharges.Location = New System.Drawing.Point(505, 175)
        Me.lblCharges.Name = "lblCharges"
        Me.lblCharges.Size = New System.Drawing.Size(49, 13)
        Me.lblCharges.TabIndex = 12
        Me.lblCharges.Text = "Charges:"
        '
        'txtNotes
        '
        Me.txtNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.Location = New System.Drawing.Point(508, 500)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(368, 45)
        Me.txtNotes.TabIndex = 3
        '
        'lblNotes
        '
        Me.lblNotes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNotes.AutoSize = True
        Me.lblNotes.Location = New System.Drawing.Point(505, 484)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(38, 13)
        Me.lblNotes.TabIndex = 2
        Me.lblNotes.Text = "Notes:"
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(696, 560)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(87, 23)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "&Save && Close"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnSaveNew
        '
        Me.btnSaveNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveNew.Location = New System.Drawing.Point(789, 560)
        Me.btnSaveNew.Name = "btnSaveNew"
        Me.btnSaveNew.Size = New System.Drawing.Size(87, 23)
        Me.btnSaveNew.TabIndex = 7
        Me.btnSaveNew.Text = "Save && &New"
        Me.btnSaveNew.UseVisualStyleBackColor = True
        '
        'btnVoid
        '
        Me.btnVoid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVoid.Location = New System.Drawing.Point(603, 560)
        Me.btnVoid.Name = "btnVoid"
        Me.btnVoid.Size = New System.Drawing.Size(87, 23)
        Me.btnVoid.TabIndex = 17
        Me.btnVoid.Text = "Void POA"
        Me.btnVoid.UseVisualStyleBackColor = True
        Me.btnVoid.Visible = False
        '
        'comboGroups
        '
        Me.comboGroups.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comboGroups.DataSource = Me.GroupBindingSource
        Me.comboGroups.DisplayMember = "Name"
        Me.comboGroups.FormattingEnabled = True
        Me.comboGroups.Location = New System.Drawing.Point(304, 562)
        Me.comboGroups.Name = "comboGroups"
        Me.comboGroups.Size = New System.Drawing.Size(188, 21)
        Me.comboGroups.TabIndex = 20
        Me.comboGroups.ValueMember = "GroupID"
        '
        'GroupBindingSource
        '
        Me.GroupBindingSource.DataSource = GetType(Group)
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(213, 565)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Filter Customers:"
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.mnuPOA, Me.tbbUnlock, Me.tbbSave, Me.tbbCancel, Me.tbbPrintPOA, Me.tbbEmailPOA, Me.tbbViewDetails, Me.tbbEndorseChecks, Me.tbbVoidPOA, Me.tbbPrint, Me.BarButtonItemViewTransactions})
        Me.BarManager1.MainMenu = Me.Bar1
        Me.BarManager1.MaxItemId = 7
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 1"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuPOA)})
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Custom 1"
        '
        'mnuPOA
        '
        Me.mnuPOA.Caption = "Payment on A&ccount"
        Me.mnuPOA.Id = 0
        Me.mnuPOA.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbPrintPOA), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbEmailPOA), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbViewDetails, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemViewTransactions), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbEndorseChecks, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbVoidPOA)})
        Me.mnuPOA.MergeOrder = 500
        Me.mnuPOA.Name = "mnuPOA"
        '
        'tbbPrintPOA
        '
        Me.tbbPrintPOA.Caption = "Print POA"
        Me.tbbPrintPOA.Id = 1
        Me.tbbPrintPOA.Name = "tbbPrintPOA"
        '
        'tbbEmailPOA
        '
        Me.tbbEmailPOA.Caption = "Email POA"
        Me.tbbEmailPOA.Id = 2
        Me.tbbEmailPOA.Name = "tbbEmailPOA"
        '
        'tbbViewDetails
        '
        Me.tbbViewDetails.Caption = "POA Details"
        Me.tbbViewDetails.Glyph = My.Resources.Resources.eventDetails
        Me.tbbViewDetails.Id = 3
        Me.tbbViewDetails.Name = "tbbViewDetails"
        '
        'BarButtonItemViewTransactions
        '
        Me.BarButtonItemViewTransactions.Caption = "View Transactions"
        Me.BarButtonItemViewTransactions.Enabled = False
        Me.BarButtonItemViewTransactions.Id = 6
        Me.BarButtonItemViewTransactions.Name = "BarButtonItemViewTransactions"
        '
        'tbbEndorseChecks
        '
        Me.tbbEndorseChecks.Caption = "Endorse Checks..."
        Me.tbbEndorseChecks.Id = 4
        Me.tbbEndorseChecks.Name = "tbbEndorseChecks"
        '
        'tbbVoidPOA
        '
        Me.tbbVoidPOA.Caption = "Void POA"
        Me.tbbVoidPOA.Id = 5
        Me.tbbVoidPOA.Name = "tbbVoidPOA"
        '
        'Bar2
        '
        Me.Bar2.BarName = "Custom 2"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 1
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbUnlock, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbSave, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbCancel, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbPrint)})
        Me.Bar2.Text = "Custom 2"
        '
        'tbbUnlock
        '
        Me.tbbUnlock.Caption = "Unlock"
        Me.tbbUnlock.Enabled = False
        Me.tbbUnlock.Glyph = My.Resources.Resources.unlock
        Me.tbbUnlock.Id = 1
        Me.tbbUnlock.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys))
        Me.tbbUnlock.MergeOrder = 100
        Me.tbbUnlock.Name = "tbbUnlock"
        '
        'tbbSave
        '
        Me.tbbSave.Caption = "Save"
        Me.tbbSave.Enabled = False
        Me.tbbSave.Glyph = My.Resources.Resources.save
        Me.tbbSave.Id = 2
        Me.tbbSave.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys))
        Me.tbbSave.MergeOrder = 110
        Me.tbbSave.Name = "tbbSave"
        '
        'tbbCancel
        '
        Me.tbbCancel.Caption = "Cancel"
        Me.tbbCancel.Enabled = False
        Me.tbbCancel.Glyph = My.Resources.Resources.cancelDoc
        Me.tbbCancel.Id = 3
        Me.tbbCancel.MergeOrder = 120
        Me.tbbCancel.Name = "tbbCancel"
        '
        'tbbPrint
        '
        Me.tbbPrint.Caption = "Print"
        Me.tbbPrint.Glyph = My.Resources.Resources.print
        Me.tbbPrint.Id = 5
        Me.tbbPrint.MergeOrder = 130
        Me.tbbPrint.Name = "tbbPrint"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(890, 53)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 650)
        Me.barDockControlBottom.Size = New System.Drawing.Size(890, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 53)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 597)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(890, 53)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 597)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CheckBoxSendEmail)
        Me.Panel1.Controls.Add(Me.CheckBoxPrintReceipt)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.comboGroups)
        Me.Panel1.Controls.Add(Me.gbPayments)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.btnVoid)
        Me.Panel1.Controls.Add(Me.lblVoid)
        Me.Panel1.Controls.Add(Me.btnSaveNew)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.linkAutoPay)
        Me.Panel1.Controls.Add(Me.lvwCharges)
        Me.Panel1.Controls.Add(Me.linkClearSelection)
        Me.Panel1.Controls.Add(Me.txtNotes)
        Me.Panel1.Controls.Add(Me.lblCharges)
        Me.Panel1.Controls.Add(Me.lblNotes)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 53)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(890, 597)
        Me.Panel1.TabIndex = 21
        '
        'CheckBoxSendEmail
        '
        Me.CheckBoxSendEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxSendEmail.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBoxSendEmail.Enabled = False
        Me.CheckBoxSendEmail.ImageKey = "email_gray"
        Me.CheckBoxSendEmail.ImageList = Me.ToggleButtonImageList
        Me.CheckBoxSendEmail.Location = New System.Drawing.Point(596, 551)
        Me.CheckBoxSendEmail.Name = "CheckBoxSendEmail"
        Me.CheckBoxSendEmail.Size = New System.Drawing.Size(44, 40)
        Me.CheckBoxSendEmail.TabIndex = 21
        Me.CheckBoxSendEmail.UseVisualStyleBackColor = True
        '
        'ToggleButtonImageList
        '
        Me.ToggleButtonImageList.ImageStream = CType(resources.GetObject("ToggleButtonImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ToggleButtonImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ToggleButtonImageList.Images.SetKeyName(0, "receipt")
        Me.ToggleButtonImageList.Images.SetKeyName(1, "receipt_gray")
        Me.ToggleButtonImageList.Images.SetKeyName(2, "email")
        Me.ToggleButtonImageList.Images.SetKeyName(3, "email_gray")
        Me.ToggleButtonImageList.Images.SetKeyName(4, "label")
        Me.ToggleButtonImageList.Images.SetKeyName(5, "label_gray")
        '
        'CheckBoxPrintReceipt
        '
        Me.CheckBoxPrintReceipt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxPrintReceipt.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBoxPrintReceipt.Enabled = False
        Me.CheckBoxPrintReceipt.ImageKey = "receipt_gray"
        Me.CheckBoxPrintReceipt.ImageList = Me.ToggleButtonImageList
        Me.CheckBoxPrintReceipt.Location = New System.Drawing.Point(646, 551)
        Me.CheckBoxPrintReceipt.Name = "CheckBoxPrintReceipt"
        Me.CheckBoxPrintReceipt.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.CheckBoxPrintReceipt.Size = New System.Drawing.Size(44, 40)
        Me.CheckBoxPrintReceipt.TabIndex = 22
        Me.CheckBoxPrintReceipt.UseVisualStyleBackColor = True
        '
        'POAForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(890, 650)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.hpMain.SetHelpKeyword(Me, "Pay_on_Account.htm")
        Me.hpMain.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "POAForm"
        Me.hpMain.SetShowHelp(Me, True)
        Me.Text = "Pay on Account"
        Me.gbPayments.ResumeLayout(False)
        CType(Me.ugPayments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.GroupBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
