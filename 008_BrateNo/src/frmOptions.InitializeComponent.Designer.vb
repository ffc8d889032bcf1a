Namespace BrateNo
Partial Class frmOptions
    Inherits BratenoFormTemplate

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        InitializeComponentPart1()
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart1()
        Me.components = New System.ComponentModel.Container
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("City - Subdivision")
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Lot (Range)")
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Block")
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("TRS and Grid")
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Abstract #")
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Survey Name")
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Legal Notes")
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Assessor #")
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Custom 1")
        Dim ListViewItem10 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Custom 2")
        Dim ListViewItem11 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Custom 3")
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage
        Me.NavigatorMenuItem1 = New PureComponents.ActionSet.Navigators.Items.NavigatorMenuItem
        Me.tabOptions = New DevExpress.XtraTab.XtraTabControl
        Me.tpGeneral = New DevExpress.XtraTab.XtraTabPage
        Me.GroupBoxIncludeImages = New System.Windows.Forms.GroupBox
        Me.RadioButtonIncludeImagesNo = New System.Windows.Forms.RadioButton
        Me.RadioButtonIncludeImagesYes = New System.Windows.Forms.RadioButton
        Me.GroupBoxAssessorChoices = New System.Windows.Forms.GroupBox
        Me.RadioButtonOrion = New System.Windows.Forms.RadioButton
        Me.RadioButtonEagle = New System.Windows.Forms.RadioButton
        Me.IntegrationServicePasswordSiteTextBox = New System.Windows.Forms.TextBox
        Me.Label145 = New System.Windows.Forms.Label
        Me.MoveLegalSearchDownButton = New System.Windows.Forms.Button
        Me.imlButtons = New System.Windows.Forms.ImageList(Me.components)
        Me.MoveLegalSearchUpButton = New System.Windows.Forms.Button
        Me.LegalSearchGroupSortListView = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.ReceiptEmailBodyTextBox = New System.Windows.Forms.TextBox
        Me.Label150 = New System.Windows.Forms.Label
        Me.ReceiptEmailSubjectTextBox = New System.Windows.Forms.TextBox
        Me.Label151 = New System.Windows.Forms.Label
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.GeneralCustom1GovLotsCheckBox = New System.Windows.Forms.CheckBox
        Me.EmailDefaultBodyTextBox = New System.Windows.Forms.TextBox
        Me.Label108 = New System.Windows.Forms.Label
        Me.EmailDefaultSubjectTextBox = New System.Windows.Forms.TextBox
        Me.Label107 = New System.Windows.Forms.Label
        Me.WatermarkTextTextBox = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.IncludeDefaultWatermarkCheckBox = New System.Windows.Forms.CheckBox
        Me.TextBoxOfficeWebsite = New System.Windows.Forms.TextBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.IntegrationServiceUserTextBox = New System.Windows.Forms.TextBox
        Me.EaServiceUrlTextBox = New System.Windows.Forms.TextBox
        Me.IntegrationPasswordLabel = New System.Windows.Forms.Label
        Me.IntegrationUserLabel = New System.Windows.Forms.Label
        Me.Label120 = New System.Windows.Forms.Label
        Me.OptionHeader33 = New BrateNo.OptionHeader
        Me.HideRuralLotSearchCheckBox = New System.Windows.Forms.CheckBox
        Me.OptionHeader30 = New BrateNo.OptionHeader
        Me.EmailDisclaimerTextBox = New System.Windows.Forms.TextBox
        Me.EmailDisclaimerCheckBox = New System.Windows.Forms.CheckBox
        Me.OptionHeader29 = New BrateNo.OptionHeader
        Me.SetCapsOnCheckBox = New System.Windows.Forms.CheckBox
        Me.iDocDatesGrid = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.OptionHeader28 = New BrateNo.OptionHeader
        Me.CapitalizeOCRCheckBox = New System.Windows.Forms.CheckBox
        Me.OptionHeader5 = New BrateNo.OptionHeader
        Me.OptionHeader6 = New BrateNo.OptionHeader
        Me.OptionHeader7 = New BrateNo.OptionHeader
        Me.chkTimeFormat = New System.Windows.Forms.CheckBox
        Me.chkAllowFutureDates = New System.Windows.Forms.CheckBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.txtPhone = New System.Windows.Forms.TextBox
        Me.txtCountyNumber = New System.Windows.Forms.TextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.radBatchScanningLabelPerDocument = New System.Windows.Forms.RadioButton
        Me.Label67 = New System.Windows.Forms.Label
        Me.radBatchScanningLabelPerPage = New System.Windows.Forms.RadioButton
        Me.txtZip = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtState = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtAddress2 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtAddress1 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtOfficeName = New System.Windows.Forms.TextBox
        Me.txtClerkName = New System.Windows.Forms.TextBox
        Me.txtCountySeat = New System.Windows.Forms.TextBox
        Me.txtCountyName = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkShowDeptInTitle = New System.Windows.Forms.CheckBox
        Me.chkAutoLogin = New System.Windows.Forms.CheckBox
        Me.chkShowUserInTitle = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtResourcePath = New DevExpress.XtraEditors.ButtonEdit
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.spinMaxDocs = New DevExpress.XtraEditors.SpinEdit
        Me.Label10 = New System.Windows.Forms.Label
        Me.tpReceipting = New DevExpress.XtraTab.XtraTabPage
        Me.CheckBoxShowFeeItemDetailOnBuiltInReceipts = New System.Windows.Forms.CheckBox
        Me.CheckBoxAllowPrivateFeeItems = New System.Windows.Forms.CheckBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.ReceivedStampTextBox = New System.Windows.Forms.TextBox
        Me.TestButton = New System.Windows.Forms.Button
        Me.Label76 = New System.Windows.Forms.Label
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Label128 = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.Label130 = New System.Windows.Forms.Label
        Me.Label131 = New System.Windows.Forms.Label
        Me.Label132 = New System.Windows.Forms.Label
        Me.Label133 = New System.Windows.Forms.Label
        Me.Label126 = New System.Windows.Forms.Label
        Me.Label127 = New System.Windows.Forms.Label
        Me.Label124 = New System.Windows.Forms.Label
        Me.Label125 = New System.Windows.Forms.Label
        Me.Label123 = New System.Windows.Forms.Label
        Me.Label122 = New System.Windows.Forms.Label
        Me.ReceiptEndorsementTextBox = New System.Windows.Forms.TextBox
        Me.Label119 = New System.Windows.Forms.Label
        Me.cboDateTimeDefaults = New System.Windows.Forms.ComboBox
        Me.Label110 = New System.Windows.Forms.Label
        Me.ReceiptApplyNextTrackingNumberCheckBox = New System.Windows.Forms.CheckBox
        Me.chkTrackSuspendedReceipts = New System.Windows.Forms.CheckBox
        Me.txtNextAvailableTrackingNumber = New System.Windows.Forms.TextBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.ReceiptApplyNextPoaNumberCheckBox = New System.Windows.Forms.CheckBox
        Me.ReceiptApplyNextReceiptNumberCheckBox = New System.Windows.Forms.CheckBox
        Me.OptionHeader8 = New BrateNo.OptionHeader
        Me.txtRecTimeOffset = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboPayOrderInstrument = New System.Windows.Forms.ComboBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.txtNextAvailPOANumber = New System.Windows.Forms.TextBox
        Me.chkPOASequence = New System.Windows.Forms.CheckBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.txtIndexedPages = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.cboInstrumentType = New System.Windows.Forms.ComboBox
        Me.radChange = New System.Windows.Forms.RadioButton
        Me.radDelete = New System.Windows.Forms.RadioButton
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.radAlways = New System.Windows.Forms.RadioButton
        Me.radPrompt = New System.Windows.Forms.RadioButton
        Me.Label51 = New System.Windows.Forms.Label
        Me.txtNextAvailReceiptNumber = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtReceiptSessionTimeout = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkReceiptSessionTimeout = New System.Windows.Forms.CheckBox
        Me.tpRecording = New DevExpress.XtraTab.XtraTabPage
        Me.SkipWhileDirectIndexingCheckBox = New System.Windows.Forms.CheckBox
        Me.SetIndexingFocusCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.FieldOptionsTabStopCheckedListBox = New DevExpress.XtraEditors.CheckedListBoxControl
        Me.OptionHeader14 = New OptionHeader
        Me.LegalHoldOnlyCitySubTrsCheckBox = New System.Windows.Forms.CheckBox
        Me.LegalPageRecallCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Label117 = New System.Windows.Forms.Label
        Me.Label118 = New System.Windows.Forms.Label
        Me.BookLabelTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.PageLabelTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.IndexVolCertCheckBox = New System.Windows.Forms.CheckBox
        Me.IndexVolCertLabel = New System.Windows.Forms.Label
        Me.VolCertDisplayTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.txtRgeDigits = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtTwpDigits = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.OptionHeader4 = New BrateNo.OptionHeader
        Me.OptionHeader3 = New BrateNo.OptionHeader
        Me.OptionHeader2 = New BrateNo.OptionHeader
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.chkVerifyLotsAndBlocks = New System.Windows.Forms.CheckBox
        Me.radSubOnly = New System.Windows.Forms.RadioButton
        Me.radCitySub = New System.Windows.Forms.RadioButton
        Me.OptionHeader1 = New BrateNo.OptionHeader
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.chkShowCollateral = New System.Windows.Forms.CheckBox
        Me.chkShowAssessor = New System.Windows.Forms.CheckBox
        Me.chkShowExtended = New System.Windows.Forms.CheckBox
        Me.chkShowLegals = New System.Windows.Forms.CheckBox
        Me.chkShowRelating = New System.Windows.Forms.CheckBox
        Me.chkShowFees = New System.Windows.Forms.CheckBox
        Me.chkShowMain = New System.Windows.Forms.CheckBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.chkWorkflow = New System.Windows.Forms.CheckBox
        Me.chkExtFieldSet = New System.Windows.Forms.CheckBox
        Me.chkBookType = New System.Windows.Forms.CheckBox
        Me.chkInstCode = New System.Windows.Forms.CheckBox
        Me.chkFeeStructure = New System.Windows.Forms.CheckBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.radDINoDefault = New System.Windows.Forms.RadioButton
        Me.txtDefaultRecTime = New System.Windows.Forms.TextBox
        Me.radDIDefaultRecTime = New System.Windows.Forms.RadioButton
        Me.radDIRecTimeNow = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.chkDIPrintLabels = New System.Windows.Forms.CheckBox
        Me.chkDIDefaultRecTime = New System.Windows.Forms.CheckBox
        Me.chkWorkflowBypass = New System.Windows.Forms.CheckBox
        Me.GroupControl1 = New System.Windows.Forms.GroupBox
        Me.chkDisplayLegal2 = New System.Windows.Forms.CheckBox
        Me.chkDisplayLegal3 = New System.Windows.Forms.CheckBox
        Me.chkDisplayLegal1 = New System.Windows.Forms.CheckBox
        Me.txtCustom3Label = New DevExpress.XtraEditors.TextEdit
        Me.txtCustom2Label = New DevExpress.XtraEditors.TextEdit
        Me.txtCustom1Label = New DevExpress.XtraEditors.TextEdit
        Me.GroupControl2 = New System.Windows.Forms.GroupBox
        Me.chkAllowQQQDescriptions = New System.Windows.Forms.CheckBox
        Me.chkAllowAddingTRS = New System.Windows.Forms.CheckBox
        Me.radLegalModeMetes = New System.Windows.Forms.RadioButton
        Me.radLegalModeTRS = New System.Windows.Forms.RadioButton
        Me.chkUseSTR = New System.Windows.Forms.CheckBox
        Me.chkUseTRSPrefix = New System.Windows.Forms.CheckBox
        Me.chkUseTRSSuffix = New System.Windows.Forms.CheckBox
        Me.chkAutoEnterPartiesFromCodes = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.chkAllowDuplicateDirectIndexTimes = New System.Windows.Forms.CheckBox
        Me.lstInstrumentExceptions = New System.Windows.Forms.ListBox
        Me.linkEditInstrumentExceptions = New System.Windows.Forms.LinkLabel
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkWarnDuplicateRecordTime = New System.Windows.Forms.CheckBox
        Me.chkWarnDuplicateLegal = New System.Windows.Forms.CheckBox
        Me.chkWarnDuplicateRelating = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.chkWarnNoCityTRS = New System.Windows.Forms.CheckBox
        Me.chkWarnSubdivision = New System.Windows.Forms.CheckBox
        Me.chkWarnPageCountMismatch = New System.Windows.Forms.CheckBox
        Me.chkWarnOnNoDocDate = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtWebfusionURL = New System.Windows.Forms.TextBox
        Me.lblWebfusion = New System.Windows.Forms.Label
        Me.txtPadLength = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.chkPadAssessorNumber = New System.Windows.Forms.CheckBox
        Me.txtAssessorTabLabel = New System.Windows.Forms.TextBox
        Me.txtAssessorNumberMaskTest = New DevExpress.XtraEditors.TextEdit
        Me.txtAssessorNumberMask = New DevExpress.XtraEditors.TextEdit
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.TabPagePublicPrinting = New DevExpress.XtraTab.XtraTabPage
        Me.PublicPrintingOptionsControl = New Global.BrateNo.Controls.Options.PublicPrintingOptionsControl
        Me.tpHolidays = New DevExpress.XtraTab.XtraTabPage
        Me.OptionHeader9 = New BrateNo.OptionHeader
        Me.btnDeleteHoliday = New System.Windows.Forms.Button
        Me.btnAddHoliday = New System.Windows.Forms.Button
        Me.lvwHolidays = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.tpPT55 = New DevExpress.XtraTab.XtraTabPage
        Me.Pt55ApplyNextIncrementalCheckBox = New System.Windows.Forms.CheckBox
        Me.OptionHeader10 = New BrateNo.OptionHeader
        Me.txtFormat = New System.Windows.Forms.TextBox
        Me.chkDocNotes = New System.Windows.Forms.CheckBox
        Me.gbHeadings = New System.Windows.Forms.GroupBox
        Me.txtCustom3Header = New System.Windows.Forms.TextBox
        Me.Label113 = New System.Windows.Forms.Label
        Me.txtCustom2Header = New System.Windows.Forms.TextBox
        Me.Label112 = New System.Windows.Forms.Label
        Me.txtCustom1Header = New System.Windows.Forms.TextBox
        Me.Label111 = New System.Windows.Forms.Label
        Me.txtNotesHeader = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtLegalHeader = New System.Windows.Forms.TextBox
        Me.txtSecHeader = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtRgeHeader = New System.Windows.Forms.TextBox
        Me.txtTwpHeader = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtSubHeader = New System.Windows.Forms.TextBox
        Me.txtCityHeader = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtBlockHeader = New System.Windows.Forms.TextBox
        Me.txtLotHeader = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.gbLegal = New System.Windows.Forms.GroupBox
        Me.lblPTCustom3 = New System.Windows.Forms.Label
        Me.lblPTCustom2 = New System.Windows.Forms.Label
        Me.lblPTCustom1 = New System.Windows.Forms.Label
        Me.lblNotes = New System.Windows.Forms.Label
        Me.lblLegal = New System.Windows.Forms.Label
        Me.lblSec = New System.Windows.Forms.Label
        Me.lblRge = New System.Windows.Forms.Label
        Me.lblTwp = New System.Windows.Forms.Label
        Me.lblSub = New System.Windows.Forms.Label
        Me.lblCity = New System.Windows.Forms.Label
        Me.lblBlock = New System.Windows.Forms.Label
        Me.lblLot = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtLegalFormat = New System.Windows.Forms.TextBox
        Me.txtSequence = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.tpDeedClasses = New DevExpress.XtraTab.XtraTabPage
        Me.OptionHeader11 = New BrateNo.OptionHeader
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.cboScheduleBmh = New System.Windows.Forms.ComboBox
        Me.cboScheduleAmh = New System.Windows.Forms.ComboBox
        Me.cboFullConsiderationMh = New System.Windows.Forms.ComboBox
        Me.cboExemptMh = New System.Windows.Forms.ComboBox
        Me.txtBxAdditionalDesc = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cboScheduleBx = New System.Windows.Forms.ComboBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.cboScheduleA = New System.Windows.Forms.ComboBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.cboFullConsideration = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.cboExempt = New System.Windows.Forms.ComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.gbBxHeadings = New System.Windows.Forms.GroupBox
        Me.txtBxNotesHeader = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtBxLegalHeader = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.txtBxSecHeader = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.txtBxRgeHeader = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtBxTwpHeader = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtBxSubHeader = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.txtBxCityHeader = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtBxBlockHeader = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.txtBxLotHeader = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.gbBxLegal = New System.Windows.Forms.GroupBox
        Me.lblBxCustom3 = New System.Windows.Forms.Label
        Me.lblBxCustom2 = New System.Windows.Forms.Label
        Me.lblBxCustom1 = New System.Windows.Forms.Label
        Me.lblBxNotes = New System.Windows.Forms.Label
        Me.lblBxLegal = New System.Windows.Forms.Label
        Me.lblBxSec = New System.Windows.Forms.Label
        Me.lblBxRge = New System.Windows.Forms.Label
        Me.lblBxTwp = New System.Windows.Forms.Label
        Me.lblBxSub = New System.Windows.Forms.Label
        Me.lblBxCity = New System.Windows.Forms.Label
        Me.lblBxBlock = New System.Windows.Forms.Label
        Me.lblBxLot = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtBxLegalFormat = New System.Windows.Forms.TextBox
        Me.tpReports = New DevExpress.XtraTab.XtraTabPage
        Me.GroupBoxRevenueSummaryCustomization = New System.Windows.Forms.GroupBox
        Me.TextBoxRevenueSummaryReportTitle = New System.Windows.Forms.TextBox
        Me.Label89 = New System.Windows.Forms.Label
        Me.GroupBoxRevenueSummaryAccountGroupTags = New System.Windows.Forms.GroupBox
        Me.LabelRevenueAccountGroup12 = New System.Windows.Forms.Label
        Me.LabelRevenueAccountGroup11 = New System.Windows.Forms.Label
        Me.LabelRevenueAccountGroup10 = New System.Windows.Forms.Label
        Me.LabelRevenueAccountGroup9 = New System.Windows.Forms.Label
        Me.LabelRevenueAccountGroup8 = New System.Windows.Forms.Label
        Me.LabelRevenueAccountGroup7 = New System.Windows.Forms.Label
        Me.LabelRevenueAccountGroup6 = New System.Windows.Forms.Label
        Me.LabelRevenueAccountGroup5 = New System.Windows.Forms.Label
        Me.LabelRevenueAccountGroup4 = New System.Windows.Forms.Label
        Me.LabelRevenueAccountGroup3 = New System.Windows.Forms.Label
        Me.LabelRevenueAccountGroup2 = New System.Windows.Forms.Label
        Me.LabelRevenueAccountGroup1 = New System.Windows.Forms.Label
        Me.GroupBoxRevenueSummaryCalculations = New System.Windows.Forms.GroupBox
        Me.TextBoxRevenueSummaryFormula5 = New System.Windows.Forms.TextBox
        Me.Label84 = New System.Windows.Forms.Label
        Me.TextBoxRevenueSummaryFormula4 = New System.Windows.Forms.TextBox
        Me.Label85 = New System.Windows.Forms.Label
        Me.TextBoxRevenueSummaryFormula3 = New System.Windows.Forms.TextBox
        Me.Label86 = New System.Windows.Forms.Label
        Me.TextBoxRevenueSummaryFormula2 = New System.Windows.Forms.TextBox
        Me.Label87 = New System.Windows.Forms.Label
        Me.TextBoxRevenueSummaryFormula1 = New System.Windows.Forms.TextBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.TextBoxRevenueSummarySubtotalName5 = New System.Windows.Forms.TextBox
        Me.Label80 = New System.Windows.Forms.Label
        Me.TextBoxRevenueSummarySubtotalName4 = New System.Windows.Forms.TextBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.TextBoxRevenueSummarySubtotalName3 = New System.Windows.Forms.TextBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.TextBoxRevenueSummarySubtotalName2 = New System.Windows.Forms.TextBox
        Me.Label77 = New System.Windows.Forms.Label
        Me.TextBoxRevenueSummarySubtotalName1 = New System.Windows.Forms.TextBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.OptionHeaderRevenueSummaryOptions = New OptionHeader
        Me.OptionHeader13 = New BrateNo.OptionHeader
        Me.OptionHeader12 = New BrateNo.OptionHeader
        Me.txtLienDisclaimer = New System.Windows.Forms.TextBox
        Me.txtLocDisclaimer = New System.Windows.Forms.TextBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.chkShowLienDisclaimer = New System.Windows.Forms.CheckBox
        Me.chkSendLabelSize = New System.Windows.Forms.CheckBox
        Me.txtStatementMemo = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.txtFNRDisclaimer = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.chkShowLocDisclaimer = New System.Windows.Forms.CheckBox
        Me.cboDefaultReturnLabel = New System.Windows.Forms.ComboBox
        Me.cboDefaultDocLabel = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.tpMortgageReg = New DevExpress.XtraTab.XtraTabPage
        Me.MortgageRegistrationsOptionControl1 = New BrateNo.MortgageRegistrationsOptionControl
        Me.tpeRecording = New DevExpress.XtraTab.XtraTabPage
        Me.ERecordingOptionControl1 = New eRecordingOptionControl
        Me.tpAutoIndexing = New DevExpress.XtraTab.XtraTabPage
        Me.AutoIndexingOptionControl1 = New AutoIndexingOptionControl
        Me.tpTitles = New DevExpress.XtraTab.XtraTabPage
        Me.TitlesOptionControl1 = New TitlesOptionControl
        Me.BirthDeathTabPage = New DevExpress.XtraTab.XtraTabPage
        Me.BirthAndDeathOptionControl1 = New Global.BrateNo.BirthAndDeathOptionControl
        Me.PastRecordersTabPage = New DevExpress.XtraTab.XtraTabPage
        Me.PastRecordersOptionControl1 = New BrateNo.PastRecordersOptionControl
        Me.ConcealedLicensesTabPage = New DevExpress.XtraTab.XtraTabPage
        Me.ConcealedLicensesOptionControl1 = New BrateNo.ConcealedLicensesOptionControl
        Me.BusinessRegistrationTabPage = New DevExpress.XtraTab.XtraTabPage
        Me.BusinessRegistrationsOptionControl1 = New BrateNo.BusinessRegistrationsOptionControl
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Navigator = New PureComponents.ActionSet.Navigators.SimpleNavigator
        Me.navPopular = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
        Me.navReceipting = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
        Me.navIndexing = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
        Me.NavigatorGroupPublicPrinting = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
        Me.navHolidays = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
        Me.navPT55 = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
        Me.navDeedClasses = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
        Me.navLabelsAndReports = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
        Me.navMortgageRegistration = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
        Me.naveRecording = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
        Me.navAutoIndex = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
        Me.navTitles = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
        Me.navBirthDeath = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
        Me.navPastRecorders = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
        Me.navConcealedLicenses = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
        Me.navBusinessRegistrations = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
        Me.eRecordingDepartmentLookupRadioButton = New System.Windows.Forms.RadioButton
        Me.CheckBoxRevenueSummaryShowCertification = New System.Windows.Forms.CheckBox
        CType(Me.tabOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOptions.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.GroupBoxIncludeImages.SuspendLayout()
        Me.GroupBoxAssessorChoices.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        CType(Me.iDocDatesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.txtResourcePath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.spinMaxDocs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpReceipting.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.tpRecording.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        CType(Me.FieldOptionsTabStopCheckedListBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        CType(Me.BookLabelTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageLabelTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VolCertDisplayTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtCustom3Label.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustom2Label.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustom1Label.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.txtAssessorNumberMaskTest.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAssessorNumberMask.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPagePublicPrinting.SuspendLayout()
        Me.tpHolidays.SuspendLayout()
        Me.tpPT55.SuspendLayout()
        Me.gbHeadings.SuspendLayout()
        Me.gbLegal.SuspendLayout()
        Me.tpDeedClasses.SuspendLayout()
        Me.gbBxHeadings.SuspendLayout()
        Me.gbBxLegal.SuspendLayout()
        Me.tpReports.SuspendLayout()
        Me.GroupBoxRevenueSummaryCustomization.SuspendLayout()
        Me.GroupBoxRevenueSummaryAccountGroupTags.SuspendLayout()
        Me.GroupBoxRevenueSummaryCalculations.SuspendLayout()
        Me.tpMortgageReg.SuspendLayout()
        Me.tpeRecording.SuspendLayout()
        Me.tpAutoIndexing.SuspendLayout()
        Me.tpTitles.SuspendLayout()
        Me.BirthDeathTabPage.SuspendLayout()
        Me.PastRecordersTabPage.SuspendLayout()
        Me.ConcealedLicensesTabPage.SuspendLayout()
        Me.BusinessRegistrationTabPage.SuspendLayout()
        CType(Me.Navigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(674, 455)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(755, 455)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(676, 389)
        Me.XtraTabPage1.Text = "XtraTabPage1"
        '
        'tabOptions
        '
        Me.tabOptions.Location = New System.Drawing.Point(150, 12)
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.SelectedTabPage = Me.tpGeneral
        Me.tabOptions.Size = New System.Drawing.Size(680, 416)
        Me.tabOptions.TabIndex = 18
        Me.tabOptions.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tpGeneral, Me.tpReceipting, Me.tpRecording, Me.TabPagePublicPrinting, Me.tpHolidays, Me.tpPT55, Me.tpDeedClasses, Me.tpReports, Me.tpMortgageReg, Me.tpeRecording, Me.tpAutoIndexing, Me.tpTitles, Me.BirthDeathTabPage, Me.PastRecordersTabPage, Me.ConcealedLicensesTabPage, Me.BusinessRegistrationTabPage})
        '
        'tpGeneral
        '
        Me.tpGeneral.Appearance.PageClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tpGeneral.Appearance.PageClient.Options.UseFont = True
        Me.tpGeneral.AutoScroll = True
        Me.tpGeneral.AutoScrollMargin = New System.Drawing.Size(0, 20)
        Me.tpGeneral.Controls.Add(Me.GroupBoxIncludeImages)
        Me.tpGeneral.Controls.Add(Me.GroupBoxAssessorChoices)
        Me.tpGeneral.Controls.Add(Me.IntegrationServicePasswordSiteTextBox)
        Me.tpGeneral.Controls.Add(Me.Label145)
        Me.tpGeneral.Controls.Add(Me.MoveLegalSearchDownButton)
        Me.tpGeneral.Controls.Add(Me.MoveLegalSearchUpButton)
        Me.tpGeneral.Controls.Add(Me.LegalSearchGroupSortListView)
        Me.tpGeneral.Controls.Add(Me.GroupBox18)
        Me.tpGeneral.Controls.Add(Me.GroupBox17)
        Me.tpGeneral.Controls.Add(Me.EmailDefaultBodyTextBox)
        Me.tpGeneral.Controls.Add(Me.Label108)
        Me.tpGeneral.Controls.Add(Me.EmailDefaultSubjectTextBox)
        Me.tpGeneral.Controls.Add(Me.Label107)
        Me.tpGeneral.Controls.Add(Me.WatermarkTextTextBox)
        Me.tpGeneral.Controls.Add(Me.Label58)
        Me.tpGeneral.Controls.Add(Me.IncludeDefaultWatermarkCheckBox)
        Me.tpGeneral.Controls.Add(Me.TextBoxOfficeWebsite)
        Me.tpGeneral.Controls.Add(Me.Label64)
        Me.tpGeneral.Controls.Add(Me.IntegrationServiceUserTextBox)
        Me.tpGeneral.Controls.Add(Me.EaServiceUrlTextBox)
        Me.tpGeneral.Controls.Add(Me.IntegrationPasswordLabel)
        Me.tpGeneral.Controls.Add(Me.IntegrationUserLabel)
        Me.tpGeneral.Controls.Add(Me.Label120)
        Me.tpGeneral.Controls.Add(Me.OptionHeader33)
        Me.tpGeneral.Controls.Add(Me.HideRuralLotSearchCheckBox)
        Me.tpGeneral.Controls.Add(Me.OptionHeader30)
        Me.tpGeneral.Controls.Add(Me.EmailDisclaimerTextBox)
        Me.tpGeneral.Controls.Add(Me.EmailDisclaimerCheckBox)
        Me.tpGeneral.Controls.Add(Me.OptionHeader29)
        Me.tpGeneral.Controls.Add(Me.SetCapsOnCheckBox)
        Me.tpGeneral.Controls.Add(Me.iDocDatesGrid)
        Me.tpGeneral.Controls.Add(Me.OptionHeader28)
        Me.tpGeneral.Controls.Add(Me.CapitalizeOCRCheckBox)
        Me.tpGeneral.Controls.Add(Me.OptionHeader5)
        Me.tpGeneral.Controls.Add(Me.OptionHeader6)
        Me.tpGeneral.Controls.Add(Me.OptionHeader7)
        Me.tpGeneral.Controls.Add(Me.chkTimeFormat)
        Me.tpGeneral.Controls.Add(Me.chkAllowFutureDates)
        Me.tpGeneral.Controls.Add(Me.txtEmail)
        Me.tpGeneral.Controls.Add(Me.Label74)
        Me.tpGeneral.Controls.Add(Me.txtPhone)
        Me.tpGeneral.Controls.Add(Me.txtCountyNumber)
        Me.tpGeneral.Controls.Add(Me.Label73)
        Me.tpGeneral.Controls.Add(Me.Label72)
        Me.tpGeneral.Controls.Add(Me.radBatchScanningLabelPerDocument)
        Me.tpGeneral.Controls.Add(Me.Label67)
        Me.tpGeneral.Controls.Add(Me.radBatchScanningLabelPerPage)
        Me.tpGeneral.Controls.Add(Me.txtZip)
        Me.tpGeneral.Controls.Add(Me.Label26)
        Me.tpGeneral.Controls.Add(Me.txtState)
        Me.tpGeneral.Controls.Add(Me.Label25)
        Me.tpGeneral.Controls.Add(Me.txtCity)
        Me.tpGeneral.Controls.Add(Me.Label24)
        Me.tpGeneral.Controls.Add(Me.txtAddress2)
        Me.tpGeneral.Controls.Add(Me.Label23)
        Me.tpGeneral.Controls.Add(Me.txtAddress1)
        Me.tpGeneral.Controls.Add(Me.Label22)
        Me.tpGeneral.Controls.Add(Me.txtOfficeName)
        Me.tpGeneral.Controls.Add(Me.txtClerkName)
        Me.tpGeneral.Controls.Add(Me.txtCountySeat)
        Me.tpGeneral.Controls.Add(Me.txtCountyName)
        Me.tpGeneral.Controls.Add(Me.Label20)
        Me.tpGeneral.Controls.Add(Me.Label18)
        Me.tpGeneral.Controls.Add(Me.Label17)
        Me.tpGeneral.Controls.Add(Me.Label16)
        Me.tpGeneral.Controls.Add(Me.GroupBox2)
        Me.tpGeneral.Controls.Add(Me.GroupBox1)
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.tpGeneral.Size = New System.Drawing.Size(676, 389)
        Me.tpGeneral.Tag = "GradientNavigationButton1"
        Me.tpGeneral.Text = "General"
        '
        'GroupBoxIncludeImages
        '
        Me.GroupBoxIncludeImages.Controls.Add(Me.RadioButtonIncludeImagesNo)
        Me.GroupBoxIncludeImages.Controls.Add(Me.RadioButtonIncludeImagesYes)
        Me.GroupBoxIncludeImages.Location = New System.Drawing.Point(461, 1874)
        Me.GroupBoxIncludeImages.Name = "GroupBoxIncludeImages"
        Me.GroupBoxIncludeImages.Size = New System.Drawing.Size(190, 45)
        Me.GroupBoxIncludeImages.TabIndex = 114
        Me.GroupBoxIncludeImages.TabStop = False
        Me.GroupBoxIncludeImages.Text = "Send images to the assessor"
        '
        'RadioButtonIncludeImagesNo
        '
        Me.RadioButtonIncludeImagesNo.AutoSize = True
        Me.RadioButtonIncludeImagesNo.Location = New System.Drawing.Point(70, 19)
        Me.RadioButtonIncludeImagesNo.Name = "RadioButtonIncludeImagesNo"
        Me.RadioButtonIncludeImagesNo.Size = New System.Drawing.Size(39, 17)
        Me.RadioButtonIncludeImagesNo.TabIndex = 1
        Me.RadioButtonIncludeImagesNo.Text = "No"
        Me.RadioButtonIncludeImagesNo.UseVisualStyleBackColor = True
        '
        'RadioButtonIncludeImagesYes
        '
        Me.RadioButtonIncludeImagesYes.AutoSize = True
        Me.RadioButtonIncludeImagesYes.Checked = True
        Me.RadioButtonIncludeImagesYes.Location = New System.Drawing.Point(10, 19)
        Me.RadioButtonIncludeImagesYes.Name = "RadioButtonIncludeImagesYes"
        Me.RadioButtonIncludeImagesYes.Size = New System.Drawing.Size(43, 17)
        Me.RadioButtonIncludeImagesYes.TabIndex = 0
        Me.RadioButtonIncludeImagesYes.TabStop = True
        Me.RadioButtonIncludeImagesYes.Text = "Yes"
        Me.RadioButtonIncludeImagesYes.UseVisualStyleBackColor = True
        '
        'GroupBoxAssessorChoices
        '
        Me.GroupBoxAssessorChoices.Controls.Add(Me.RadioButtonOrion)
        Me.GroupBoxAssessorChoices.Controls.Add(Me.RadioButtonEagle)
        Me.GroupBoxAssessorChoices.Location = New System.Drawing.Point(285, 1874)
        Me.GroupBoxAssessorChoices.Name = "GroupBoxAssessorChoices"
        Me.GroupBoxAssessorChoices.Size = New System.Drawing.Size(170, 45)
        Me.GroupBoxAssessorChoices.TabIndex = 108
        Me.GroupBoxAssessorChoices.TabStop = False
        Me.GroupBoxAssessorChoices.Text = "Assessor system"
        '
        'RadioButtonOrion
        '
        Me.RadioButtonOrion.AutoSize = True
        Me.RadioButtonOrion.Location = New System.Drawing.Point(80, 19)
        Me.RadioButtonOrion.Name = "RadioButtonOrion"
        Me.RadioButtonOrion.Size = New System.Drawing.Size(49, 17)
        Me.RadioButtonOrion.TabIndex = 1
        Me.RadioButtonOrion.Text = "Orion"
        Me.RadioButtonOrion.UseVisualStyleBackColor = True
        '
        'RadioButtonEagle
        '
        Me.RadioButtonEagle.AutoSize = True
        Me.RadioButtonEagle.Checked = True
        Me.RadioButtonEagle.Location = New System.Drawing.Point(10, 19)
        Me.RadioButtonEagle.Name = "RadioButtonEagle"
        Me.RadioButtonEagle.Size = New System.Drawing.Size(52, 17)
        Me.RadioButtonEagle.TabIndex = 0
        Me.RadioButtonEagle.TabStop = True
        Me.RadioButtonEagle.Text = "Eagle"
        Me.RadioButtonEagle.UseVisualStyleBackColor = True
        '
        'IntegrationServicePasswordSiteTextBox
        '
        Me.IntegrationServicePasswordSiteTextBox.Location = New System.Drawing.Point(153, 1896)
        Me.IntegrationServicePasswordSiteTextBox.Name = "IntegrationServicePasswordSiteTextBox"
        Me.IntegrationServicePasswordSiteTextBox.Size = New System.Drawing.Size(120, 21)
        Me.IntegrationServicePasswordSiteTextBox.TabIndex = 113
        Me.IntegrationServicePasswordSiteTextBox.UseSystemPasswordChar = True
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(26, 1535)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(177, 13)
        Me.Label145.TabIndex = 101
        Me.Label145.Text = "Order of the legal search groups:"
        '
        'MoveLegalSearchDownButton
        '
        Me.MoveLegalSearchDownButton.Enabled = False
        Me.MoveLegalSearchDownButton.Location = New System.Drawing.Point(332, 1580)
        Me.MoveLegalSearchDownButton.Name = "MoveLegalSearchDownButton"
        Me.MoveLegalSearchDownButton.Size = New System.Drawing.Size(60, 23)
        Me.MoveLegalSearchDownButton.TabIndex = 107
        Me.MoveLegalSearchDownButton.Text = "Down"
        Me.MoveLegalSearchDownButton.UseVisualStyleBackColor = True
        '
        'imlButtons
        '
        Me.imlButtons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlButtons.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlButtons.TransparentColor = System.Drawing.Color.Transparent
        '
        'MoveLegalSearchUpButton
        '
        Me.MoveLegalSearchUpButton.Enabled = False
        Me.MoveLegalSearchUpButton.Location = New System.Drawing.Point(332, 1551)
        Me.MoveLegalSearchUpButton.Name = "MoveLegalSearchUpButton"
        Me.MoveLegalSearchUpButton.Size = New System.Drawing.Size(60, 23)
        Me.MoveLegalSearchUpButton.TabIndex = 106
        Me.MoveLegalSearchUpButton.Text = "Up"
        Me.MoveLegalSearchUpButton.UseVisualStyleBackColor = True
        '
        'LegalSearchGroupSortListView
        '
        Me.LegalSearchGroupSortListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3})
        Me.LegalSearchGroupSortListView.FullRowSelect = True
        Me.LegalSearchGroupSortListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.LegalSearchGroupSortListView.HideSelection = False
        Me.LegalSearchGroupSortListView.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6, ListViewItem7, ListViewItem8, ListViewItem9, ListViewItem10, ListViewItem11})
        Me.LegalSearchGroupSortListView.Location = New System.Drawing.Point(26, 1551)
        Me.LegalSearchGroupSortListView.MultiSelect = False
        Me.LegalSearchGroupSortListView.Name = "LegalSearchGroupSortListView"
        Me.LegalSearchGroupSortListView.Size = New System.Drawing.Size(300, 225)
        Me.LegalSearchGroupSortListView.TabIndex = 105
        Me.LegalSearchGroupSortListView.UseCompatibleStateImageBehavior = False
        Me.LegalSearchGroupSortListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Search Group"
        Me.ColumnHeader3.Width = 275
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.ReceiptEmailBodyTextBox)
        Me.GroupBox18.Controls.Add(Me.Label150)
        Me.GroupBox18.Controls.Add(Me.ReceiptEmailSubjectTextBox)
        Me.GroupBox18.Controls.Add(Me.Label151)
        Me.GroupBox18.Location = New System.Drawing.Point(22, 1238)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(610, 150)
        Me.GroupBox18.TabIndex = 67
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Emailed receipts"
        '
        'ReceiptEmailBodyTextBox
        '
        Me.ReceiptEmailBodyTextBox.AcceptsReturn = True
        Me.ReceiptEmailBodyTextBox.Location = New System.Drawing.Point(10, 77)
        Me.ReceiptEmailBodyTextBox.Multiline = True
        Me.ReceiptEmailBodyTextBox.Name = "ReceiptEmailBodyTextBox"
        Me.ReceiptEmailBodyTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ReceiptEmailBodyTextBox.Size = New System.Drawing.Size(585, 62)
        Me.ReceiptEmailBodyTextBox.TabIndex = 3
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Location = New System.Drawing.Point(10, 61)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(69, 13)
        Me.Label150.TabIndex = 2
        Me.Label150.Text = "Default body:"
        '
        'ReceiptEmailSubjectTextBox
        '
        Me.ReceiptEmailSubjectTextBox.Location = New System.Drawing.Point(10, 34)
        Me.ReceiptEmailSubjectTextBox.Name = "ReceiptEmailSubjectTextBox"
        Me.ReceiptEmailSubjectTextBox.Size = New System.Drawing.Size(585, 21)
        Me.ReceiptEmailSubjectTextBox.TabIndex = 1
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(10, 18)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(83, 13)
        Me.Label151.TabIndex = 0
        Me.Label151.Text = "Default subject:"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.GeneralCustom1GovLotsCheckBox)
        Me.GroupBox17.Location = New System.Drawing.Point(22, 1396)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(610, 45)
        Me.GroupBox17.TabIndex = 68
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Custom legal field 1"
        '
        'GeneralCustom1GovLotsCheckBox
        '
        Me.GeneralCustom1GovLotsCheckBox.AutoSize = True
        Me.GeneralCustom1GovLotsCheckBox.Location = New System.Drawing.Point(10, 19)
        Me.GeneralCustom1GovLotsCheckBox.Name = "GeneralCustom1GovLotsCheckBox"
        Me.GeneralCustom1GovLotsCheckBox.Size = New System.Drawing.Size(231, 17)
        Me.GeneralCustom1GovLotsCheckBox.TabIndex = 0
        Me.GeneralCustom1GovLotsCheckBox.Text = "Use custom field 1 for government lots"
        Me.GeneralCustom1GovLotsCheckBox.UseVisualStyleBackColor = True
        '
        'EmailDefaultBodyTextBox
        '
        Me.EmailDefaultBodyTextBox.AcceptsReturn = True
        Me.EmailDefaultBodyTextBox.Location = New System.Drawing.Point(26, 1057)
        Me.EmailDefaultBodyTextBox.Multiline = True
        Me.EmailDefaultBodyTextBox.Name = "EmailDefaultBodyTextBox"
        Me.EmailDefaultBodyTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.EmailDefaultBodyTextBox.Size = New System.Drawing.Size(577, 99)
        Me.EmailDefaultBodyTextBox.TabIndex = 95
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(26, 1041)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(69, 13)
        Me.Label108.TabIndex = 94
        Me.Label108.Text = "Default body:"
        '
        'EmailDefaultSubjectTextBox
        '
        Me.EmailDefaultSubjectTextBox.Location = New System.Drawing.Point(26, 1011)
        Me.EmailDefaultSubjectTextBox.Name = "EmailDefaultSubjectTextBox"
        Me.EmailDefaultSubjectTextBox.Size = New System.Drawing.Size(577, 21)
        Me.EmailDefaultSubjectTextBox.TabIndex = 93
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(26, 995)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(83, 13)
        Me.Label107.TabIndex = 92
        Me.Label107.Text = "Default subject:"
        '
        'WatermarkTextTextBox
        '
        Me.WatermarkTextTextBox.Location = New System.Drawing.Point(26, 1207)
        Me.WatermarkTextTextBox.Name = "WatermarkTextTextBox"
        Me.WatermarkTextTextBox.Size = New System.Drawing.Size(577, 21)
        Me.WatermarkTextTextBox.TabIndex = 65
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(26, 1191)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(83, 13)
        Me.Label58.TabIndex = 97
        Me.Label58.Text = "Watermark text:"
        '
        'IncludeDefaultWatermarkCheckBox
        '
        Me.IncludeDefaultWatermarkCheckBox.AutoSize = True
        Me.IncludeDefaultWatermarkCheckBox.Location = New System.Drawing.Point(28, 1168)
        Me.IncludeDefaultWatermarkCheckBox.Name = "IncludeDefaultWatermarkCheckBox"
        Me.IncludeDefaultWatermarkCheckBox.Size = New System.Drawing.Size(261, 17)
        Me.IncludeDefaultWatermarkCheckBox.TabIndex = 96
        Me.IncludeDefaultWatermarkCheckBox.Text = "Include a watermark on emailed images by default"
        Me.IncludeDefaultWatermarkCheckBox.UseVisualStyleBackColor = True
        '
        'TextBoxOfficeWebsite
        '
        Me.TextBoxOfficeWebsite.Location = New System.Drawing.Point(22, 477)
        Me.TextBoxOfficeWebsite.Name = "TextBoxOfficeWebsite"
        Me.TextBoxOfficeWebsite.Size = New System.Drawing.Size(264, 21)
        Me.TextBoxOfficeWebsite.TabIndex = 64
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(22, 459)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(50, 13)
        Me.Label64.TabIndex = 63
        Me.Label64.Text = "Website:"
        '
        'IntegrationServiceUserTextBox
        '
        Me.IntegrationServiceUserTextBox.Location = New System.Drawing.Point(26, 1896)
        Me.IntegrationServiceUserTextBox.Name = "IntegrationServiceUserTextBox"
        Me.IntegrationServiceUserTextBox.Size = New System.Drawing.Size(120, 21)
    End Sub

End Class
End Namespace
