Namespace BrateNo.Forms.ReceiptingAndPayments
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdjustmentReceiptForm
    Inherits BratenoFormTemplate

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdjustmentReceiptForm))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.PanelContent = New System.Windows.Forms.Panel()
        Me.LabelAdustmentTypeDescription = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LabelAffectsCashMessage = New System.Windows.Forms.Label()
        Me.LabelPositiveNegativeMessage = New System.Windows.Forms.Label()
        Me.LabelRevenueAccount = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelVoid = New System.Windows.Forms.Label()
        Me.ButtonSaveAndNew = New System.Windows.Forms.Button()
        Me.ButtonSaveAndClose = New System.Windows.Forms.Button()
        Me.TextBoxNotes = New System.Windows.Forms.TextBox()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.gbPayments = New System.Windows.Forms.GroupBox()
        Me.TextBoxReferenceNumber = New System.Windows.Forms.TextBox()
        Me.TextBoxAmount = New BrateNo.Controls.Core.BrateNoMoneyTextBox()
        Me.ComboBoxAdjustmentTypes = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.ComboBoxPaymentTypes = New System.Windows.Forms.ComboBox()
        Me.lblReference = New Infragistics.Win.Misc.UltraLabel()
        Me.lblPaymentType = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.GroupBoxDetails = New System.Windows.Forms.GroupBox()
        Me.TextBoxTime = New BrateNo.Controls.Core.BrateNoTimeTextBox()
        Me.DatePickerAdjustmentDate = New CustomDatePicker()
        Me.ComboBoxCashDrawer = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxReceiptNumber = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LabelReceiptNumber = New System.Windows.Forms.Label()
        Me.BarManagerAdjustmentMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.BarSubMenuAdjustment = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItemAdjustmentDetails = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemViewTransactions = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemVoidAdjustment = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.tbbPrintPOA = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbEmailPOA = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbViewDetails = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbEndorseChecks = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.PanelContent.SuspendLayout()
        Me.gbPayments.SuspendLayout()
        Me.GroupBoxDetails.SuspendLayout()
        CType(Me.BarManagerAdjustmentMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelContent
        '
        Me.PanelContent.Controls.Add(Me.LabelAdustmentTypeDescription)
        Me.PanelContent.Controls.Add(Me.Label5)
        Me.PanelContent.Controls.Add(Me.LabelAffectsCashMessage)
        Me.PanelContent.Controls.Add(Me.LabelPositiveNegativeMessage)
        Me.PanelContent.Controls.Add(Me.LabelRevenueAccount)
        Me.PanelContent.Controls.Add(Me.Label3)
        Me.PanelContent.Controls.Add(Me.LabelVoid)
        Me.PanelContent.Controls.Add(Me.ButtonSaveAndNew)
        Me.PanelContent.Controls.Add(Me.ButtonSaveAndClose)
        Me.PanelContent.Controls.Add(Me.TextBoxNotes)
        Me.PanelContent.Controls.Add(Me.lblNotes)
        Me.PanelContent.Controls.Add(Me.gbPayments)
        Me.PanelContent.Controls.Add(Me.GroupBoxDetails)
        Me.PanelContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContent.Location = New System.Drawing.Point(0, 22)
        Me.PanelContent.Name = "PanelContent"
        Me.PanelContent.Size = New System.Drawing.Size(940, 449)
        Me.PanelContent.TabIndex = 0
        '
        'LabelAdustmentTypeDescription
        '
        Me.LabelAdustmentTypeDescription.AutoSize = True
        Me.LabelAdustmentTypeDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAdustmentTypeDescription.Location = New System.Drawing.Point(610, 41)
        Me.LabelAdustmentTypeDescription.Name = "LabelAdustmentTypeDescription"
        Me.LabelAdustmentTypeDescription.Size = New System.Drawing.Size(180, 16)
        Me.LabelAdustmentTypeDescription.TabIndex = 25
        Me.LabelAdustmentTypeDescription.Text = "Adjustment Type Description"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(579, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(222, 16)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Adjustment Type Description"
        '
        'LabelAffectsCashMessage
        '
        Me.LabelAffectsCashMessage.AutoSize = True
        Me.LabelAffectsCashMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAffectsCashMessage.Location = New System.Drawing.Point(579, 153)
        Me.LabelAffectsCashMessage.Name = "LabelAffectsCashMessage"
        Me.LabelAffectsCashMessage.Size = New System.Drawing.Size(142, 16)
        Me.LabelAffectsCashMessage.TabIndex = 23
        Me.LabelAffectsCashMessage.Text = "Affects Cash Message"
        '
        'LabelPositiveNegativeMessage
        '
        Me.LabelPositiveNegativeMessage.AutoSize = True
        Me.LabelPositiveNegativeMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPositiveNegativeMessage.Location = New System.Drawing.Point(579, 128)
        Me.LabelPositiveNegativeMessage.Name = "LabelPositiveNegativeMessage"
        Me.LabelPositiveNegativeMessage.Size = New System.Drawing.Size(174, 16)
        Me.LabelPositiveNegativeMessage.TabIndex = 22
        Me.LabelPositiveNegativeMessage.Text = "Positive Negative Message"
        '
        'LabelRevenueAccount
        '
        Me.LabelRevenueAccount.AutoSize = True
        Me.LabelRevenueAccount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRevenueAccount.Location = New System.Drawing.Point(610, 89)
        Me.LabelRevenueAccount.Name = "LabelRevenueAccount"
        Me.LabelRevenueAccount.Size = New System.Drawing.Size(114, 16)
        Me.LabelRevenueAccount.TabIndex = 21
        Me.LabelRevenueAccount.Text = "Revenue Account"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(579, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(129, 16)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Revenue Account"
        '
        'LabelVoid
        '
        Me.LabelVoid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelVoid.AutoEllipsis = True
        Me.LabelVoid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelVoid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVoid.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVoid.Image = CType(resources.GetObject("LabelVoid.Image"), System.Drawing.Image)
        Me.LabelVoid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelVoid.Location = New System.Drawing.Point(23, 413)
        Me.LabelVoid.Name = "LabelVoid"
        Me.LabelVoid.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.LabelVoid.Size = New System.Drawing.Size(245, 27)
        Me.LabelVoid.TabIndex = 10
        Me.LabelVoid.Text = "       This Adjustment Has Been Voided"
        Me.LabelVoid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelVoid.Visible = False
        '
        'ButtonSaveAndNew
        '
        Me.ButtonSaveAndNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSaveAndNew.Location = New System.Drawing.Point(825, 415)
        Me.ButtonSaveAndNew.Name = "ButtonSaveAndNew"
        Me.ButtonSaveAndNew.Size = New System.Drawing.Size(95, 23)
        Me.ButtonSaveAndNew.TabIndex = 4
        Me.ButtonSaveAndNew.Text = "Save && New"
        Me.ButtonSaveAndNew.UseVisualStyleBackColor = True
        '
        'ButtonSaveAndClose
        '
        Me.ButtonSaveAndClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSaveAndClose.Location = New System.Drawing.Point(725, 415)
        Me.ButtonSaveAndClose.Name = "ButtonSaveAndClose"
        Me.ButtonSaveAndClose.Size = New System.Drawing.Size(95, 23)
        Me.ButtonSaveAndClose.TabIndex = 3
        Me.ButtonSaveAndClose.Text = "Save && Close"
        Me.ButtonSaveAndClose.UseVisualStyleBackColor = True
        '
        'TextBoxNotes
        '
        Me.TextBoxNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBoxNotes.Location = New System.Drawing.Point(23, 188)
        Me.TextBoxNotes.Multiline = True
        Me.TextBoxNotes.Name = "TextBoxNotes"
        Me.TextBoxNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxNotes.Size = New System.Drawing.Size(897, 221)
        Me.TextBoxNotes.TabIndex = 2
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.Location = New System.Drawing.Point(20, 171)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(38, 13)
        Me.lblNotes.TabIndex = 6
        Me.lblNotes.Text = "Notes:"
        '
        'gbPayments
        '
        Me.gbPayments.Controls.Add(Me.TextBoxReferenceNumber)
        Me.gbPayments.Controls.Add(Me.TextBoxAmount)
        Me.gbPayments.Controls.Add(Me.ComboBoxAdjustmentTypes)
        Me.gbPayments.Controls.Add(Me.Label1)
        Me.gbPayments.Controls.Add(Me.UltraLabel2)
        Me.gbPayments.Controls.Add(Me.ComboBoxPaymentTypes)
        Me.gbPayments.Controls.Add(Me.lblReference)
        Me.gbPayments.Controls.Add(Me.lblPaymentType)
        Me.gbPayments.Controls.Add(Me.UltraLabel1)
        Me.gbPayments.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbPayments.Location = New System.Drawing.Point(3, 89)
        Me.gbPayments.Name = "gbPayments"
        Me.gbPayments.Size = New System.Drawing.Size(562, 79)
        Me.gbPayments.TabIndex = 1
        Me.gbPayments.TabStop = False
        Me.gbPayments.Text = "Adjustment Details"
        '
        'TextBoxReferenceNumber
        '
        Me.TextBoxReferenceNumber.Location = New System.Drawing.Point(417, 41)
        Me.TextBoxReferenceNumber.Name = "TextBoxReferenceNumber"
        Me.TextBoxReferenceNumber.Size = New System.Drawing.Size(139, 20)
        Me.TextBoxReferenceNumber.TabIndex = 3
        '
        'TextBoxAmount
        '
        Me.TextBoxAmount.AmountIsAlwaysNegative = False
        Me.TextBoxAmount.AmountIsAlwaysPositive = False
        Me.TextBoxAmount.DisplayNegativeAmountInRed = False
        Me.TextBoxAmount.Location = New System.Drawing.Point(309, 41)
        Me.TextBoxAmount.Name = "TextBoxAmount"
        Me.TextBoxAmount.OnlyAllowIntegers = False
        Me.TextBoxAmount.Size = New System.Drawing.Size(101, 20)
        Me.TextBoxAmount.TabIndex = 2
        '
        'ComboBoxAdjustmentTypes
        '
        Me.ComboBoxAdjustmentTypes.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBoxAdjustmentTypes.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBoxAdjustmentTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAdjustmentTypes.FormattingEnabled = True
        Me.ComboBoxAdjustmentTypes.Location = New System.Drawing.Point(20, 41)
        Me.ComboBoxAdjustmentTypes.Name = "ComboBoxAdjustmentTypes"
        Me.ComboBoxAdjustmentTypes.Size = New System.Drawing.Size(137, 21)
        Me.ComboBoxAdjustmentTypes.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Type:"
        '
        'UltraLabel2
        '
        Appearance1.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel2.Appearance = Appearance1
        Me.UltraLabel2.Location = New System.Drawing.Point(417, 25)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(72, 16)
        Me.UltraLabel2.TabIndex = 17
        Me.UltraLabel2.Text = "Reference:"
        '
        'ComboBoxPaymentTypes
        '
        Me.ComboBoxPaymentTypes.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBoxPaymentTypes.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBoxPaymentTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPaymentTypes.FormattingEnabled = True
        Me.ComboBoxPaymentTypes.Location = New System.Drawing.Point(165, 41)
        Me.ComboBoxPaymentTypes.Name = "ComboBoxPaymentTypes"
        Me.ComboBoxPaymentTypes.Size = New System.Drawing.Size(137, 21)
        Me.ComboBoxPaymentTypes.TabIndex = 1
        '
        'lblReference
        '
        Appearance4.TextHAlign = Infragistics.Win.HAlign.Left
        Me.lblReference.Appearance = Appearance4
        Me.lblReference.Location = New System.Drawing.Point(417, 35)
        Me.lblReference.Name = "lblReference"
        Me.lblReference.Size = New System.Drawing.Size(104, 16)
        Me.lblReference.TabIndex = 4
        '
        'lblPaymentType
        '
        Appearance2.TextHAlign = Infragistics.Win.HAlign.Left
        Me.lblPaymentType.Appearance = Appearance2
        Me.lblPaymentType.Location = New System.Drawing.Point(161, 25)
        Me.lblPaymentType.Name = "lblPaymentType"
        Me.lblPaymentType.Size = New System.Drawing.Size(104, 16)
        Me.lblPaymentType.TabIndex = 0
        Me.lblPaymentType.Text = "Payment Type:"
        '
        'UltraLabel1
        '
        Appearance3.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel1.Appearance = Appearance3
        Me.UltraLabel1.Location = New System.Drawing.Point(308, 25)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(72, 16)
        Me.UltraLabel1.TabIndex = 2
        Me.UltraLabel1.Text = "Amount:"
        '
        'GroupBoxDetails
        '
        Me.GroupBoxDetails.Controls.Add(Me.TextBoxTime)
        Me.GroupBoxDetails.Controls.Add(Me.DatePickerAdjustmentDate)
        Me.GroupBoxDetails.Controls.Add(Me.ComboBoxCashDrawer)
        Me.GroupBoxDetails.Controls.Add(Me.Label2)
        Me.GroupBoxDetails.Controls.Add(Me.TextBoxReceiptNumber)
        Me.GroupBoxDetails.Controls.Add(Me.Label10)
        Me.GroupBoxDetails.Controls.Add(Me.Label9)
        Me.GroupBoxDetails.Controls.Add(Me.LabelReceiptNumber)
        Me.GroupBoxDetails.Location = New System.Drawing.Point(3, 12)
        Me.GroupBoxDetails.Name = "GroupBoxDetails"
        Me.GroupBoxDetails.Size = New System.Drawing.Size(562, 71)
        Me.GroupBoxDetails.TabIndex = 0
        Me.GroupBoxDetails.TabStop = False
        Me.GroupBoxDetails.Text = "Receipt Details"
        '
        'TextBoxTime
        '
        Me.TextBoxTime.Location = New System.Drawing.Point(232, 37)
        Me.TextBoxTime.Name = "TextBoxTime"
        Me.TextBoxTime.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxTime.TabIndex = 2
        Me.TextBoxTime.UseLongTimeFormat = False
        '
        'DatePickerAdjustmentDate
        '
        Me.DatePickerAdjustmentDate.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DatePickerAdjustmentDate.Date = Nothing
        Me.DatePickerAdjustmentDate.DefaultDate = Nothing
        Me.DatePickerAdjustmentDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatePickerAdjustmentDate.Location = New System.Drawing.Point(126, 36)
        Me.DatePickerAdjustmentDate.Name = "DatePickerAdjustmentDate"
        Me.DatePickerAdjustmentDate.Size = New System.Drawing.Size(100, 20)
        Me.DatePickerAdjustmentDate.TabIndex = 1
        '
        'ComboBoxCashDrawer
        '
        Me.ComboBoxCashDrawer.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBoxCashDrawer.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBoxCashDrawer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCashDrawer.FormattingEnabled = True
        Me.ComboBoxCashDrawer.Location = New System.Drawing.Point(338, 36)
        Me.ComboBoxCashDrawer.Name = "ComboBoxCashDrawer"
        Me.ComboBoxCashDrawer.Size = New System.Drawing.Size(126, 21)
        Me.ComboBoxCashDrawer.TabIndex = 3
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
        'TextBoxReceiptNumber
        '
        Me.TextBoxReceiptNumber.Enabled = False
        Me.TextBoxReceiptNumber.Location = New System.Drawing.Point(20, 36)
        Me.TextBoxReceiptNumber.Name = "TextBoxReceiptNumber"
        Me.TextBoxReceiptNumber.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxReceiptNumber.TabIndex = 0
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
        'LabelReceiptNumber
        '
        Me.LabelReceiptNumber.AutoSize = True
        Me.LabelReceiptNumber.Location = New System.Drawing.Point(17, 20)
        Me.LabelReceiptNumber.Name = "LabelReceiptNumber"
        Me.LabelReceiptNumber.Size = New System.Drawing.Size(87, 13)
        Me.LabelReceiptNumber.TabIndex = 0
        Me.LabelReceiptNumber.Text = "Receipt Number:"
        '
        'BarManagerAdjustmentMenu
        '
        Me.BarManagerAdjustmentMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManagerAdjustmentMenu.DockControls.Add(Me.barDockControlTop)
        Me.BarManagerAdjustmentMenu.DockControls.Add(Me.barDockControlBottom)
        Me.BarManagerAdjustmentMenu.DockControls.Add(Me.barDockControlLeft)
        Me.BarManagerAdjustmentMenu.DockControls.Add(Me.barDockControlRight)
        Me.BarManagerAdjustmentMenu.Form = Me
        Me.BarManagerAdjustmentMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarSubMenuAdjustment, Me.tbbPrintPOA, Me.tbbEmailPOA, Me.tbbViewDetails, Me.tbbEndorseChecks, Me.BarButtonItemVoidAdjustment, Me.tbbPrint, Me.BarButtonItemAdjustmentDetails, Me.BarButtonItemViewTransactions})
        Me.BarManagerAdjustmentMenu.MainMenu = Me.Bar1
        Me.BarManagerAdjustmentMenu.MaxItemId = 8
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 1"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubMenuAdjustment)})
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Custom 1"
        '
        'BarSubMenuAdjustment
        '
        Me.BarSubMenuAdjustment.Caption = "Adjustment Receipt"
        Me.BarSubMenuAdjustment.Id = 0
        Me.BarSubMenuAdjustment.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemAdjustmentDetails), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemViewTransactions), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemVoidAdjustment, True)})
        Me.BarSubMenuAdjustment.MergeOrder = 500
        Me.BarSubMenuAdjustment.Name = "BarSubMenuAdjustment"
        '
        'BarButtonItemAdjustmentDetails
        '
        Me.BarButtonItemAdjustmentDetails.Caption = "Adjustment Details"
        Me.BarButtonItemAdjustmentDetails.Glyph = My.Resources.Resources.eventDetails
        Me.BarButtonItemAdjustmentDetails.Id = 6
        Me.BarButtonItemAdjustmentDetails.Name = "BarButtonItemAdjustmentDetails"
        '
        'BarButtonItemViewTransactions
        '
        Me.BarButtonItemViewTransactions.Caption = "View Transactions"
        Me.BarButtonItemViewTransactions.Id = 7
        Me.BarButtonItemViewTransactions.Name = "BarButtonItemViewTransactions"
        '
        'BarButtonItemVoidAdjustment
        '
        Me.BarButtonItemVoidAdjustment.Caption = "Void Adjustment"
        Me.BarButtonItemVoidAdjustment.Id = 5
        Me.BarButtonItemVoidAdjustment.Name = "BarButtonItemVoidAdjustment"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(940, 22)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 471)
        Me.barDockControlBottom.Size = New System.Drawing.Size(940, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 22)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 449)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(940, 22)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 449)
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
        'tbbEndorseChecks
        '
        Me.tbbEndorseChecks.Caption = "Endorse Checks..."
        Me.tbbEndorseChecks.Id = 4
        Me.tbbEndorseChecks.Name = "tbbEndorseChecks"
        '
        'tbbPrint
        '
        Me.tbbPrint.Caption = "Print"
        Me.tbbPrint.Glyph = My.Resources.Resources.print
        Me.tbbPrint.Id = 5
        Me.tbbPrint.MergeOrder = 100
        Me.tbbPrint.Name = "tbbPrint"
        '
        'AdjustmentReceiptForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(940, 471)
        Me.Controls.Add(Me.PanelContent)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AdjustmentReceiptForm"
        Me.Text = "Adjustment Receipt"
        Me.PanelContent.ResumeLayout(False)
        Me.PanelContent.PerformLayout()
        Me.gbPayments.ResumeLayout(False)
        Me.gbPayments.PerformLayout()
        Me.GroupBoxDetails.ResumeLayout(False)
        Me.GroupBoxDetails.PerformLayout()
        CType(Me.BarManagerAdjustmentMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelContent As System.Windows.Forms.Panel
    Friend WithEvents TextBoxNotes As System.Windows.Forms.TextBox
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents gbPayments As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxAdjustmentTypes As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ComboBoxPaymentTypes As System.Windows.Forms.ComboBox
    Friend WithEvents lblReference As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblPaymentType As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents GroupBoxDetails As System.Windows.Forms.GroupBox
    Friend WithEvents DatePickerAdjustmentDate As CustomDatePicker
    Friend WithEvents ComboBoxCashDrawer As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxReceiptNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LabelReceiptNumber As System.Windows.Forms.Label
    Friend WithEvents ButtonSaveAndClose As System.Windows.Forms.Button
    Friend WithEvents ButtonSaveAndNew As System.Windows.Forms.Button
    Private WithEvents BarManagerAdjustmentMenu As DevExpress.XtraBars.BarManager
    Private WithEvents Bar1 As DevExpress.XtraBars.Bar
    Private WithEvents BarSubMenuAdjustment As DevExpress.XtraBars.BarSubItem
    Private WithEvents BarButtonItemVoidAdjustment As DevExpress.XtraBars.BarButtonItem
    Private WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Private WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Private WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Private WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Private WithEvents tbbPrintPOA As DevExpress.XtraBars.BarButtonItem
    Private WithEvents tbbEmailPOA As DevExpress.XtraBars.BarButtonItem
    Private WithEvents tbbViewDetails As DevExpress.XtraBars.BarButtonItem
    Private WithEvents tbbEndorseChecks As DevExpress.XtraBars.BarButtonItem
    Private WithEvents tbbPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LabelVoid As System.Windows.Forms.Label
    Friend WithEvents BarButtonItemAdjustmentDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LabelRevenueAccount As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelPositiveNegativeMessage As System.Windows.Forms.Label
    Friend WithEvents LabelAffectsCashMessage As System.Windows.Forms.Label
    Friend WithEvents LabelAdustmentTypeDescription As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTime As BrateNo.Controls.Core.BrateNoTimeTextBox
    Friend WithEvents TextBoxAmount As BrateNo.Controls.Core.BrateNoMoneyTextBox
    Friend WithEvents TextBoxReferenceNumber As System.Windows.Forms.TextBox
    Friend WithEvents BarButtonItemViewTransactions As DevExpress.XtraBars.BarButtonItem

End Class
End Namespace
