Namespace BrateNo.Forms.Instruments
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class InstrumentTypeOptionsForm
    Inherits BrateNo.BratenoFormTemplate

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboBookTypes = New System.Windows.Forms.ComboBox()
        Me.chkEnableAutoBook = New System.Windows.Forms.CheckBox()
        Me.chkCanRelease = New System.Windows.Forms.CheckBox()
        Me.linkUncheckAll = New System.Windows.Forms.LinkLabel()
        Me.linkCheckAll = New System.Windows.Forms.LinkLabel()
        Me.lvwDepts = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.BookTypeLabel = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.chkExportToiDoc = New System.Windows.Forms.CheckBox()
        Me.cboERecWorkflow = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkUseInstrLabels = New System.Windows.Forms.CheckBox()
        Me.chkErecord = New System.Windows.Forms.CheckBox()
        Me.cboSecondaryDocLabel = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboWorkflow = New System.Windows.Forms.ComboBox()
        Me.cboExtended = New System.Windows.Forms.ComboBox()
        Me.cboDocLabels = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtInstCode = New System.Windows.Forms.TextBox()
        Me.txtPartyName2 = New System.Windows.Forms.TextBox()
        Me.txtPartyName1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkIsDocType = New System.Windows.Forms.CheckBox()
        Me.chkRestricted = New System.Windows.Forms.CheckBox()
        Me.txtInstName = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.gridDepts = New System.Windows.Forms.DataGridView()
        Me.lvwInstrumentGroups = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.linkUncheckAllInst = New System.Windows.Forms.LinkLabel()
        Me.linkCheckAllInst = New System.Windows.Forms.LinkLabel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.chkShowMain = New System.Windows.Forms.CheckBox()
        Me.chkShowFees = New System.Windows.Forms.CheckBox()
        Me.chkShowRelating = New System.Windows.Forms.CheckBox()
        Me.chkShowLegals = New System.Windows.Forms.CheckBox()
        Me.chkShowExtended = New System.Windows.Forms.CheckBox()
        Me.chkShowAssessor = New System.Windows.Forms.CheckBox()
        Me.chkShowCollateral = New System.Windows.Forms.CheckBox()
        Me.CheckboxShowBirthTab = New System.Windows.Forms.CheckBox()
        Me.CheckBoxShowDeathTab = New System.Windows.Forms.CheckBox()
        Me.CheckboxShowCPLTab = New System.Windows.Forms.CheckBox()
        Me.CheckboxShowBusinessRegistration = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.PanelBusinessRegistrationForms = New System.Windows.Forms.Panel()
        Me.ComboBoxBusinessRegistrationFormFormat = New System.Windows.Forms.ComboBox()
        Me.ComboBoxBusinessRegistrationRenewalFormat = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PanelCPLRenewal = New System.Windows.Forms.Panel()
        Me.ComboBoxCPLRenewalFormat = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkPT55 = New System.Windows.Forms.CheckBox()
        Me.chkMortgageReg = New System.Windows.Forms.CheckBox()
        Me.chkSalesReport = New System.Windows.Forms.CheckBox()
        Me.chkLien = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.CheckBoxes = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comboFees = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.gridDepts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.PanelBusinessRegistrationForms.SuspendLayout()
        Me.PanelCPLRenewal.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboBookTypes
        '
        Me.cboBookTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBookTypes.Location = New System.Drawing.Point(166, 117)
        Me.cboBookTypes.Name = "cboBookTypes"
        Me.cboBookTypes.Size = New System.Drawing.Size(147, 21)
        Me.cboBookTypes.TabIndex = 9
        '
        'chkEnableAutoBook
        '
        Me.chkEnableAutoBook.AutoSize = True
        Me.chkEnableAutoBook.BackColor = System.Drawing.Color.Transparent
        Me.chkEnableAutoBook.Enabled = False
        Me.chkEnableAutoBook.Location = New System.Drawing.Point(152, 217)
        Me.chkEnableAutoBook.Name = "chkEnableAutoBook"
        Me.chkEnableAutoBook.Size = New System.Drawing.Size(161, 17)
        Me.chkEnableAutoBook.TabIndex = 18
        Me.chkEnableAutoBook.Text = "Enable AutoBook numbering"
        Me.chkEnableAutoBook.UseVisualStyleBackColor = False
        Me.chkEnableAutoBook.Visible = False
        '
        'chkCanRelease
        '
        Me.chkCanRelease.AutoSize = True
        Me.chkCanRelease.BackColor = System.Drawing.Color.Transparent
        Me.chkCanRelease.Location = New System.Drawing.Point(9, 373)
        Me.chkCanRelease.Name = "chkCanRelease"
        Me.chkCanRelease.Size = New System.Drawing.Size(164, 17)
        Me.chkCanRelease.TabIndex = 24
        Me.chkCanRelease.Text = "Can release other documents"
        Me.chkCanRelease.UseVisualStyleBackColor = False
        '
        'linkUncheckAll
        '
        Me.linkUncheckAll.BackColor = System.Drawing.Color.Transparent
        Me.linkUncheckAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.linkUncheckAll.Location = New System.Drawing.Point(75, 201)
        Me.linkUncheckAll.Name = "linkUncheckAll"
        Me.linkUncheckAll.Size = New System.Drawing.Size(72, 16)
        Me.linkUncheckAll.TabIndex = 3
        Me.linkUncheckAll.TabStop = True
        Me.linkUncheckAll.Text = "Clear"
        '
        'linkCheckAll
        '
        Me.linkCheckAll.BackColor = System.Drawing.Color.Transparent
        Me.linkCheckAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.linkCheckAll.Location = New System.Drawing.Point(6, 201)
        Me.linkCheckAll.Name = "linkCheckAll"
        Me.linkCheckAll.Size = New System.Drawing.Size(56, 16)
        Me.linkCheckAll.TabIndex = 2
        Me.linkCheckAll.TabStop = True
        Me.linkCheckAll.Text = "Select all"
        '
        'lvwDepts
        '
        Me.lvwDepts.CheckBoxes = True
        Me.lvwDepts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvwDepts.FullRowSelect = True
        Me.lvwDepts.Location = New System.Drawing.Point(6, 220)
        Me.lvwDepts.Name = "lvwDepts"
        Me.lvwDepts.Size = New System.Drawing.Size(304, 29)
        Me.lvwDepts.TabIndex = 1
        Me.lvwDepts.UseCompatibleStateImageBehavior = False
        Me.lvwDepts.View = System.Windows.Forms.View.Details
        Me.lvwDepts.Visible = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 280
        '
        'BookTypeLabel
        '
        Me.BookTypeLabel.AutoSize = True
        Me.BookTypeLabel.BackColor = System.Drawing.Color.Transparent
        Me.BookTypeLabel.Location = New System.Drawing.Point(163, 101)
        Me.BookTypeLabel.Name = "BookTypeLabel"
        Me.BookTypeLabel.Size = New System.Drawing.Size(62, 13)
        Me.BookTypeLabel.TabIndex = 8
        Me.BookTypeLabel.Text = "Book Type:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(6, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Instrument Name:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(6, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(183, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Make available in these departments:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(331, 551)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chkExportToiDoc)
        Me.TabPage1.Controls.Add(Me.cboERecWorkflow)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.chkUseInstrLabels)
        Me.TabPage1.Controls.Add(Me.chkErecord)
        Me.TabPage1.Controls.Add(Me.cboSecondaryDocLabel)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.chkActive)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.cboWorkflow)
        Me.TabPage1.Controls.Add(Me.cboExtended)
        Me.TabPage1.Controls.Add(Me.cboDocLabels)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.txtInstCode)
        Me.TabPage1.Controls.Add(Me.txtPartyName2)
        Me.TabPage1.Controls.Add(Me.txtPartyName1)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.chkIsDocType)
        Me.TabPage1.Controls.Add(Me.chkRestricted)
        Me.TabPage1.Controls.Add(Me.txtInstName)
        Me.TabPage1.Controls.Add(Me.cboBookTypes)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.BookTypeLabel)
        Me.TabPage1.Controls.Add(Me.chkCanRelease)
        Me.TabPage1.Controls.Add(Me.chkEnableAutoBook)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(323, 525)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chkExportToiDoc
        '
        Me.chkExportToiDoc.AutoSize = True
        Me.chkExportToiDoc.Location = New System.Drawing.Point(9, 415)
        Me.chkExportToiDoc.Name = "chkExportToiDoc"
        Me.chkExportToiDoc.Size = New System.Drawing.Size(93, 17)
        Me.chkExportToiDoc.TabIndex = 26
        Me.chkExportToiDoc.Text = "Export to iDoc"
        Me.chkExportToiDoc.UseVisualStyleBackColor = True
        '
        'cboERecWorkflow
        '
        Me.cboERecWorkflow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboERecWorkflow.FormattingEnabled = True
        Me.cboERecWorkflow.Location = New System.Drawing.Point(9, 496)
        Me.cboERecWorkflow.Name = "cboERecWorkflow"
        Me.cboERecWorkflow.Size = New System.Drawing.Size(304, 21)
        Me.cboERecWorkflow.TabIndex = 27
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 480)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(107, 13)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "eRecording Schema:"
        '
        'chkUseInstrLabels
        '
        Me.chkUseInstrLabels.AutoSize = True
        Me.chkUseInstrLabels.BackColor = System.Drawing.Color.Transparent
        Me.chkUseInstrLabels.Location = New System.Drawing.Point(9, 153)
        Me.chkUseInstrLabels.Name = "chkUseInstrLabels"
        Me.chkUseInstrLabels.Size = New System.Drawing.Size(183, 17)
        Me.chkUseInstrLabels.TabIndex = 12
        Me.chkUseInstrLabels.Text = "Use Instruments Label Definitions"
        Me.chkUseInstrLabels.UseVisualStyleBackColor = False
        '
        'chkErecord
        '
        Me.chkErecord.AutoSize = True
        Me.chkErecord.Location = New System.Drawing.Point(9, 436)
        Me.chkErecord.Name = "chkErecord"
        Me.chkErecord.Size = New System.Drawing.Size(120, 17)
        Me.chkErecord.TabIndex = 27
        Me.chkErecord.Text = "Allow in eRecording"
        Me.chkErecord.UseVisualStyleBackColor = True
        '
        'cboSecondaryDocLabel
        '
        Me.cboSecondaryDocLabel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSecondaryDocLabel.Location = New System.Drawing.Point(166, 189)
        Me.cboSecondaryDocLabel.Name = "cboSecondaryDocLabel"
        Me.cboSecondaryDocLabel.Size = New System.Drawing.Size(147, 21)
        Me.cboSecondaryDocLabel.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(163, 173)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(142, 13)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "Secondary Document Label:"
        '
        'chkActive
        '
        Me.chkActive.AutoSize = True
        Me.chkActive.Location = New System.Drawing.Point(9, 331)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(56, 17)
        Me.chkActive.TabIndex = 22
        Me.chkActive.Text = "Active"
        Me.chkActive.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 269)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(97, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Workflow Schema:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 221)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(99, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Extended Field Set:"
        '
        'cboWorkflow
        '
        Me.cboWorkflow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWorkflow.FormattingEnabled = True
        Me.cboWorkflow.Location = New System.Drawing.Point(9, 286)
        Me.cboWorkflow.Name = "cboWorkflow"
        Me.cboWorkflow.Size = New System.Drawing.Size(304, 21)
        Me.cboWorkflow.TabIndex = 21
        '
        'cboExtended
        '
        Me.cboExtended.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExtended.FormattingEnabled = True
        Me.cboExtended.Location = New System.Drawing.Point(9, 238)
        Me.cboExtended.Name = "cboExtended"
        Me.cboExtended.Size = New System.Drawing.Size(304, 21)
        Me.cboExtended.TabIndex = 19
        '
        'cboDocLabels
        '
        Me.cboDocLabels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDocLabels.Location = New System.Drawing.Point(9, 189)
        Me.cboDocLabels.Name = "cboDocLabels"
        Me.cboDocLabels.Size = New System.Drawing.Size(151, 21)
        Me.cboDocLabels.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 173)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(125, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Primary Document Label:"
        '
        'txtInstCode
        '
        Me.txtInstCode.Location = New System.Drawing.Point(9, 117)
        Me.txtInstCode.MaxLength = 15
        Me.txtInstCode.Name = "txtInstCode"
        Me.txtInstCode.Size = New System.Drawing.Size(149, 20)
        Me.txtInstCode.TabIndex = 7
        '
        'txtPartyName2
        '
        Me.txtPartyName2.Location = New System.Drawing.Point(164, 74)
        Me.txtPartyName2.MaxLength = 20
        Me.txtPartyName2.Name = "txtPartyName2"
        Me.txtPartyName2.Size = New System.Drawing.Size(149, 20)
        Me.txtPartyName2.TabIndex = 5
        '
        'txtPartyName1
        '
        Me.txtPartyName1.Location = New System.Drawing.Point(9, 74)
        Me.txtPartyName1.MaxLength = 20
        Me.txtPartyName1.Name = "txtPartyName1"
        Me.txtPartyName1.Size = New System.Drawing.Size(149, 20)
        Me.txtPartyName1.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 101)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Instrument Code:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(161, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Grantee Label:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Grantor Label:"
        '
        'chkIsDocType
        '
        Me.chkIsDocType.AutoSize = True
        Me.chkIsDocType.BackColor = System.Drawing.Color.Transparent
        Me.chkIsDocType.Location = New System.Drawing.Point(9, 352)
        Me.chkIsDocType.Name = "chkIsDocType"
        Me.chkIsDocType.Size = New System.Drawing.Size(110, 17)
        Me.chkIsDocType.TabIndex = 23
        Me.chkIsDocType.Text = "Receipt Item Only"
        Me.chkIsDocType.UseVisualStyleBackColor = False
        '
        'chkRestricted
        '
        Me.chkRestricted.AutoSize = True
        Me.chkRestricted.BackColor = System.Drawing.Color.Transparent
        Me.chkRestricted.Location = New System.Drawing.Point(9, 394)
        Me.chkRestricted.Name = "chkRestricted"
        Me.chkRestricted.Size = New System.Drawing.Size(155, 17)
        Me.chkRestricted.TabIndex = 25
        Me.chkRestricted.Text = "Restrict from public viewing"
        Me.chkRestricted.UseVisualStyleBackColor = False
        '
        'txtInstName
        '
        Me.txtInstName.Location = New System.Drawing.Point(9, 30)
        Me.txtInstName.MaxLength = 50
        Me.txtInstName.Name = "txtInstName"
        Me.txtInstName.Size = New System.Drawing.Size(304, 20)
        Me.txtInstName.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.gridDepts)
        Me.TabPage2.Controls.Add(Me.lvwInstrumentGroups)
        Me.TabPage2.Controls.Add(Me.linkUncheckAllInst)
        Me.TabPage2.Controls.Add(Me.linkCheckAllInst)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.lvwDepts)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.linkUncheckAll)
        Me.TabPage2.Controls.Add(Me.linkCheckAll)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(323, 525)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Depts and Groups"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'gridDepts
        '
        Me.gridDepts.AllowUserToAddRows = False
        Me.gridDepts.AllowUserToDeleteRows = False
        Me.gridDepts.BackgroundColor = System.Drawing.Color.White
        Me.gridDepts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridDepts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CheckBoxes, Me.Column2, Me.comboFees})
        Me.gridDepts.Location = New System.Drawing.Point(9, 27)
        Me.gridDepts.Name = "gridDepts"
        Me.gridDepts.RowHeadersVisible = False
        Me.gridDepts.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.gridDepts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gridDepts.ShowEditingIcon = False
        Me.gridDepts.Size = New System.Drawing.Size(304, 163)
        Me.gridDepts.TabIndex = 8
        '
        'lvwInstrumentGroups
        '
        Me.lvwInstrumentGroups.CheckBoxes = True
        Me.lvwInstrumentGroups.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.lvwInstrumentGroups.Location = New System.Drawing.Point(9, 274)
        Me.lvwInstrumentGroups.Name = "lvwInstrumentGroups"
        Me.lvwInstrumentGroups.Size = New System.Drawing.Size(304, 172)
        Me.lvwInstrumentGroups.TabIndex = 4
        Me.lvwInstrumentGroups.UseCompatibleStateImageBehavior = False
        Me.lvwInstrumentGroups.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Name"
        Me.ColumnHeader2.Width = 280
        '
        'linkUncheckAllInst
        '
        Me.linkUncheckAllInst.AutoSize = True
        Me.linkUncheckAllInst.Location = New System.Drawing.Point(75, 463)
        Me.linkUncheckAllInst.Name = "linkUncheckAllInst"
        Me.linkUncheckAllInst.Size = New System.Drawing.Size(31, 13)
        Me.linkUncheckAllInst.TabIndex = 7
        Me.linkUncheckAllInst.TabStop = True
        Me.linkUncheckAllInst.Text = "Clear"
        '
        'linkCheckAllInst
        '
        Me.linkCheckAllInst.AutoSize = True
        Me.linkCheckAllInst.Location = New System.Drawing.Point(6, 463)
        Me.linkCheckAllInst.Name = "linkCheckAllInst"
        Me.linkCheckAllInst.Size = New System.Drawing.Size(50, 13)
        Me.linkCheckAllInst.TabIndex = 6
        Me.linkCheckAllInst.TabStop = True
        Me.linkCheckAllInst.Text = "Select all"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 257)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(117, 13)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "Assign to these groups:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.FlowLayoutPanel1)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(323, 525)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Indexing Tabs"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.chkShowMain)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkShowFees)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkShowRelating)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkShowLegals)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkShowExtended)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkShowAssessor)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkShowCollateral)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckboxShowBirthTab)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckBoxShowDeathTab)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckboxShowCPLTab)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckboxShowBusinessRegistration)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(40, 44)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(243, 336)
        Me.FlowLayoutPanel1.TabIndex = 8
        Me.FlowLayoutPanel1.WrapContents = False
        '
        'chkShowMain
        '
        Me.chkShowMain.AutoSize = True
        Me.chkShowMain.Location = New System.Drawing.Point(3, 3)
        Me.chkShowMain.Name = "chkShowMain"
        Me.chkShowMain.Size = New System.Drawing.Size(101, 17)
        Me.chkShowMain.TabIndex = 0
        Me.chkShowMain.Text = "Show Main Tab"
        Me.chkShowMain.UseVisualStyleBackColor = True
        '
        'chkShowFees
        '
        Me.chkShowFees.AutoSize = True
        Me.chkShowFees.Location = New System.Drawing.Point(3, 26)
        Me.chkShowFees.Name = "chkShowFees"
        Me.chkShowFees.Size = New System.Drawing.Size(101, 17)
        Me.chkShowFees.TabIndex = 2
        Me.chkShowFees.Text = "Show Fees Tab"
        Me.chkShowFees.UseVisualStyleBackColor = True
        '
        'chkShowRelating
        '
        Me.chkShowRelating.AutoSize = True
        Me.chkShowRelating.Location = New System.Drawing.Point(3, 49)
        Me.chkShowRelating.Name = "chkShowRelating"
        Me.chkShowRelating.Size = New System.Drawing.Size(117, 17)
        Me.chkShowRelating.TabIndex = 3
        Me.chkShowRelating.Text = "Show Relating Tab"
        Me.chkShowRelating.UseVisualStyleBackColor = True
        '
        'chkShowLegals
        '
        Me.chkShowLegals.AutoSize = True
        Me.chkShowLegals.Location = New System.Drawing.Point(3, 72)
        Me.chkShowLegals.Name = "chkShowLegals"
        Me.chkShowLegals.Size = New System.Drawing.Size(109, 17)
        Me.chkShowLegals.TabIndex = 4
        Me.chkShowLegals.Text = "Show Legals Tab"
        Me.chkShowLegals.UseVisualStyleBackColor = True
        '
        'chkShowExtended
        '
        Me.chkShowExtended.AutoSize = True
        Me.chkShowExtended.Location = New System.Drawing.Point(3, 95)
        Me.chkShowExtended.Name = "chkShowExtended"
        Me.chkShowExtended.Size = New System.Drawing.Size(123, 17)
        Me.chkShowExtended.TabIndex = 5
        Me.chkShowExtended.Text = "Show Extended Tab"
        Me.chkShowExtended.UseVisualStyleBackColor = True
        '
        'chkShowAssessor
        '
        Me.chkShowAssessor.AutoSize = True
        Me.chkShowAssessor.Location = New System.Drawing.Point(3, 118)
        Me.chkShowAssessor.Name = "chkShowAssessor"
        Me.chkShowAssessor.Size = New System.Drawing.Size(135, 17)
        Me.chkShowAssessor.TabIndex = 6
        Me.chkShowAssessor.Text = "Show Assessor #s Tab"
        Me.chkShowAssessor.UseVisualStyleBackColor = True
        '
        'chkShowCollateral
        '
        Me.chkShowCollateral.AutoSize = True
        Me.chkShowCollateral.Location = New System.Drawing.Point(3, 141)
        Me.chkShowCollateral.Name = "chkShowCollateral"
        Me.chkShowCollateral.Size = New System.Drawing.Size(121, 17)
        Me.chkShowCollateral.TabIndex = 7
        Me.chkShowCollateral.Text = "Show Collateral Tab"
        Me.chkShowCollateral.UseVisualStyleBackColor = True
        '
        'CheckboxShowBirthTab
        '
        Me.CheckboxShowBirthTab.AutoSize = True
        Me.CheckboxShowBirthTab.Location = New System.Drawing.Point(3, 164)
        Me.CheckboxShowBirthTab.Name = "CheckboxShowBirthTab"
        Me.CheckboxShowBirthTab.Size = New System.Drawing.Size(99, 17)
        Me.CheckboxShowBirthTab.TabIndex = 8
        Me.CheckboxShowBirthTab.Text = "Show Birth Tab"
        Me.CheckboxShowBirthTab.UseVisualStyleBackColor = True
        '
        'CheckBoxShowDeathTab
        '
        Me.CheckBoxShowDeathTab.AutoSize = True
        Me.CheckBoxShowDeathTab.Location = New System.Drawing.Point(3, 187)
        Me.CheckBoxShowDeathTab.Name = "CheckBoxShowDeathTab"
        Me.CheckBoxShowDeathTab.Size = New System.Drawing.Size(107, 17)
        Me.CheckBoxShowDeathTab.TabIndex = 9
        Me.CheckBoxShowDeathTab.Text = "Show Death Tab"
        Me.CheckBoxShowDeathTab.UseVisualStyleBackColor = True
        '
        'CheckboxShowCPLTab
        '
        Me.CheckboxShowCPLTab.AutoSize = True
        Me.CheckboxShowCPLTab.Location = New System.Drawing.Point(3, 210)
        Me.CheckboxShowCPLTab.Name = "CheckboxShowCPLTab"
        Me.CheckboxShowCPLTab.Size = New System.Drawing.Size(197, 17)
        Me.CheckboxShowCPLTab.TabIndex = 10
        Me.CheckboxShowCPLTab.Text = "Show Concealed Pistol License Tab"
        Me.CheckboxShowCPLTab.UseVisualStyleBackColor = True
        '
        'CheckboxShowBusinessRegistration
        '
        Me.CheckboxShowBusinessRegistration.AutoSize = True
        Me.CheckboxShowBusinessRegistration.Location = New System.Drawing.Point(3, 233)
        Me.CheckboxShowBusinessRegistration.Name = "CheckboxShowBusinessRegistration"
        Me.CheckboxShowBusinessRegistration.Size = New System.Drawing.Size(179, 17)
        Me.CheckboxShowBusinessRegistration.TabIndex = 11
        Me.CheckboxShowBusinessRegistration.Text = "Show Business Registration Tab"
        Me.CheckboxShowBusinessRegistration.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(194, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Display these tabs on the indexing form:"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.PanelBusinessRegistrationForms)
        Me.TabPage4.Controls.Add(Me.PanelCPLRenewal)
        Me.TabPage4.Controls.Add(Me.Label13)
        Me.TabPage4.Controls.Add(Me.chkPT55)
        Me.TabPage4.Controls.Add(Me.chkMortgageReg)
        Me.TabPage4.Controls.Add(Me.chkSalesReport)
        Me.TabPage4.Controls.Add(Me.chkLien)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(323, 525)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Report Options"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'PanelBusinessRegistrationForms
        '
        Me.PanelBusinessRegistrationForms.Controls.Add(Me.ComboBoxBusinessRegistrationFormFormat)
        Me.PanelBusinessRegistrationForms.Controls.Add(Me.ComboBoxBusinessRegistrationRenewalFormat)
        Me.PanelBusinessRegistrationForms.Controls.Add(Me.Label2)
        Me.PanelBusinessRegistrationForms.Controls.Add(Me.Label16)
        Me.PanelBusinessRegistrationForms.Location = New System.Drawing.Point(6, 194)
        Me.PanelBusinessRegistrationForms.Name = "PanelBusinessRegistrationForms"
        Me.PanelBusinessRegistrationForms.Size = New System.Drawing.Size(263, 107)
        Me.PanelBusinessRegistrationForms.TabIndex = 34
        '
        'ComboBoxBusinessRegistrationFormFormat
        '
        Me.ComboBoxBusinessRegistrationFormFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBusinessRegistrationFormFormat.Location = New System.Drawing.Point(17, 28)
        Me.ComboBoxBusinessRegistrationFormFormat.Name = "ComboBoxBusinessRegistrationFormFormat"
        Me.ComboBoxBusinessRegistrationFormFormat.Size = New System.Drawing.Size(232, 21)
        Me.ComboBoxBusinessRegistrationFormFormat.TabIndex = 34
        '
        'ComboBoxBusinessRegistrationRenewalFormat
        '
        Me.ComboBoxBusinessRegistrationRenewalFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBusinessRegistrationRenewalFormat.Location = New System.Drawing.Point(17, 75)
        Me.ComboBoxBusinessRegistrationRenewalFormat.Name = "ComboBoxBusinessRegistrationRenewalFormat"
        Me.ComboBoxBusinessRegistrationRenewalFormat.Size = New System.Drawing.Size(232, 21)
        Me.ComboBoxBusinessRegistrationRenewalFormat.TabIndex = 32
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(14, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(225, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Business Registration Renewal Notice Format:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(14, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(172, 13)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "Business Registration Form Format:"
        '
        'PanelCPLRenewal
        '
        Me.PanelCPLRenewal.Controls.Add(Me.ComboBoxCPLRenewalFormat)
        Me.PanelCPLRenewal.Controls.Add(Me.Label1)
        Me.PanelCPLRenewal.Location = New System.Drawing.Point(6, 135)
        Me.PanelCPLRenewal.Name = "PanelCPLRenewal"
        Me.PanelCPLRenewal.Size = New System.Drawing.Size(263, 53)
        Me.PanelCPLRenewal.TabIndex = 33
        '
        'ComboBoxCPLRenewalFormat
        '
        Me.ComboBoxCPLRenewalFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCPLRenewalFormat.Location = New System.Drawing.Point(17, 27)
        Me.ComboBoxCPLRenewalFormat.Name = "ComboBoxCPLRenewalFormat"
        Me.ComboBoxCPLRenewalFormat.Size = New System.Drawing.Size(232, 21)
        Me.ComboBoxCPLRenewalFormat.TabIndex = 32
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(14, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(243, 13)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Concealed Pistol License Renewal Notice Format:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(20, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(153, 13)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "Include in the following reports:"
        '
        'chkPT55
        '
        Me.chkPT55.AutoSize = True
        Me.chkPT55.Location = New System.Drawing.Point(44, 112)
        Me.chkPT55.Name = "chkPT55"
        Me.chkPT55.Size = New System.Drawing.Size(90, 17)
        Me.chkPT55.TabIndex = 29
        Me.chkPT55.Text = "PT-55 Report"
        Me.chkPT55.UseVisualStyleBackColor = True
        '
        'chkMortgageReg
        '
        Me.chkMortgageReg.AutoSize = True
        Me.chkMortgageReg.Location = New System.Drawing.Point(44, 89)
        Me.chkMortgageReg.Name = "chkMortgageReg"
        Me.chkMortgageReg.Size = New System.Drawing.Size(165, 17)
        Me.chkMortgageReg.TabIndex = 28
        Me.chkMortgageReg.Text = "Mortgage Registration Report"
        Me.chkMortgageReg.UseVisualStyleBackColor = True
        '
        'chkSalesReport
        '
        Me.chkSalesReport.AutoSize = True
        Me.chkSalesReport.Location = New System.Drawing.Point(44, 66)
        Me.chkSalesReport.Name = "chkSalesReport"
        Me.chkSalesReport.Size = New System.Drawing.Size(87, 17)
        Me.chkSalesReport.TabIndex = 27
        Me.chkSalesReport.Text = "Sales Report"
        Me.chkSalesReport.UseVisualStyleBackColor = True
        '
        'chkLien
        '
        Me.chkLien.AutoSize = True
        Me.chkLien.Location = New System.Drawing.Point(44, 43)
        Me.chkLien.Name = "chkLien"
        Me.chkLien.Size = New System.Drawing.Size(118, 17)
        Me.chkLien.TabIndex = 26
        Me.chkLien.Text = "Lien Search Report"
        Me.chkLien.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(188, 569)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(269, 569)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'CheckBoxes
        '
        Me.CheckBoxes.DataPropertyName = "Selected"
        Me.CheckBoxes.HeaderText = ""
        Me.CheckBoxes.Name = "CheckBoxes"
        Me.CheckBoxes.Width = 20
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "DeptName"
        Me.Column2.HeaderText = "Department"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 120
        '
        'comboFees
        '
        Me.comboFees.HeaderText = "Fee Structure"
        Me.comboFees.Name = "comboFees"
        Me.comboFees.Width = 140
        '
        'InstrumentTypeOptionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(356, 604)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InstrumentTypeOptionsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Instrument Type Details"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.gridDepts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.PanelBusinessRegistrationForms.ResumeLayout(False)
        Me.PanelBusinessRegistrationForms.PerformLayout()
        Me.PanelCPLRenewal.ResumeLayout(False)
        Me.PanelCPLRenewal.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwDepts As System.Windows.Forms.ListView
    Friend WithEvents chkEnableAutoBook As System.Windows.Forms.CheckBox
    Friend WithEvents linkUncheckAll As System.Windows.Forms.LinkLabel
    Friend WithEvents linkCheckAll As System.Windows.Forms.LinkLabel
    Friend WithEvents cboBookTypes As System.Windows.Forms.ComboBox
    Friend WithEvents chkCanRelease As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BookTypeLabel As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtInstName As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkRestricted As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsDocType As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPartyName2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPartyName1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents chkShowAssessor As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowExtended As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowLegals As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowRelating As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowFees As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkShowMain As System.Windows.Forms.CheckBox
    Friend WithEvents txtInstCode As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkShowCollateral As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboDocLabels As System.Windows.Forms.ComboBox
    Friend WithEvents cboWorkflow As System.Windows.Forms.ComboBox
    Friend WithEvents cboExtended As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents cboSecondaryDocLabel As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkErecord As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents chkLien As System.Windows.Forms.CheckBox
    Friend WithEvents chkMortgageReg As System.Windows.Forms.CheckBox
    Friend WithEvents chkSalesReport As System.Windows.Forms.CheckBox
    Friend WithEvents chkPT55 As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents linkUncheckAllInst As System.Windows.Forms.LinkLabel
    Friend WithEvents linkCheckAllInst As System.Windows.Forms.LinkLabel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lvwInstrumentGroups As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkUseInstrLabels As System.Windows.Forms.CheckBox
    Friend WithEvents cboERecWorkflow As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkExportToiDoc As System.Windows.Forms.CheckBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents CheckboxShowBirthTab As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxShowDeathTab As System.Windows.Forms.CheckBox
    Friend WithEvents CheckboxShowCPLTab As System.Windows.Forms.CheckBox
    Friend WithEvents CheckboxShowBusinessRegistration As System.Windows.Forms.CheckBox
    Friend WithEvents gridDepts As DataGridView
    Friend WithEvents ComboBoxCPLRenewalFormat As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents PanelCPLRenewal As Panel
    Friend WithEvents PanelBusinessRegistrationForms As Panel
    Friend WithEvents ComboBoxBusinessRegistrationFormFormat As ComboBox
    Friend WithEvents Label16 As Label
    Friend WithEvents ComboBoxBusinessRegistrationRenewalFormat As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents CheckBoxes As DataGridViewCheckBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents comboFees As DataGridViewComboBoxColumn
End Class
End Namespace
