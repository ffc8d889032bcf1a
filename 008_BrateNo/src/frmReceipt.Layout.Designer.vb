Namespace BrateNo
Partial Class frmReceipt
    Inherits BratenoFormTemplate

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReceipt))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblCustomer = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ReceiptDatePicker = New BrateNo.CustomDatePicker()
        Me.cboUser = New System.Windows.Forms.ComboBox()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.cboCashDrawers = New System.Windows.Forms.ComboBox()
        Me.txtReceiptTime = New System.Windows.Forms.TextBox()
        Me.txtReceiptNumber = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblVoid = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnDeleteCharge = New System.Windows.Forms.Button()
        Me.imlSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.btnMoveDown = New System.Windows.Forms.Button()
        Me.btnMoveUp = New System.Windows.Forms.Button()
        Me.lblReceiptTotal = New System.Windows.Forms.Label()
        Me.cboInstrumentType = New System.Windows.Forms.ComboBox()
        Me.btnClone = New System.Windows.Forms.Button()
        Me.btnEditCharge = New System.Windows.Forms.Button()
        Me.btnAddMultiInstrument = New System.Windows.Forms.Button()
        Me.btnAddInstrument = New System.Windows.Forms.Button()
        Me.lblAddReceiptItem = New System.Windows.Forms.Label()
        Me.gridEntries = New DevExpress.XtraGrid.GridControl()
        Me.gvEntries = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtClone = New System.Windows.Forms.TextBox()
        Me.lblItemCount = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.lvPayments = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblPaymentTotal = New System.Windows.Forms.Label()
        Me.btnPayments = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblReturnTo = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtMemo = New System.Windows.Forms.TextBox()
        Me.ReceivedFromGroupBox = New System.Windows.Forms.GroupBox()
        Me.txtReceivedFrom = New System.Windows.Forms.TextBox()
        Me.hpMain = New System.Windows.Forms.HelpProvider()
        Me.btnSuspend = New System.Windows.Forms.Button()
        Me.chkPrintReceipt = New System.Windows.Forms.CheckBox()
        Me.ToggleButtonImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.chkPrintLabels = New System.Windows.Forms.CheckBox()
        Me.lblPOA = New System.Windows.Forms.Label()
        Me.ImlGr = New System.Windows.Forms.ImageList(Me.components)
        Me.linkDetails = New System.Windows.Forms.LinkLabel()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.mnuReceipt = New DevExpress.XtraBars.BarSubItem()
        Me.tbbPrintReceipt = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbPrintTrackingReceipt = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbViewDetails = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemViewTransactions = New DevExpress.XtraBars.BarButtonItem()
        Me.EmailReceiptBarButton = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbEndorseChecks = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbVoidReceipt = New DevExpress.XtraBars.BarButtonItem()
        Me.VoidERecordingBarButton = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.tbbUnlock = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbSave = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.VendorGroupBox = New System.Windows.Forms.GroupBox()
        Me.VendorTextBox = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.SendEmailCheckBox = New System.Windows.Forms.CheckBox()
        Me.lblProof = New System.Windows.Forms.Label()
        Me.btnSaveNew = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.gridEntries, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvEntries, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.ReceivedFromGroupBox.SuspendLayout()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.VendorGroupBox.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblCustomer)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(264, 104)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Customer"
        '
        'lblCustomer
        '
        Me.lblCustomer.Location = New System.Drawing.Point(16, 24)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(232, 64)
        Me.lblCustomer.TabIndex = 0
        Me.lblCustomer.UseMnemonic = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.ReceiptDatePicker)
        Me.GroupBox3.Controls.Add(Me.cboUser)
        Me.GroupBox3.Controls.Add(Me.lblUser)
        Me.GroupBox3.Controls.Add(Me.cboCashDrawers)
        Me.GroupBox3.Controls.Add(Me.txtReceiptTime)
        Me.GroupBox3.Controls.Add(Me.txtReceiptNumber)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(12, 10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(650, 80)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Receipt Details"
        '
        'ReceiptDatePicker
        '
        Me.ReceiptDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ReceiptDatePicker.Date = Nothing
        Me.ReceiptDatePicker.DefaultDate = Nothing
        Me.ReceiptDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReceiptDatePicker.Location = New System.Drawing.Point(122, 41)
        Me.ReceiptDatePicker.Name = "ReceiptDatePicker"
        Me.ReceiptDatePicker.Size = New System.Drawing.Size(96, 20)
        Me.ReceiptDatePicker.TabIndex = 3
        '
        'cboUser
        '
        Me.cboUser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUser.FormattingEnabled = True
        Me.cboUser.Location = New System.Drawing.Point(449, 41)
        Me.cboUser.Name = "cboUser"
        Me.cboUser.Size = New System.Drawing.Size(121, 21)
        Me.cboUser.TabIndex = 10
        '
        'lblUser
        '
        Me.lblUser.AutoSize = True
        Me.lblUser.Location = New System.Drawing.Point(446, 25)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(32, 13)
        Me.lblUser.TabIndex = 9
        Me.lblUser.Text = "User:"
        '
        'cboCashDrawers
        '
        Me.cboCashDrawers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCashDrawers.FormattingEnabled = True
        Me.cboCashDrawers.Location = New System.Drawing.Point(322, 41)
        Me.cboCashDrawers.Name = "cboCashDrawers"
        Me.cboCashDrawers.Size = New System.Drawing.Size(121, 21)
        Me.cboCashDrawers.TabIndex = 8
        '
        'txtReceiptTime
        '
        Me.txtReceiptTime.Location = New System.Drawing.Point(224, 41)
        Me.txtReceiptTime.Name = "txtReceiptTime"
        Me.txtReceiptTime.Size = New System.Drawing.Size(92, 20)
        Me.txtReceiptTime.TabIndex = 6
        '
        'txtReceiptNumber
        '
        Me.txtReceiptNumber.Enabled = False
        Me.txtReceiptNumber.Location = New System.Drawing.Point(16, 41)
        Me.txtReceiptNumber.Name = "txtReceiptNumber"
        Me.txtReceiptNumber.Size = New System.Drawing.Size(100, 20)
        Me.txtReceiptNumber.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(221, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Receipt Time:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(119, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Receipt Date:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Receipt Number:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(319, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Cash Drawer:"
        '
        'lblVoid
        '
        Me.lblVoid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVoid.AutoEllipsis = True
        Me.lblVoid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblVoid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVoid.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVoid.Image = CType(resources.GetObject("lblVoid.Image"), System.Drawing.Image)
        Me.lblVoid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVoid.Location = New System.Drawing.Point(0, 5)
        Me.lblVoid.Name = "lblVoid"
        Me.lblVoid.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.lblVoid.Size = New System.Drawing.Size(264, 27)
        Me.lblVoid.TabIndex = 7
        Me.lblVoid.Text = "      This receipt has been voided"
        Me.lblVoid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVoid.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.btnDeleteCharge)
        Me.GroupBox4.Controls.Add(Me.btnMoveDown)
        Me.GroupBox4.Controls.Add(Me.btnMoveUp)
        Me.GroupBox4.Controls.Add(Me.lblReceiptTotal)
        Me.GroupBox4.Controls.Add(Me.cboInstrumentType)
        Me.GroupBox4.Controls.Add(Me.btnClone)
        Me.GroupBox4.Controls.Add(Me.btnEditCharge)
        Me.GroupBox4.Controls.Add(Me.btnAddMultiInstrument)
        Me.GroupBox4.Controls.Add(Me.btnAddInstrument)
        Me.GroupBox4.Controls.Add(Me.lblAddReceiptItem)
        Me.GroupBox4.Controls.Add(Me.gridEntries)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.txtClone)
        Me.GroupBox4.Controls.Add(Me.lblItemCount)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(12, 98)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(650, 325)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Charges"
        '
        'btnDeleteCharge
        '
        Me.btnDeleteCharge.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteCharge.FlatAppearance.BorderSize = 0
        Me.btnDeleteCharge.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteCharge.ImageKey = "Delete"
        Me.btnDeleteCharge.ImageList = Me.imlSmall
        Me.btnDeleteCharge.Location = New System.Drawing.Point(506, 56)
        Me.btnDeleteCharge.Name = "btnDeleteCharge"
        Me.btnDeleteCharge.Size = New System.Drawing.Size(24, 23)
        Me.btnDeleteCharge.TabIndex = 6
        Me.btnDeleteCharge.UseVisualStyleBackColor = True
        '
        'imlSmall
        '
        Me.imlSmall.ImageStream = CType(resources.GetObject("imlSmall.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlSmall.TransparentColor = System.Drawing.Color.Empty
        Me.imlSmall.Images.SetKeyName(0, "labels")
        Me.imlSmall.Images.SetKeyName(1, "labels_gray")
        Me.imlSmall.Images.SetKeyName(2, "receipt")
        Me.imlSmall.Images.SetKeyName(3, "receipt_gray")
        Me.imlSmall.Images.SetKeyName(4, "MoveUp")
        Me.imlSmall.Images.SetKeyName(5, "MoveDown")
        Me.imlSmall.Images.SetKeyName(6, "Delete")
        '
        'btnMoveDown
        '
        Me.btnMoveDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveDown.FlatAppearance.BorderSize = 0
        Me.btnMoveDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveDown.ImageKey = "MoveDown"
        Me.btnMoveDown.ImageList = Me.imlSmall
        Me.btnMoveDown.Location = New System.Drawing.Point(484, 56)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(24, 23)
        Me.btnMoveDown.TabIndex = 5
        Me.btnMoveDown.UseVisualStyleBackColor = True
        '
        'btnMoveUp
        '
        Me.btnMoveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveUp.FlatAppearance.BorderSize = 0
        Me.btnMoveUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveUp.ImageKey = "MoveUp"
        Me.btnMoveUp.ImageList = Me.imlSmall
        Me.btnMoveUp.Location = New System.Drawing.Point(462, 56)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Size = New System.Drawing.Size(24, 23)
        Me.btnMoveUp.TabIndex = 4
        Me.btnMoveUp.UseVisualStyleBackColor = True
        '
        'lblReceiptTotal
        '
        Me.lblReceiptTotal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblReceiptTotal.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReceiptTotal.Location = New System.Drawing.Point(144, 286)
        Me.lblReceiptTotal.Name = "lblReceiptTotal"
        Me.lblReceiptTotal.Size = New System.Drawing.Size(386, 23)
        Me.lblReceiptTotal.TabIndex = 12
        Me.lblReceiptTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboInstrumentType
        '
        Me.cboInstrumentType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboInstrumentType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboInstrumentType.Location = New System.Drawing.Point(16, 42)
        Me.cboInstrumentType.Name = "cboInstrumentType"
        Me.cboInstrumentType.Size = New System.Drawing.Size(306, 21)
        Me.cboInstrumentType.TabIndex = 1
        '
        'btnClone
        '
        Me.btnClone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClone.Location = New System.Drawing.Point(538, 113)
        Me.btnClone.Name = "btnClone"
        Me.btnClone.Size = New System.Drawing.Size(45, 23)
        Me.btnClone.TabIndex = 8
        Me.btnClone.Text = "&Clone"
        Me.btnClone.UseVisualStyleBackColor = True
        '
        'btnEditCharge
        '
        Me.btnEditCharge.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditCharge.Location = New System.Drawing.Point(538, 85)
        Me.btnEditCharge.Name = "btnEditCharge"
        Me.btnEditCharge.Size = New System.Drawing.Size(96, 23)
        Me.btnEditCharge.TabIndex = 7
        Me.btnEditCharge.Text = "E&dit..."
        Me.btnEditCharge.UseVisualStyleBackColor = True
        '
        'btnAddMultiInstrument
        '
        Me.btnAddMultiInstrument.Location = New System.Drawing.Point(379, 40)
        Me.btnAddMultiInstrument.Name = "btnAddMultiInstrument"
        Me.btnAddMultiInstrument.Size = New System.Drawing.Size(69, 23)
        Me.btnAddMultiInstrument.TabIndex = 13
        Me.btnAddMultiInstrument.Text = "Add &Multi"
        Me.btnAddMultiInstrument.UseVisualStyleBackColor = True
        Me.btnAddMultiInstrument.Visible = False
        '
        'btnAddInstrument
        '
        Me.btnAddInstrument.Location = New System.Drawing.Point(328, 40)
        Me.btnAddInstrument.Name = "btnAddInstrument"
        Me.btnAddInstrument.Size = New System.Drawing.Size(45, 23)
        Me.btnAddInstrument.TabIndex = 2
        Me.btnAddInstrument.Text = "&Add"
        Me.btnAddInstrument.UseVisualStyleBackColor = True
        '
        'lblAddReceiptItem
        '
        Me.lblAddReceiptItem.AutoSize = True
        Me.lblAddReceiptItem.Location = New System.Drawing.Point(13, 24)
        Me.lblAddReceiptItem.Name = "lblAddReceiptItem"
        Me.lblAddReceiptItem.Size = New System.Drawing.Size(92, 13)
        Me.lblAddReceiptItem.TabIndex = 0
        Me.lblAddReceiptItem.Text = "Add Receipt Item:"
        '
        'gridEntries
        '
        Me.gridEntries.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridEntries.Location = New System.Drawing.Point(16, 85)
        Me.gridEntries.MainView = Me.gvEntries
        Me.gridEntries.Name = "gridEntries"
        Me.gridEntries.Size = New System.Drawing.Size(514, 200)
        Me.gridEntries.TabIndex = 3
        Me.gridEntries.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvEntries})
        '
        'gvEntries
        '
        Me.gvEntries.GridControl = Me.gridEntries
        Me.gvEntries.IndicatorWidth = 24
        Me.gvEntries.Name = "gvEntries"
        Me.gvEntries.OptionsBehavior.Editable = False
        Me.gvEntries.OptionsCustomization.AllowFilter = False
        Me.gvEntries.OptionsCustomization.AllowGroup = False
        Me.gvEntries.OptionsCustomization.AllowSort = False
        Me.gvEntries.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvEntries.OptionsSelection.MultiSelect = True
        Me.gvEntries.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.gvEntries.OptionsView.ShowGroupPanel = False
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(589, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 15)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "X"
        '
        'txtClone
        '
        Me.txtClone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtClone.Location = New System.Drawing.Point(609, 115)
        Me.txtClone.Name = "txtClone"
        Me.txtClone.Size = New System.Drawing.Size(25, 20)
        Me.txtClone.TabIndex = 10
        '
        'lblItemCount
        '
        Me.lblItemCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblItemCount.Location = New System.Drawing.Point(13, 285)
        Me.lblItemCount.Name = "lblItemCount"
        Me.lblItemCount.Size = New System.Drawing.Size(125, 24)
        Me.lblItemCount.TabIndex = 11
        Me.lblItemCount.Text = "Item"
        Me.lblItemCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.lvPayments)
        Me.GroupBox5.Controls.Add(Me.lblPaymentTotal)
        Me.GroupBox5.Controls.Add(Me.btnPayments)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Location = New System.Drawing.Point(12, 431)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(650, 152)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Payments"
        '
        'lvPayments
        '
        Me.lvPayments.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvPayments.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvPayments.FullRowSelect = True
        Me.lvPayments.GridLines = True
        Me.lvPayments.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvPayments.Location = New System.Drawing.Point(16, 24)
        Me.lvPayments.MultiSelect = False
        Me.lvPayments.Name = "lvPayments"
        Me.lvPayments.Size = New System.Drawing.Size(514, 88)
        Me.lvPayments.TabIndex = 0
        Me.lvPayments.UseCompatibleStateImageBehavior = False
        Me.lvPayments.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Payment Type"
        Me.ColumnHeader1.Width = 132
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Amount"
        Me.ColumnHeader2.Width = 97
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Reference"
        Me.ColumnHeader3.Width = 158
        '
        'lblPaymentTotal
        '
        Me.lblPaymentTotal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPaymentTotal.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentTotal.Location = New System.Drawing.Point(16, 115)
        Me.lblPaymentTotal.Name = "lblPaymentTotal"
        Me.lblPaymentTotal.Size = New System.Drawing.Size(514, 23)
        Me.lblPaymentTotal.TabIndex = 1
        Me.lblPaymentTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnPayments
        '
        Me.btnPayments.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPayments.Location = New System.Drawing.Point(538, 24)
        Me.btnPayments.Name = "btnPayments"
        Me.btnPayments.Size = New System.Drawing.Size(96, 23)
        Me.btnPayments.TabIndex = 2
        Me.btnPayments.Text = "&Payments..."
        Me.btnPayments.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.lblReturnTo)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(3, 114)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(264, 104)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Return To"
        '
        'lblReturnTo
        '
        Me.lblReturnTo.Location = New System.Drawing.Point(16, 24)
        Me.lblReturnTo.Name = "lblReturnTo"
        Me.lblReturnTo.Size = New System.Drawing.Size(232, 64)
        Me.lblReturnTo.TabIndex = 0
        Me.lblReturnTo.UseMnemonic = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.txtMemo)
        Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox6.Location = New System.Drawing.Point(3, 330)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(264, 128)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Receipt Memo"
        '
        'txtMemo
        '
        Me.txtMemo.AcceptsReturn = True
        Me.txtMemo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMemo.Location = New System.Drawing.Point(16, 24)
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMemo.Size = New System.Drawing.Size(232, 88)
        Me.txtMemo.TabIndex = 1
        '
        'ReceivedFromGroupBox
        '
        Me.ReceivedFromGroupBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReceivedFromGroupBox.Controls.Add(Me.txtReceivedFrom)
        Me.ReceivedFromGroupBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ReceivedFromGroupBox.Location = New System.Drawing.Point(3, 276)
        Me.ReceivedFromGroupBox.Name = "ReceivedFromGroupBox"
        Me.ReceivedFromGroupBox.Size = New System.Drawing.Size(264, 48)
        Me.ReceivedFromGroupBox.TabIndex = 3
        Me.ReceivedFromGroupBox.TabStop = False
        Me.ReceivedFromGroupBox.Text = "Received From"
        '
        'txtReceivedFrom
        '
        Me.txtReceivedFrom.Location = New System.Drawing.Point(16, 19)
        Me.txtReceivedFrom.MaxLength = 50
        Me.txtReceivedFrom.Name = "txtReceivedFrom"
        Me.txtReceivedFrom.Size = New System.Drawing.Size(232, 20)
        Me.txtReceivedFrom.TabIndex = 0
        '
        'btnSuspend
        '
        Me.btnSuspend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSuspend.Location = New System.Drawing.Point(861, 601)
        Me.btnSuspend.Name = "btnSuspend"
        Me.btnSuspend.Size = New System.Drawing.Size(89, 23)
        Me.btnSuspend.TabIndex = 10
        Me.btnSuspend.Text = "S&uspend"
        Me.btnSuspend.UseVisualStyleBackColor = True
        '
        'chkPrintReceipt
        '
        Me.chkPrintReceipt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPrintReceipt.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkPrintReceipt.ImageKey = "receipt_gray"
        Me.chkPrintReceipt.ImageList = Me.ToggleButtonImageList
        Me.chkPrintReceipt.Location = New System.Drawing.Point(740, 584)
        Me.chkPrintReceipt.Name = "chkPrintReceipt"
        Me.chkPrintReceipt.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.chkPrintReceipt.Size = New System.Drawing.Size(44, 40)
        Me.chkPrintReceipt.TabIndex = 6
        Me.chkPrintReceipt.UseVisualStyleBackColor = True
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
        'chkPrintLabels
        '
        Me.chkPrintLabels.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPrintLabels.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkPrintLabels.ImageKey = "label_gray"
        Me.chkPrintLabels.ImageList = Me.ToggleButtonImageList
        Me.chkPrintLabels.Location = New System.Drawing.Point(790, 584)
        Me.chkPrintLabels.Name = "chkPrintLabels"
        Me.chkPrintLabels.Size = New System.Drawing.Size(44, 40)
        Me.chkPrintLabels.TabIndex = 7
        Me.chkPrintLabels.UseVisualStyleBackColor = True
        '
        'lblPOA
        '
        Me.lblPOA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPOA.AutoEllipsis = True
        Me.lblPOA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPOA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPOA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPOA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPOA.ImageKey = "OK.bmp"
        Me.lblPOA.ImageList = Me.ImlGr
        Me.lblPOA.Location = New System.Drawing.Point(0, 9)
        Me.lblPOA.Name = "lblPOA"
        Me.lblPOA.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.lblPOA.Size = New System.Drawing.Size(264, 27)
        Me.lblPOA.TabIndex = 2
        Me.lblPOA.Text = "      Payment status"
        Me.lblPOA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPOA.Visible = False
        '
        'ImlGr
        '
        Me.ImlGr.ImageStream = CType(resources.GetObject("ImlGr.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImlGr.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImlGr.Images.SetKeyName(0, "OK.bmp")
        '
        'linkDetails
        '
        Me.linkDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.linkDetails.AutoSize = True
        Me.linkDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.linkDetails.Location = New System.Drawing.Point(205, 15)
        Me.linkDetails.Name = "linkDetails"
        Me.linkDetails.Size = New System.Drawing.Size(39, 13)
        Me.linkDetails.TabIndex = 15
        Me.linkDetails.TabStop = True
        Me.linkDetails.Text = "Details"
        Me.linkDetails.Visible = False
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.Bar2})
        Me.BarManager1.Controller = Me.BarAndDockingController1
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.mnuReceipt, Me.tbbUnlock, Me.tbbSave, Me.tbbCancel, Me.tbbPrint, Me.tbbPrintReceipt, Me.tbbViewDetails, Me.tbbEndorseChecks, Me.tbbVoidReceipt, Me.tbbPrintTrackingReceipt, Me.VoidERecordingBarButton, Me.EmailReceiptBarButton, Me.BarButtonItemViewTransactions})
        Me.BarManager1.MainMenu = Me.Bar1
        Me.BarManager1.MaxItemId = 13
        Me.BarManager1.ShowFullMenus = True
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 1"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuReceipt)})
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Custom 1"
        '
        'mnuReceipt
        '
        Me.mnuReceipt.Caption = "&Receipt"
        Me.mnuReceipt.Id = 0
        Me.mnuReceipt.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbPrintReceipt), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbPrintTrackingReceipt), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbViewDetails, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemViewTransactions), New DevExpress.XtraBars.LinkPersistInfo(Me.EmailReceiptBarButton, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbEndorseChecks), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbVoidReceipt), New DevExpress.XtraBars.LinkPersistInfo(Me.VoidERecordingBarButton)})
        Me.mnuReceipt.MergeOrder = 500
        Me.mnuReceipt.Name = "mnuReceipt"
        '
        'tbbPrintReceipt
        '
        Me.tbbPrintReceipt.Caption = "Print Receipt"
        Me.tbbPrintReceipt.Id = 5
        Me.tbbPrintReceipt.Name = "tbbPrintReceipt"
        '
        'tbbPrintTrackingReceipt
        '
        Me.tbbPrintTrackingReceipt.Caption = "Print Tracking Receipt"
        Me.tbbPrintTrackingReceipt.Id = 9
        Me.tbbPrintTrackingReceipt.Name = "tbbPrintTrackingReceipt"
        '
        'tbbViewDetails
        '
        Me.tbbViewDetails.Caption = "View Details"
        Me.tbbViewDetails.Glyph = My.Resources.Resources.eventDetails
        Me.tbbViewDetails.Id = 6
        Me.tbbViewDetails.Name = "tbbViewDetails"
        '
        'BarButtonItemViewTransactions
        '
        Me.BarButtonItemViewTransactions.Caption = "View Transactions"
        Me.BarButtonItemViewTransactions.Glyph = My.Resources.Resources.Transactions
        Me.BarButtonItemViewTransactions.Id = 12
        Me.BarButtonItemViewTransactions.Name = "BarButtonItemViewTransactions"
        '
        'EmailReceiptBarButton
        '
        Me.EmailReceiptBarButton.Caption = "Email Receipt"
        Me.EmailReceiptBarButton.Enabled = False
        Me.EmailReceiptBarButton.Id = 11
        Me.EmailReceiptBarButton.Name = "EmailReceiptBarButton"
        '
        'tbbEndorseChecks
        '
        Me.tbbEndorseChecks.Caption = "Endorse Checks..."
        Me.tbbEndorseChecks.Id = 7
        Me.tbbEndorseChecks.Name = "tbbEndorseChecks"
        '
        'tbbVoidReceipt
        '
        Me.tbbVoidReceipt.Caption = "Void Receipt"
        Me.tbbVoidReceipt.Id = 8
        Me.tbbVoidReceipt.Name = "tbbVoidReceipt"
        '
        'VoidERecordingBarButton
        '
        Me.VoidERecordingBarButton.Caption = "Void eRecorded Receipt"
        Me.VoidERecordingBarButton.Id = 10
        Me.VoidERecordingBarButton.Name = "VoidERecordingBarButton"
        Me.VoidERecordingBarButton.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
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
        Me.tbbUnlock.Glyph = My.Resources.Resources.unlock
        Me.tbbUnlock.Id = 1
        Me.tbbUnlock.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U))
        Me.tbbUnlock.MergeOrder = 100
        Me.tbbUnlock.Name = "tbbUnlock"
        '
        'tbbSave
        '
        Me.tbbSave.Caption = "Save"
        Me.tbbSave.Glyph = My.Resources.Resources.save
        Me.tbbSave.Id = 2
        Me.tbbSave.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S))
        Me.tbbSave.MergeOrder = 110
        Me.tbbSave.Name = "tbbSave"
        '
        'tbbCancel
        '
        Me.tbbCancel.Caption = "Cancel"
        Me.tbbCancel.Glyph = My.Resources.Resources.cancelDoc
        Me.tbbCancel.Id = 3
        Me.tbbCancel.MergeOrder = 120
        Me.tbbCancel.Name = "tbbCancel"
        '
        'tbbPrint
        '
        Me.tbbPrint.Caption = "Print"
        Me.tbbPrint.Glyph = My.Resources.Resources.print
        Me.tbbPrint.Id = 4
        Me.tbbPrint.MergeOrder = 130
        Me.tbbPrint.Name = "tbbPrint"
        '
        'BarAndDockingController1
        '
        Me.BarAndDockingController1.PropertiesBar.AllowLinkLighting = False
        Me.BarAndDockingController1.PropertiesBar.DefaultGlyphSize = New System.Drawing.Size(16, 16)
        Me.BarAndDockingController1.PropertiesBar.DefaultLargeGlyphSize = New System.Drawing.Size(32, 32)
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(962, 53)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 689)
        Me.barDockControlBottom.Size = New System.Drawing.Size(962, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 53)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 636)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(962, 53)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 636)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel1.Controls.Add(Me.SendEmailCheckBox)
        Me.Panel1.Controls.Add(Me.lblProof)
        Me.Panel1.Controls.Add(Me.btnSaveNew)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.chkPrintLabels)
        Me.Panel1.Controls.Add(Me.chkPrintReceipt)
        Me.Panel1.Controls.Add(Me.btnSuspend)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.GroupBox5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 53)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(962, 636)
        Me.Panel1.TabIndex = 16
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBox1)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBox2)
        Me.FlowLayoutPanel1.Controls.Add(Me.VendorGroupBox)
        Me.FlowLayoutPanel1.Controls.Add(Me.ReceivedFromGroupBox)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBox6)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel2)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(672, 6)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(287, 514)
        Me.FlowLayoutPanel1.TabIndex = 4
        '
        'VendorGroupBox
        '
        Me.VendorGroupBox.Controls.Add(Me.VendorTextBox)
        Me.VendorGroupBox.Location = New System.Drawing.Point(3, 224)
        Me.VendorGroupBox.Name = "VendorGroupBox"
        Me.VendorGroupBox.Size = New System.Drawing.Size(264, 46)
        Me.VendorGroupBox.TabIndex = 2
        Me.VendorGroupBox.TabStop = False
        Me.VendorGroupBox.Text = "eVendor"
        Me.VendorGroupBox.Visible = False
        '
        'VendorTextBox
        '
        Me.VendorTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VendorTextBox.Location = New System.Drawing.Point(16, 19)
        Me.VendorTextBox.Name = "VendorTextBox"
        Me.VendorTextBox.ReadOnly = True
        Me.VendorTextBox.Size = New System.Drawing.Size(232, 20)
        Me.VendorTextBox.TabIndex = 16
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.linkDetails)
        Me.Panel2.Controls.Add(Me.lblPOA)
        Me.Panel2.Controls.Add(Me.lblVoid)
        Me.Panel2.Location = New System.Drawing.Point(4, 461)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 0, 3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(273, 41)
        Me.Panel2.TabIndex = 5
        '
        'SendEmailCheckBox
        '
        Me.SendEmailCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SendEmailCheckBox.Appearance = System.Windows.Forms.Appearance.Button
        Me.SendEmailCheckBox.ImageKey = "email_gray"
        Me.SendEmailCheckBox.ImageList = Me.ToggleButtonImageList
        Me.SendEmailCheckBox.Location = New System.Drawing.Point(690, 584)
        Me.SendEmailCheckBox.Name = "SendEmailCheckBox"
        Me.SendEmailCheckBox.Size = New System.Drawing.Size(44, 40)
        Me.SendEmailCheckBox.TabIndex = 5
        Me.SendEmailCheckBox.UseVisualStyleBackColor = True
        '
        'lblProof
        '
        Me.lblProof.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProof.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProof.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProof.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblProof.Location = New System.Drawing.Point(12, 592)
        Me.lblProof.Name = "lblProof"
        Me.lblProof.Size = New System.Drawing.Size(530, 23)
        Me.lblProof.TabIndex = 2
        Me.lblProof.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSaveNew
        '
        Me.btnSaveNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveNew.Location = New System.Drawing.Point(861, 572)
        Me.btnSaveNew.Name = "btnSaveNew"
        Me.btnSaveNew.Size = New System.Drawing.Size(89, 23)
        Me.btnSaveNew.TabIndex = 9
        Me.btnSaveNew.Text = "Save && &New"
        Me.btnSaveNew.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(861, 543)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(89, 23)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "&Save && Close"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'frmReceipt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScroll = True
        Me.AutoScrollMinSize = New System.Drawing.Size(832, 544)
        Me.ClientSize = New System.Drawing.Size(962, 689)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.hpMain.SetHelpKeyword(Me, "Add_A_Receipt.htm")
        Me.hpMain.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.KeyPreview = True
        Me.Name = "frmReceipt"
        Me.hpMain.SetShowHelp(Me, True)
        Me.Text = "Receipt"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.gridEntries, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvEntries, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ReceivedFromGroupBox.ResumeLayout(False)
        Me.ReceivedFromGroupBox.PerformLayout()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.VendorGroupBox.ResumeLayout(False)
        Me.VendorGroupBox.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
