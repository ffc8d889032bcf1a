Namespace BrateNo
Partial Class frmReceiptPayment
    Inherits BratenoFormTemplate

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.cboPaymentType = New System.Windows.Forms.ComboBox
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.lblReference = New Infragistics.Win.Misc.UltraLabel
        Me.txtReference = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.btnOK = New Infragistics.Win.Misc.UltraButton
        Me.btnCancel = New Infragistics.Win.Misc.UltraButton
        Me.ReturnToGroupBox = New System.Windows.Forms.GroupBox
        Me.ReturnToCoverPanel = New System.Windows.Forms.Panel
        Me.SeeReceiptItemLabel = New System.Windows.Forms.Label
        Me.chkSameAsCustomer = New System.Windows.Forms.CheckBox
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.txtReturnAdd2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel
        Me.txtReturnZip = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.cboReturnState = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.txtReturnCity = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.txtReturnAdd1 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel
        Me.ReturnNameComboBox = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.UltraLabel16 = New Infragistics.Win.Misc.UltraLabel
        Me.TextBoxCustomerEmailAddress = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.btnAddCustomer = New System.Windows.Forms.Button
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.TextBoxCustomerAddress2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.TextBoxCustomerZip = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.ComboBoxCustomerState = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.TextBoxCustomerCity = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.TextBoxCustomerAddress1 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel
        Me.cboName = New System.Windows.Forms.ComboBox
        Me.ugPayments = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.btnAdd = New Infragistics.Win.Misc.UltraButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnDelete = New Infragistics.Win.Misc.UltraButton
        Me.txtAmount = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lblPayments = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel18 = New Infragistics.Win.Misc.UltraLabel
        Me.lblCharges = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel15 = New Infragistics.Win.Misc.UltraLabel
        Me.lblProof = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel20 = New Infragistics.Win.Misc.UltraLabel
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.txtRefundReference = New System.Windows.Forms.TextBox
        Me.lblRefundReference = New System.Windows.Forms.Label
        Me.txtChangeDue = New System.Windows.Forms.TextBox
        Me.cboRefundType = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkPrintReturnLabels = New System.Windows.Forms.CheckBox
        Me.FilterCustomersLabel = New System.Windows.Forms.Label
        Me.comboGroups = New System.Windows.Forms.ComboBox
        Me.GroupBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MemoLabel = New System.Windows.Forms.Label
        Me.MemoTextBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.ReturnToGroupBox.SuspendLayout()
        Me.ReturnToCoverPanel.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ugPayments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.GroupBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraLabel1
        '
        Appearance49.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance49.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel1.Appearance = Appearance49
        Me.UltraLabel1.Location = New System.Drawing.Point(168, 24)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(72, 16)
        Me.UltraLabel1.TabIndex = 2
        Me.UltraLabel1.Text = "Amount:"
        '
        'cboPaymentType
        '
        Me.cboPaymentType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboPaymentType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPaymentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymentType.Location = New System.Drawing.Point(16, 40)
        Me.cboPaymentType.Name = "cboPaymentType"
        Me.cboPaymentType.Size = New System.Drawing.Size(144, 21)
        Me.cboPaymentType.TabIndex = 1
        '
        'UltraLabel2
        '
        Appearance53.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance53.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel2.Appearance = Appearance53
        Me.UltraLabel2.Location = New System.Drawing.Point(16, 24)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(104, 16)
        Me.UltraLabel2.TabIndex = 0
        Me.UltraLabel2.Text = "Payment Type:"
        '
        'lblReference
        '
        Appearance54.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance54.TextHAlign = Infragistics.Win.HAlign.Left
        Me.lblReference.Appearance = Appearance54
        Me.lblReference.Location = New System.Drawing.Point(272, 24)
        Me.lblReference.Name = "lblReference"
        Me.lblReference.Size = New System.Drawing.Size(104, 16)
        Me.lblReference.TabIndex = 4
        Me.lblReference.Text = "<defined>"
        '
        'txtReference
        '
        Me.txtReference.AutoSize = True
        Me.txtReference.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.txtReference.Location = New System.Drawing.Point(272, 40)
        Me.txtReference.MaxLength = 20
        Me.txtReference.Name = "txtReference"
        Me.txtReference.Size = New System.Drawing.Size(136, 21)
        Me.txtReference.TabIndex = 5
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(600, 496)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(688, 496)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        '
        'ReturnToGroupBox
        '
        Me.ReturnToGroupBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ReturnToGroupBox.Controls.Add(Me.ReturnToCoverPanel)
        Me.ReturnToGroupBox.Controls.Add(Me.chkSameAsCustomer)
        Me.ReturnToGroupBox.Controls.Add(Me.UltraLabel8)
        Me.ReturnToGroupBox.Controls.Add(Me.txtReturnAdd2)
        Me.ReturnToGroupBox.Controls.Add(Me.UltraLabel9)
        Me.ReturnToGroupBox.Controls.Add(Me.UltraLabel10)
        Me.ReturnToGroupBox.Controls.Add(Me.UltraLabel11)
        Me.ReturnToGroupBox.Controls.Add(Me.UltraLabel12)
        Me.ReturnToGroupBox.Controls.Add(Me.txtReturnZip)
        Me.ReturnToGroupBox.Controls.Add(Me.cboReturnState)
        Me.ReturnToGroupBox.Controls.Add(Me.txtReturnCity)
        Me.ReturnToGroupBox.Controls.Add(Me.txtReturnAdd1)
        Me.ReturnToGroupBox.Controls.Add(Me.UltraLabel13)
        Me.ReturnToGroupBox.Controls.Add(Me.ReturnNameComboBox)
        Me.ReturnToGroupBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ReturnToGroupBox.Location = New System.Drawing.Point(8, 288)
        Me.ReturnToGroupBox.Name = "ReturnToGroupBox"
        Me.ReturnToGroupBox.Size = New System.Drawing.Size(264, 232)
        Me.ReturnToGroupBox.TabIndex = 1
        Me.ReturnToGroupBox.TabStop = False
        Me.ReturnToGroupBox.Text = "Return To"
        '
        'ReturnToCoverPanel
        '
        Me.ReturnToCoverPanel.Controls.Add(Me.SeeReceiptItemLabel)
        Me.ReturnToCoverPanel.Location = New System.Drawing.Point(8, 19)
        Me.ReturnToCoverPanel.Name = "ReturnToCoverPanel"
        Me.ReturnToCoverPanel.Size = New System.Drawing.Size(242, 202)
        Me.ReturnToCoverPanel.TabIndex = 13
        Me.ReturnToCoverPanel.Visible = False
        '
        'SeeReceiptItemLabel
        '
        Me.SeeReceiptItemLabel.Font = New System.Drawing.Font("Times New Roman", 15.0!)
        Me.SeeReceiptItemLabel.Location = New System.Drawing.Point(0, 48)
        Me.SeeReceiptItemLabel.Name = "SeeReceiptItemLabel"
        Me.SeeReceiptItemLabel.Size = New System.Drawing.Size(239, 37)
        Me.SeeReceiptItemLabel.TabIndex = 0
        Me.SeeReceiptItemLabel.Text = "SEE RECEIPT ITEMS"
        Me.SeeReceiptItemLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkSameAsCustomer
        '
        Me.chkSameAsCustomer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSameAsCustomer.Location = New System.Drawing.Point(11, 24)
        Me.chkSameAsCustomer.Name = "chkSameAsCustomer"
        Me.chkSameAsCustomer.Size = New System.Drawing.Size(168, 24)
        Me.chkSameAsCustomer.TabIndex = 0
        Me.chkSameAsCustomer.Text = "Same as Customer"
        '
        'UltraLabel8
        '
        Appearance41.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance41.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel8.Appearance = Appearance41
        Me.UltraLabel8.Location = New System.Drawing.Point(11, 136)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(64, 16)
        Me.UltraLabel8.TabIndex = 5
        Me.UltraLabel8.Text = "Address 2:"
        '
        'txtReturnAdd2
        '
        Me.txtReturnAdd2.AutoSize = True
        Me.txtReturnAdd2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.txtReturnAdd2.Location = New System.Drawing.Point(11, 152)
        Me.txtReturnAdd2.MaxLength = 50
        Me.txtReturnAdd2.Name = "txtReturnAdd2"
        Me.txtReturnAdd2.Size = New System.Drawing.Size(239, 21)
        Me.txtReturnAdd2.SupportThemes = False
        Me.txtReturnAdd2.TabIndex = 6
        '
        'UltraLabel9
        '
        Appearance42.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance42.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel9.Appearance = Appearance42
        Me.UltraLabel9.Location = New System.Drawing.Point(171, 176)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(24, 16)
        Me.UltraLabel9.TabIndex = 7
        Me.UltraLabel9.Text = "Zip:"
        '
        'UltraLabel10
        '
        Appearance43.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel10.Appearance = Appearance43
        Me.UltraLabel10.Location = New System.Drawing.Point(107, 176)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(40, 16)
        Me.UltraLabel10.TabIndex = 11
        Me.UltraLabel10.Text = "State:"
        '
        'UltraLabel11
        '
        Appearance44.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance44.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel11.Appearance = Appearance44
        Me.UltraLabel11.Location = New System.Drawing.Point(11, 176)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(32, 16)
        Me.UltraLabel11.TabIndex = 9
        Me.UltraLabel11.Text = "City:"
        '
        'UltraLabel12
        '
        Appearance45.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance45.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel12.Appearance = Appearance45
        Me.UltraLabel12.Location = New System.Drawing.Point(11, 96)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(64, 16)
        Me.UltraLabel12.TabIndex = 3
        Me.UltraLabel12.Text = "Address 1:"
        '
        'txtReturnZip
        '
        Me.txtReturnZip.AutoSize = True
        Me.txtReturnZip.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.txtReturnZip.Location = New System.Drawing.Point(171, 192)
        Me.txtReturnZip.MaxLength = 10
        Me.txtReturnZip.Name = "txtReturnZip"
        Me.txtReturnZip.Size = New System.Drawing.Size(79, 21)
        Me.txtReturnZip.SupportThemes = False
        Me.txtReturnZip.TabIndex = 8
        '
        'cboReturnState
        '
        Me.cboReturnState.AutoComplete = True
        Me.cboReturnState.AutoSize = True
        Me.cboReturnState.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.cboReturnState.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.cboReturnState.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cboReturnState.Location = New System.Drawing.Point(107, 192)
        Me.cboReturnState.MaxLength = 2
        Me.cboReturnState.Name = "cboReturnState"
        Me.cboReturnState.Size = New System.Drawing.Size(56, 21)
        Me.cboReturnState.SupportThemes = False
        Me.cboReturnState.TabIndex = 12
        Me.cboReturnState.Text = Nothing
        '
        'txtReturnCity
        '
        Me.txtReturnCity.AutoSize = True
        Me.txtReturnCity.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.txtReturnCity.Location = New System.Drawing.Point(11, 192)
        Me.txtReturnCity.MaxLength = 50
        Me.txtReturnCity.Name = "txtReturnCity"
        Me.txtReturnCity.Size = New System.Drawing.Size(88, 21)
        Me.txtReturnCity.SupportThemes = False
        Me.txtReturnCity.TabIndex = 10
        '
        'txtReturnAdd1
        '
        Me.txtReturnAdd1.AutoSize = True
        Me.txtReturnAdd1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.txtReturnAdd1.Location = New System.Drawing.Point(11, 112)
        Me.txtReturnAdd1.MaxLength = 50
        Me.txtReturnAdd1.Name = "txtReturnAdd1"
        Me.txtReturnAdd1.Size = New System.Drawing.Size(239, 21)
        Me.txtReturnAdd1.SupportThemes = False
        Me.txtReturnAdd1.TabIndex = 4
        '
        'UltraLabel13
        '
        Appearance46.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel13.Appearance = Appearance46
        Me.UltraLabel13.Location = New System.Drawing.Point(11, 56)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(56, 16)
        Me.UltraLabel13.TabIndex = 1
        Me.UltraLabel13.Text = "Name:"
        '
        'ReturnNameComboBox
        '
        Me.ReturnNameComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ReturnNameComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ReturnNameComboBox.Location = New System.Drawing.Point(11, 72)
        Me.ReturnNameComboBox.MaxLength = 50
        Me.ReturnNameComboBox.Name = "ReturnNameComboBox"
        Me.ReturnNameComboBox.Size = New System.Drawing.Size(239, 21)
        Me.ReturnNameComboBox.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.UltraLabel16)
        Me.GroupBox1.Controls.Add(Me.TextBoxCustomerEmailAddress)
        Me.GroupBox1.Controls.Add(Me.btnAddCustomer)
        Me.GroupBox1.Controls.Add(Me.UltraLabel7)
        Me.GroupBox1.Controls.Add(Me.TextBoxCustomerAddress2)
        Me.GroupBox1.Controls.Add(Me.UltraLabel6)
        Me.GroupBox1.Controls.Add(Me.UltraLabel5)
        Me.GroupBox1.Controls.Add(Me.UltraLabel4)
        Me.GroupBox1.Controls.Add(Me.UltraLabel3)
        Me.GroupBox1.Controls.Add(Me.TextBoxCustomerZip)
        Me.GroupBox1.Controls.Add(Me.ComboBoxCustomerState)
        Me.GroupBox1.Controls.Add(Me.TextBoxCustomerCity)
        Me.GroupBox1.Controls.Add(Me.TextBoxCustomerAddress1)
        Me.GroupBox1.Controls.Add(Me.UltraLabel14)
        Me.GroupBox1.Controls.Add(Me.cboName)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(264, 270)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Customer"
        '
        'UltraLabel16
        '
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance1.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel16.Appearance = Appearance1
        Me.UltraLabel16.Location = New System.Drawing.Point(11, 184)
        Me.UltraLabel16.Name = "UltraLabel16"
        Me.UltraLabel16.Size = New System.Drawing.Size(88, 16)
        Me.UltraLabel16.TabIndex = 13
        Me.UltraLabel16.Text = "Email Address:"
        '
        'TextBoxCustomerEmailAddress
        '
        Me.TextBoxCustomerEmailAddress.AutoSize = True
        Me.TextBoxCustomerEmailAddress.Location = New System.Drawing.Point(11, 200)
        Me.TextBoxCustomerEmailAddress.MaxLength = 50
        Me.TextBoxCustomerEmailAddress.Name = "TextBoxCustomerEmailAddress"
        Me.TextBoxCustomerEmailAddress.Size = New System.Drawing.Size(239, 21)
        Me.TextBoxCustomerEmailAddress.TabIndex = 13
        '
        'btnAddCustomer
        '
        Me.btnAddCustomer.Location = New System.Drawing.Point(11, 234)
        Me.btnAddCustomer.Name = "btnAddCustomer"
        Me.btnAddCustomer.Size = New System.Drawing.Size(239, 24)
        Me.btnAddCustomer.TabIndex = 14
        Me.btnAddCustomer.Text = "Add Customer to Lookup..."
        Me.btnAddCustomer.UseVisualStyleBackColor = True
        '
        'UltraLabel7
        '
        Appearance2.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance2.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel7.Appearance = Appearance2
        Me.UltraLabel7.Location = New System.Drawing.Point(11, 104)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(64, 16)
        Me.UltraLabel7.TabIndex = 4
        Me.UltraLabel7.Text = "Address 2:"
        '
        'TextBoxCustomerAddress2
        '
        Me.TextBoxCustomerAddress2.AutoSize = True
        Me.TextBoxCustomerAddress2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.TextBoxCustomerAddress2.Location = New System.Drawing.Point(11, 120)
        Me.TextBoxCustomerAddress2.MaxLength = 50
        Me.TextBoxCustomerAddress2.Name = "TextBoxCustomerAddress2"
        Me.TextBoxCustomerAddress2.Size = New System.Drawing.Size(239, 21)
        Me.TextBoxCustomerAddress2.SupportThemes = False
        Me.TextBoxCustomerAddress2.TabIndex = 5
        '
        'UltraLabel6
        '
        Appearance3.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance3.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel6.Appearance = Appearance3
        Me.UltraLabel6.Location = New System.Drawing.Point(171, 144)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(24, 16)
        Me.UltraLabel6.TabIndex = 6
        Me.UltraLabel6.Text = "Zip:"
        '
        'UltraLabel5
        '
        Appearance4.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance4.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel5.Appearance = Appearance4
        Me.UltraLabel5.Location = New System.Drawing.Point(107, 144)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(40, 16)
        Me.UltraLabel5.TabIndex = 10
        Me.UltraLabel5.Text = "State:"
        '
        'UltraLabel4
        '
        Appearance5.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance5.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel4.Appearance = Appearance5
        Me.UltraLabel4.Location = New System.Drawing.Point(11, 144)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(32, 16)
        Me.UltraLabel4.TabIndex = 8
        Me.UltraLabel4.Text = "City:"
        '
        'UltraLabel3
        '
        Appearance6.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance6.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel3.Appearance = Appearance6
        Me.UltraLabel3.Location = New System.Drawing.Point(11, 64)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(64, 16)
        Me.UltraLabel3.TabIndex = 2
        Me.UltraLabel3.Text = "Address 1:"
        '
        'TextBoxCustomerZip
        '
        Me.TextBoxCustomerZip.AutoSize = True
        Me.TextBoxCustomerZip.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.TextBoxCustomerZip.Location = New System.Drawing.Point(171, 160)
        Me.TextBoxCustomerZip.MaxLength = 10
        Me.TextBoxCustomerZip.Name = "TextBoxCustomerZip"
        Me.TextBoxCustomerZip.Size = New System.Drawing.Size(79, 21)
        Me.TextBoxCustomerZip.SupportThemes = False
        Me.TextBoxCustomerZip.TabIndex = 7
        '
        'ComboBoxCustomerState
        '
        Me.ComboBoxCustomerState.AutoComplete = True
        Me.ComboBoxCustomerState.AutoSize = True
        Me.ComboBoxCustomerState.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.ComboBoxCustomerState.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.ComboBoxCustomerState.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.ComboBoxCustomerState.Location = New System.Drawing.Point(107, 160)
        Me.ComboBoxCustomerState.MaxLength = 2
        Me.ComboBoxCustomerState.Name = "ComboBoxCustomerState"
        Me.ComboBoxCustomerState.Size = New System.Drawing.Size(56, 21)
        Me.ComboBoxCustomerState.SupportThemes = False
        Me.ComboBoxCustomerState.TabIndex = 11
        Me.ComboBoxCustomerState.Text = Nothing
        '
        'TextBoxCustomerCity
        '
        Me.TextBoxCustomerCity.AutoSize = True
        Me.TextBoxCustomerCity.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.TextBoxCustomerCity.Location = New System.Drawing.Point(11, 160)
        Me.TextBoxCustomerCity.MaxLength = 50
        Me.TextBoxCustomerCity.Name = "TextBoxCustomerCity"
        Me.TextBoxCustomerCity.Size = New System.Drawing.Size(88, 21)
        Me.TextBoxCustomerCity.SupportThemes = False
        Me.TextBoxCustomerCity.TabIndex = 9
        '
        'TextBoxCustomerAddress1
        '
        Me.TextBoxCustomerAddress1.AutoSize = True
        Me.TextBoxCustomerAddress1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.TextBoxCustomerAddress1.Location = New System.Drawing.Point(11, 80)
        Me.TextBoxCustomerAddress1.MaxLength = 50
        Me.TextBoxCustomerAddress1.Name = "TextBoxCustomerAddress1"
        Me.TextBoxCustomerAddress1.Size = New System.Drawing.Size(239, 21)
        Me.TextBoxCustomerAddress1.SupportThemes = False
        Me.TextBoxCustomerAddress1.TabIndex = 3
        '
        'UltraLabel14
        '
        Appearance7.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance7.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel14.Appearance = Appearance7
        Me.UltraLabel14.Location = New System.Drawing.Point(11, 24)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Size = New System.Drawing.Size(56, 16)
        Me.UltraLabel14.TabIndex = 0
        Me.UltraLabel14.Text = "Name:"
        '
        'cboName
        '
        Me.cboName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboName.Location = New System.Drawing.Point(11, 40)
        Me.cboName.MaxLength = 50
        Me.cboName.Name = "cboName"
        Me.cboName.Size = New System.Drawing.Size(239, 21)
        Me.cboName.TabIndex = 1
        '
        'ugPayments
        '
        Me.ugPayments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugPayments.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugPayments.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.ugPayments.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None
        Me.ugPayments.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.ugPayments.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugPayments.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugPayments.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugPayments.DisplayLayout.Override.MaxSelectedRows = 1
        Me.ugPayments.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugPayments.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugPayments.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugPayments.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControlOnLastCell
        Me.ugPayments.Location = New System.Drawing.Point(16, 72)
        Me.ugPayments.Name = "ugPayments"
        Me.ugPayments.Size = New System.Drawing.Size(448, 134)
        Me.ugPayments.TabIndex = 7
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(416, 38)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(48, 24)
        Me.btnAdd.TabIndex = 6
        Me.btnAdd.Text = "Add"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.btnDelete)
        Me.GroupBox3.Controls.Add(Me.txtAmount)
        Me.GroupBox3.Controls.Add(Me.txtReference)
        Me.GroupBox3.Controls.Add(Me.lblReference)
        Me.GroupBox3.Controls.Add(Me.UltraLabel2)
        Me.GroupBox3.Controls.Add(Me.cboPaymentType)
        Me.GroupBox3.Controls.Add(Me.ugPayments)
        Me.GroupBox3.Controls.Add(Me.btnAdd)
        Me.GroupBox3.Controls.Add(Me.UltraLabel1)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(288, 112)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(480, 254)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Payments"
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(384, 214)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(80, 24)
        Me.btnDelete.TabIndex = 9
        Me.btnDelete.Text = "Delete"
        '
        'txtAmount
        '
        Me.txtAmount.AutoSize = True
        Me.txtAmount.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.txtAmount.Location = New System.Drawing.Point(168, 40)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(96, 21)
        Me.txtAmount.TabIndex = 3
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblPayments)
        Me.GroupBox4.Controls.Add(Me.UltraLabel18)
        Me.GroupBox4.Controls.Add(Me.lblCharges)
        Me.GroupBox4.Controls.Add(Me.UltraLabel15)
        Me.GroupBox4.Controls.Add(Me.lblProof)
        Me.GroupBox4.Controls.Add(Me.UltraLabel20)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(288, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(480, 96)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Receipt Detail"
        '
        'lblPayments
        '
        Appearance8.TextHAlign = Infragistics.Win.HAlign.Left
        Me.lblPayments.Appearance = Appearance8
        Me.lblPayments.Location = New System.Drawing.Point(192, 56)
        Me.lblPayments.Name = "lblPayments"
        Me.lblPayments.Size = New System.Drawing.Size(100, 16)
        Me.lblPayments.TabIndex = 3
        '
        'UltraLabel18
        '
        Appearance9.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel18.Appearance = Appearance9
        Me.UltraLabel18.Location = New System.Drawing.Point(192, 32)
        Me.UltraLabel18.Name = "UltraLabel18"
        Me.UltraLabel18.Size = New System.Drawing.Size(100, 16)
        Me.UltraLabel18.TabIndex = 2
        Me.UltraLabel18.Text = "Total Payments:"
        '
        'lblCharges
        '
        Appearance36.TextHAlign = Infragistics.Win.HAlign.Left
        Me.lblCharges.Appearance = Appearance36
        Me.lblCharges.Location = New System.Drawing.Point(24, 56)
        Me.lblCharges.Name = "lblCharges"
        Me.lblCharges.Size = New System.Drawing.Size(100, 16)
        Me.lblCharges.TabIndex = 1
        '
        'UltraLabel15
        '
        Appearance37.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel15.Appearance = Appearance37
        Me.UltraLabel15.Location = New System.Drawing.Point(24, 32)
        Me.UltraLabel15.Name = "UltraLabel15"
        Me.UltraLabel15.Size = New System.Drawing.Size(100, 16)
        Me.UltraLabel15.TabIndex = 0
        Me.UltraLabel15.Text = "Total Charges:"
        '
        'lblProof
        '
        Appearance38.TextHAlign = Infragistics.Win.HAlign.Left
        Me.lblProof.Appearance = Appearance38
        Me.lblProof.Location = New System.Drawing.Point(360, 56)
        Me.lblProof.Name = "lblProof"
        Me.lblProof.Size = New System.Drawing.Size(100, 16)
        Me.lblProof.TabIndex = 15
        '
        'UltraLabel20
        '
        Appearance39.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraLabel20.Appearance = Appearance39
        Me.UltraLabel20.Location = New System.Drawing.Point(360, 32)
        Me.UltraLabel20.Name = "UltraLabel20"
        Me.UltraLabel20.Size = New System.Drawing.Size(100, 16)
        Me.UltraLabel20.TabIndex = 14
        Me.UltraLabel20.Text = "Proof:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.txtRefundReference)
        Me.GroupBox5.Controls.Add(Me.lblRefundReference)
        Me.GroupBox5.Controls.Add(Me.txtChangeDue)
        Me.GroupBox5.Controls.Add(Me.cboRefundType)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Location = New System.Drawing.Point(288, 372)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(480, 74)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Change Due"
        '
        'txtRefundReference
        '
        Me.txtRefundReference.BackColor = System.Drawing.SystemColors.Control
        Me.txtRefundReference.Enabled = False
        Me.txtRefundReference.Location = New System.Drawing.Point(303, 39)
        Me.txtRefundReference.MaxLength = 20
        Me.txtRefundReference.Name = "txtRefundReference"
        Me.txtRefundReference.Size = New System.Drawing.Size(100, 20)
        Me.txtRefundReference.TabIndex = 4
        '
        'lblRefundReference
        '
        Me.lblRefundReference.AutoSize = True
        Me.lblRefundReference.Location = New System.Drawing.Point(300, 23)
        Me.lblRefundReference.Name = "lblRefundReference"
        Me.lblRefundReference.Size = New System.Drawing.Size(60, 13)
        Me.lblRefundReference.TabIndex = 5
        Me.lblRefundReference.Text = "Reference:"
        '
        'txtChangeDue
        '
        Me.txtChangeDue.Location = New System.Drawing.Point(164, 39)
        Me.txtChangeDue.Name = "txtChangeDue"
        Me.txtChangeDue.ReadOnly = True
        Me.txtChangeDue.Size = New System.Drawing.Size(100, 20)
        Me.txtChangeDue.TabIndex = 1
        '
        'cboRefundType
        '
        Me.cboRefundType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRefundType.FormattingEnabled = True
        Me.cboRefundType.Location = New System.Drawing.Point(16, 39)
        Me.cboRefundType.Name = "cboRefundType"
        Me.cboRefundType.Size = New System.Drawing.Size(121, 21)
        Me.cboRefundType.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(161, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Amount:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Refund Type:"
        '
        'chkPrintReturnLabels
        '
        Me.chkPrintReturnLabels.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPrintReturnLabels.AutoSize = True
        Me.chkPrintReturnLabels.Checked = True
        Me.chkPrintReturnLabels.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrintReturnLabels.Location = New System.Drawing.Point(580, 452)
        Me.chkPrintReturnLabels.Name = "chkPrintReturnLabels"
        Me.chkPrintReturnLabels.Size = New System.Drawing.Size(188, 17)
        Me.chkPrintReturnLabels.TabIndex = 7
        Me.chkPrintReturnLabels.Text = "Print return labels in batch process"
        Me.chkPrintReturnLabels.UseVisualStyleBackColor = True
        '
        'FilterCustomersLabel
        '
        Me.FilterCustomersLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FilterCustomersLabel.AutoSize = True
        Me.FilterCustomersLabel.Location = New System.Drawing.Point(301, 480)
        Me.FilterCustomersLabel.Name = "FilterCustomersLabel"
        Me.FilterCustomersLabel.Size = New System.Drawing.Size(131, 13)
        Me.FilterCustomersLabel.TabIndex = 8
        Me.FilterCustomersLabel.Text = "Filter Customers By Group:"
        '
        'comboGroups
        '
        Me.comboGroups.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comboGroups.DataSource = Me.GroupBindingSource
        Me.comboGroups.DisplayMember = "Name"
        Me.comboGroups.FormattingEnabled = True
        Me.comboGroups.Location = New System.Drawing.Point(304, 496)
        Me.comboGroups.Name = "comboGroups"
        Me.comboGroups.Size = New System.Drawing.Size(188, 21)
        Me.comboGroups.TabIndex = 9
        Me.comboGroups.ValueMember = "GroupID"
        '
        'GroupBindingSource
        '
        Me.GroupBindingSource.DataSource = GetType(Group)
        '
        'MemoLabel
        '
        Me.MemoLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MemoLabel.AutoSize = True
        Me.MemoLabel.Location = New System.Drawing.Point(294, 449)
        Me.MemoLabel.Name = "MemoLabel"
        Me.MemoLabel.Size = New System.Drawing.Size(39, 13)
        Me.MemoLabel.TabIndex = 10
        Me.MemoLabel.Text = "Memo:"
        '
        'MemoTextBox
        '
        Me.MemoTextBox.AutoSize = True
        Me.MemoTextBox.Location = New System.Drawing.Point(297, 464)
        Me.MemoTextBox.MaxLength = 50
        Me.MemoTextBox.Multiline = True
        Me.MemoTextBox.Name = "MemoTextBox"
        Me.MemoTextBox.Size = New System.Drawing.Size(270, 53)
        Me.MemoTextBox.TabIndex = 15
        '
        'frmReceiptPayment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(778, 532)
        Me.Controls.Add(Me.MemoTextBox)
        Me.Controls.Add(Me.MemoLabel)
        Me.Controls.Add(Me.comboGroups)
        Me.Controls.Add(Me.FilterCustomersLabel)
        Me.Controls.Add(Me.chkPrintReturnLabels)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ReturnToGroupBox)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReceiptPayment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Receipt Payment"
        Me.ReturnToGroupBox.ResumeLayout(False)
        Me.ReturnToCoverPanel.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.ugPayments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.GroupBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
