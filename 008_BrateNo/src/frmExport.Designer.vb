Namespace BrateNo
Partial Class frmExport
    Inherits BratenoFormTemplate

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExport))
        Me.btnExport = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.fbBrowse = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pbMain = New System.Windows.Forms.ProgressBar()
        Me.picMain = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkExportRestricted = New System.Windows.Forms.CheckBox()
        Me.chkBurnRedact = New System.Windows.Forms.CheckBox()
        Me.chkZip = New System.Windows.Forms.CheckBox()
        Me.chkFlattenImageStructure = New System.Windows.Forms.CheckBox()
        Me.chkMultiPageTIFFs = New System.Windows.Forms.CheckBox()
        Me.chkExportXML = New System.Windows.Forms.CheckBox()
        Me.cboProfiles = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.gbDocs = New System.Windows.Forms.GroupBox()
        Me.radSinceLastExport = New System.Windows.Forms.RadioButton()
        Me.radGridContents = New System.Windows.Forms.RadioButton()
        Me.gbOptions = New System.Windows.Forms.GroupBox()
        Me.SavePDFCheckBox = New System.Windows.Forms.CheckBox()
        Me.chkIncludeRelatedImages = New System.Windows.Forms.CheckBox()
        Me.cboFormat = New System.Windows.Forms.ComboBox()
        Me.radOther = New System.Windows.Forms.RadioButton()
        Me.radXML = New System.Windows.Forms.RadioButton()
        Me.chkExportPrivateImages = New System.Windows.Forms.CheckBox()
        Me.chkExportImages = New System.Windows.Forms.CheckBox()
        Me.chkIncludeExtended = New System.Windows.Forms.CheckBox()
        Me.chkIncludeRelating = New System.Windows.Forms.CheckBox()
        Me.chkIncludeLegals = New System.Windows.Forms.CheckBox()
        Me.chkIncludeParties = New System.Windows.Forms.CheckBox()
        Me.chkUseBookPage = New System.Windows.Forms.CheckBox()
        Me.gbDestination = New System.Windows.Forms.GroupBox()
        Me.UsePassiveFtpCheckBox = New System.Windows.Forms.CheckBox()
        Me.PreserveFilesCheckBox = New System.Windows.Forms.CheckBox()
        Me.lblFtp = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.radExternalExport = New System.Windows.Forms.RadioButton()
        Me.radFileSystemExport = New System.Windows.Forms.RadioButton()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtFtp = New System.Windows.Forms.TextBox()
        Me.gbFilter = New System.Windows.Forms.GroupBox()
        Me.txtClassFilter = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnClassFilter = New System.Windows.Forms.Button()
        Me.txtDeptFilter = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnDeptFilter = New System.Windows.Forms.Button()
        Me.chkExportNonValidated = New System.Windows.Forms.CheckBox()
        Me.btnSaveProfile = New System.Windows.Forms.Button()
        Me.gbOutput = New System.Windows.Forms.GroupBox()
        Me.radFlattenFileStructure = New System.Windows.Forms.RadioButton()
        Me.radStandardFileStructure = New System.Windows.Forms.RadioButton()
        Me.radBookFileStructure = New System.Windows.Forms.RadioButton()
        Me.ButtonDeleteProfile = New System.Windows.Forms.Button()
        Me.ButtonLoadOtherWorkstationProfile = New System.Windows.Forms.Button()
        CType(Me.picMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDocs.SuspendLayout()
        Me.gbOptions.SuspendLayout()
        Me.gbDestination.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.gbFilter.SuspendLayout()
        Me.gbOutput.SuspendLayout()
        Me.SuspendLayout()
        'btnExport
        Me.btnExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExport.Location = New System.Drawing.Point(511, 617)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(75, 23)
        Me.btnExport.TabIndex = 9
        Me.btnExport.Text = _exportFolder
        Me.btnExport.UseVisualStyleBackColor = True
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Export Path:"
        'txtPath
        Me.txtPath.Location = New System.Drawing.Point(17, 108)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(290, 20)
        Me.txtPath.TabIndex = 7
        'btnBrowse
        Me.btnBrowse.Location = New System.Drawing.Point(308, 107)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(24, 22)
        Me.btnBrowse.TabIndex = 6
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        'btnCancel
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(592, 617)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        'pbMain
        Me.pbMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbMain.Location = New System.Drawing.Point(385, 590)
        Me.pbMain.Name = "pbMain"
        Me.pbMain.Size = New System.Drawing.Size(282, 20)
        Me.pbMain.TabIndex = 8
        Me.pbMain.Visible = False
        'picMain
        Me.picMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picMain.Image = CType(resources.GetObject("picMain.Image"), System.Drawing.Image)
        Me.picMain.Location = New System.Drawing.Point(385, 534)
        Me.picMain.Name = "picMain"
        Me.picMain.Size = New System.Drawing.Size(282, 51)
        Me.picMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picMain.TabIndex = 6
        Me.picMain.TabStop = False
        Me.picMain.Visible = False
        'Panel1
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(679, 59)
        Me.Panel1.TabIndex = 11
        'PictureBox1
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(38, 34)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(68, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(307, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Export data and images for archival or synchronization purposes"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(56, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Export Documents"
        'chkExportRestricted
        Me.chkExportRestricted.AutoSize = True
        Me.chkExportRestricted.Location = New System.Drawing.Point(14, 24)
        Me.chkExportRestricted.Name = "chkExportRestricted"
        Me.chkExportRestricted.Size = New System.Drawing.Size(157, 17)
        Me.chkExportRestricted.TabIndex = 0
        Me.chkExportRestricted.Text = "Export restricted documents"
        Me.chkExportRestricted.UseVisualStyleBackColor = True
        'chkBurnRedact
        Me.chkBurnRedact.AutoSize = True
        Me.chkBurnRedact.Checked = True
        Me.chkBurnRedact.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBurnRedact.Location = New System.Drawing.Point(37, 39)
        Me.chkBurnRedact.Name = "chkBurnRedact"
        Me.chkBurnRedact.Size = New System.Drawing.Size(137, 17)
        Me.chkBurnRedact.TabIndex = 1
        Me.chkBurnRedact.Text = "Burn image annotations"
        Me.chkBurnRedact.UseVisualStyleBackColor = True
        'chkZip
        Me.chkZip.AutoSize = True
        Me.chkZip.Location = New System.Drawing.Point(15, 134)
        Me.chkZip.Name = "chkZip"
        Me.chkZip.Size = New System.Drawing.Size(159, 17)
        Me.chkZip.TabIndex = 8
        Me.chkZip.Text = "Compress exported files (zip)"
        Me.chkZip.UseVisualStyleBackColor = True
        'chkFlattenImageStructure
        Me.chkFlattenImageStructure.AutoSize = True
        Me.chkFlattenImageStructure.Location = New System.Drawing.Point(11, 591)
        Me.chkFlattenImageStructure.Name = "chkFlattenImageStructure"
        Me.chkFlattenImageStructure.Size = New System.Drawing.Size(237, 17)
        Me.chkFlattenImageStructure.TabIndex = 4
        Me.chkFlattenImageStructure.Text = "Flatten file structure (all files in a single folder)"
        Me.chkFlattenImageStructure.UseVisualStyleBackColor = True
        Me.chkFlattenImageStructure.Visible = False
        'chkMultiPageTIFFs
        Me.chkMultiPageTIFFs.AutoSize = True
        Me.chkMultiPageTIFFs.Location = New System.Drawing.Point(37, 58)
        Me.chkMultiPageTIFFs.Name = "chkMultiPageTIFFs"
        Me.chkMultiPageTIFFs.Size = New System.Drawing.Size(144, 17)
        Me.chkMultiPageTIFFs.TabIndex = 2
        Me.chkMultiPageTIFFs.Text = "Save to multi-page TIFFs"
        Me.chkMultiPageTIFFs.UseVisualStyleBackColor = True
        'chkExportXML
        Me.chkExportXML.AutoSize = True
        Me.chkExportXML.Location = New System.Drawing.Point(18, 142)
        Me.chkExportXML.Name = "chkExportXML"
        Me.chkExportXML.Size = New System.Drawing.Size(80, 17)
        Me.chkExportXML.TabIndex = 6
        Me.chkExportXML.Text = "Export data"
        Me.chkExportXML.UseVisualStyleBackColor = True
        'cboProfiles
        Me.cboProfiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProfiles.FormattingEnabled = True
        Me.cboProfiles.Location = New System.Drawing.Point(59, 71)
        Me.cboProfiles.Name = "cboProfiles"
        Me.cboProfiles.Size = New System.Drawing.Size(251, 21)
        Me.cboProfiles.TabIndex = 1
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Profiles:"
        'gbDocs
        Me.gbDocs.Controls.Add(Me.radSinceLastExport)
        Me.gbDocs.Controls.Add(Me.radGridContents)
        Me.gbDocs.Location = New System.Drawing.Point(15, 103)
        Me.gbDocs.Name = "gbDocs"
        Me.gbDocs.Size = New System.Drawing.Size(360, 77)
        Me.gbDocs.TabIndex = 3
        Me.gbDocs.TabStop = False
        Me.gbDocs.Text = "Documents to export"
        'radSinceLastExport
        Me.radSinceLastExport.AutoSize = True
        Me.radSinceLastExport.Enabled = False
        Me.radSinceLastExport.Location = New System.Drawing.Point(14, 46)
        Me.radSinceLastExport.Name = "radSinceLastExport"
        Me.radSinceLastExport.Size = New System.Drawing.Size(251, 17)
        Me.radSinceLastExport.TabIndex = 1
        Me.radSinceLastExport.Text = "Documents created or modified since last export"
        Me.radSinceLastExport.UseVisualStyleBackColor = True
        'radGridContents
        Me.radGridContents.AutoSize = True
        Me.radGridContents.Checked = True
        Me.radGridContents.Location = New System.Drawing.Point(14, 23)
        Me.radGridContents.Name = "radGridContents"
        Me.radGridContents.Size = New System.Drawing.Size(155, 17)
        Me.radGridContents.TabIndex = 0
        Me.radGridContents.TabStop = True
        Me.radGridContents.Text = "Documents listed in the grid"
        Me.radGridContents.UseVisualStyleBackColor = True
        'gbOptions
        Me.gbOptions.Controls.Add(Me.SavePDFCheckBox)
        Me.gbOptions.Controls.Add(Me.chkIncludeRelatedImages)
        Me.gbOptions.Controls.Add(Me.cboFormat)
        Me.gbOptions.Controls.Add(Me.radOther)
        Me.gbOptions.Controls.Add(Me.radXML)
        Me.gbOptions.Controls.Add(Me.chkExportPrivateImages)
        Me.gbOptions.Controls.Add(Me.chkExportImages)
        Me.gbOptions.Controls.Add(Me.chkIncludeExtended)
        Me.gbOptions.Controls.Add(Me.chkIncludeRelating)
        Me.gbOptions.Controls.Add(Me.chkIncludeLegals)
        Me.gbOptions.Controls.Add(Me.chkMultiPageTIFFs)
        Me.gbOptions.Controls.Add(Me.chkIncludeParties)
        Me.gbOptions.Controls.Add(Me.chkExportXML)
        Me.gbOptions.Controls.Add(Me.chkBurnRedact)
        Me.gbOptions.Location = New System.Drawing.Point(385, 103)
        Me.gbOptions.Name = "gbOptions"
        Me.gbOptions.Size = New System.Drawing.Size(282, 318)
        Me.gbOptions.TabIndex = 7
        Me.gbOptions.TabStop = False
        Me.gbOptions.Text = "Options"
        'SavePDFCheckBox
        Me.SavePDFCheckBox.AutoSize = True
        Me.SavePDFCheckBox.Location = New System.Drawing.Point(37, 78)
        Me.SavePDFCheckBox.Name = "SavePDFCheckBox"
        Me.SavePDFCheckBox.Size = New System.Drawing.Size(138, 17)
        Me.SavePDFCheckBox.TabIndex = 3
        Me.SavePDFCheckBox.Text = "Save to multi-page PDF"
        Me.SavePDFCheckBox.UseVisualStyleBackColor = True
        'chkIncludeRelatedImages
        Me.chkIncludeRelatedImages.AutoSize = True
        Me.chkIncludeRelatedImages.Location = New System.Drawing.Point(37, 96)
        Me.chkIncludeRelatedImages.Name = "chkIncludeRelatedImages"
        Me.chkIncludeRelatedImages.Size = New System.Drawing.Size(182, 17)
        Me.chkIncludeRelatedImages.TabIndex = 4
        Me.chkIncludeRelatedImages.Text = "Include related document images"
        Me.chkIncludeRelatedImages.UseVisualStyleBackColor = True
        'cboFormat
        Me.cboFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFormat.FormattingEnabled = True
        Me.cboFormat.Location = New System.Drawing.Point(55, 281)
        Me.cboFormat.Name = "cboFormat"
        Me.cboFormat.Size = New System.Drawing.Size(203, 21)
        Me.cboFormat.TabIndex = 13
        'radOther
        Me.radOther.AutoSize = True
        Me.radOther.Location = New System.Drawing.Point(36, 262)
        Me.radOther.Name = "radOther"
        Me.radOther.Size = New System.Drawing.Size(139, 17)
        Me.radOther.TabIndex = 12
        Me.radOther.TabStop = True
        Me.radOther.Text = "Other data export format"
        Me.radOther.UseVisualStyleBackColor = True
        'radXML
        Me.radXML.AutoSize = True
        Me.radXML.Location = New System.Drawing.Point(36, 160)
        Me.radXML.Name = "radXML"
        Me.radXML.Size = New System.Drawing.Size(103, 17)
        Me.radXML.TabIndex = 7
        Me.radXML.TabStop = True
        Me.radXML.Text = "XML data export"
        Me.radXML.UseVisualStyleBackColor = True
        'chkExportPrivateImages
        Me.chkExportPrivateImages.AutoSize = True
        Me.chkExportPrivateImages.Enabled = False
        Me.chkExportPrivateImages.Location = New System.Drawing.Point(37, 115)
        Me.chkExportPrivateImages.Name = "chkExportPrivateImages"
        Me.chkExportPrivateImages.Size = New System.Drawing.Size(132, 17)
        Me.chkExportPrivateImages.TabIndex = 5
        Me.chkExportPrivateImages.Text = "Include private images"
        Me.chkExportPrivateImages.UseVisualStyleBackColor = True
        'chkExportImages
        Me.chkExportImages.AutoSize = True
        Me.chkExportImages.Checked = True
        Me.chkExportImages.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkExportImages.Location = New System.Drawing.Point(18, 20)
        Me.chkExportImages.Name = "chkExportImages"
        Me.chkExportImages.Size = New System.Drawing.Size(92, 17)
        Me.chkExportImages.TabIndex = 0
        Me.chkExportImages.Text = "Export images"
        Me.chkExportImages.UseVisualStyleBackColor = True
        'chkIncludeExtended
        Me.chkIncludeExtended.AutoSize = True
        Me.chkIncludeExtended.Location = New System.Drawing.Point(56, 238)
        Me.chkIncludeExtended.Name = "chkIncludeExtended"
        Me.chkIncludeExtended.Size = New System.Drawing.Size(136, 17)
        Me.chkIncludeExtended.TabIndex = 11
        Me.chkIncludeExtended.Text = "Include additional fields"
        Me.chkIncludeExtended.UseVisualStyleBackColor = True
        'chkIncludeRelating
        Me.chkIncludeRelating.AutoSize = True
        Me.chkIncludeRelating.Location = New System.Drawing.Point(56, 219)
        Me.chkIncludeRelating.Name = "chkIncludeRelating"
        Me.chkIncludeRelating.Size = New System.Drawing.Size(122, 17)
        Me.chkIncludeRelating.TabIndex = 10
        Me.chkIncludeRelating.Text = "Include relating data"
        Me.chkIncludeRelating.UseVisualStyleBackColor = True
        'chkIncludeLegals
        Me.chkIncludeLegals.AutoSize = True
        Me.chkIncludeLegals.Location = New System.Drawing.Point(56, 199)
        Me.chkIncludeLegals.Name = "chkIncludeLegals"
        Me.chkIncludeLegals.Size = New System.Drawing.Size(145, 17)
        Me.chkIncludeLegals.TabIndex = 9
        Me.chkIncludeLegals.Text = "Include legal descriptions"
        Me.chkIncludeLegals.UseVisualStyleBackColor = True
        'chkIncludeParties
        Me.chkIncludeParties.AutoSize = True
        Me.chkIncludeParties.Location = New System.Drawing.Point(56, 180)
        Me.chkIncludeParties.Name = "chkIncludeParties"
        Me.chkIncludeParties.Size = New System.Drawing.Size(95, 17)
        Me.chkIncludeParties.TabIndex = 8
        Me.chkIncludeParties.Text = "Include parties"
        Me.chkIncludeParties.UseVisualStyleBackColor = True
        'chkUseBookPage
        Me.chkUseBookPage.AutoSize = True
        Me.chkUseBookPage.Location = New System.Drawing.Point(30, 534)
        Me.chkUseBookPage.Name = "chkUseBookPage"
        Me.chkUseBookPage.Size = New System.Drawing.Size(208, 17)
        Me.chkUseBookPage.TabIndex = 6
        Me.chkUseBookPage.Text = "Use book-page file naming convention"
        Me.chkUseBookPage.UseVisualStyleBackColor = True
        'gbDestination
        Me.gbDestination.Controls.Add(Me.UsePassiveFtpCheckBox)
        Me.gbDestination.Controls.Add(Me.PreserveFilesCheckBox)
        Me.gbDestination.Controls.Add(Me.lblFtp)
        Me.gbDestination.Controls.Add(Me.txtPath)
        Me.gbDestination.Controls.Add(Me.Panel2)
        Me.gbDestination.Controls.Add(Me.txtPassword)
        Me.gbDestination.Controls.Add(Me.Label8)
        Me.gbDestination.Controls.Add(Me.txtUsername)
        Me.gbDestination.Controls.Add(Me.Label7)
        Me.gbDestination.Controls.Add(Me.btnBrowse)
        Me.gbDestination.Controls.Add(Me.chkZip)
        Me.gbDestination.Controls.Add(Me.txtFtp)
        Me.gbDestination.Controls.Add(Me.Label1)
        Me.gbDestination.Location = New System.Drawing.Point(15, 364)
        Me.gbDestination.Name = "gbDestination"
        Me.gbDestination.Size = New System.Drawing.Size(360, 164)
        Me.gbDestination.TabIndex = 5
        Me.gbDestination.TabStop = False
        Me.gbDestination.Text = "Destination"
        'UsePassiveFtpCheckBox
        Me.UsePassiveFtpCheckBox.AutoSize = True
        Me.UsePassiveFtpCheckBox.Location = New System.Drawing.Point(224, 84)
        Me.UsePassiveFtpCheckBox.Name = "UsePassiveFtpCheckBox"
        Me.UsePassiveFtpCheckBox.Size = New System.Drawing.Size(108, 17)
        Me.UsePassiveFtpCheckBox.TabIndex = 14
        Me.UsePassiveFtpCheckBox.TabStop = False
        Me.UsePassiveFtpCheckBox.Text = "Use Passive FTP"
        Me.UsePassiveFtpCheckBox.UseVisualStyleBackColor = True
        'PreserveFilesCheckBox
        Me.PreserveFilesCheckBox.AutoSize = True
        Me.PreserveFilesCheckBox.Location = New System.Drawing.Point(205, 134)
        Me.PreserveFilesCheckBox.Name = "PreserveFilesCheckBox"
        Me.PreserveFilesCheckBox.Size = New System.Drawing.Size(127, 17)
        Me.PreserveFilesCheckBox.TabIndex = 13
        Me.PreserveFilesCheckBox.Text = "Preserve existing files"
        Me.PreserveFilesCheckBox.UseVisualStyleBackColor = True
        'lblFtp
        Me.lblFtp.AutoSize = True
        Me.lblFtp.Location = New System.Drawing.Point(14, 111)
        Me.lblFtp.Name = "lblFtp"
        Me.lblFtp.Size = New System.Drawing.Size(32, 13)
        Me.lblFtp.TabIndex = 12
        Me.lblFtp.Text = "ftp://"
        'Panel2
        Me.Panel2.Controls.Add(Me.radExternalExport)
        Me.Panel2.Controls.Add(Me.radFileSystemExport)
        Me.Panel2.Location = New System.Drawing.Point(14, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(318, 22)
        Me.Panel2.TabIndex = 0
        'radExternalExport
        Me.radExternalExport.AutoSize = True
        Me.radExternalExport.Location = New System.Drawing.Point(127, 0)
        Me.radExternalExport.Name = "radExternalExport"
        Me.radExternalExport.Size = New System.Drawing.Size(109, 17)
        Me.radExternalExport.TabIndex = 1
        Me.radExternalExport.Text = "Export to FTP site"
        Me.radExternalExport.UseVisualStyleBackColor = True
        'radFileSystemExport
        Me.radFileSystemExport.AutoSize = True
        Me.radFileSystemExport.Location = New System.Drawing.Point(3, 0)
        Me.radFileSystemExport.Name = "radFileSystemExport"
        Me.radFileSystemExport.Size = New System.Drawing.Size(118, 17)
        Me.radFileSystemExport.TabIndex = 0
        Me.radFileSystemExport.Text = "Export to file system"
        Me.radFileSystemExport.UseVisualStyleBackColor = True
        'txtPassword
        Me.txtPassword.Location = New System.Drawing.Point(180, 60)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(152, 20)
        Me.txtPassword.TabIndex = 4
        Me.txtPassword.UseSystemPasswordChar = True
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(177, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Password:"
        'txtUsername
        Me.txtUsername.Location = New System.Drawing.Point(14, 60)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(160, 20)
        Me.txtUsername.TabIndex = 2
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Username:"
        'txtFtp
        Me.txtFtp.BackColor = System.Drawing.SystemColors.Window
        Me.txtFtp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFtp.Enabled = False
        Me.txtFtp.Location = New System.Drawing.Point(14, 108)
        Me.txtFtp.Name = "txtFtp"
        Me.txtFtp.ReadOnly = True
        Me.txtFtp.Size = New System.Drawing.Size(33, 20)
        Me.txtFtp.TabIndex = 12
        Me.txtFtp.TabStop = False
        Me.txtFtp.Visible = False
        'gbFilter
        Me.gbFilter.Controls.Add(Me.txtClassFilter)
        Me.gbFilter.Controls.Add(Me.Label6)
        Me.gbFilter.Controls.Add(Me.btnClassFilter)
        Me.gbFilter.Controls.Add(Me.txtDeptFilter)
        Me.gbFilter.Controls.Add(Me.Label5)
        Me.gbFilter.Controls.Add(Me.btnDeptFilter)
        Me.gbFilter.Controls.Add(Me.chkExportNonValidated)
        Me.gbFilter.Controls.Add(Me.chkExportRestricted)
        Me.gbFilter.Location = New System.Drawing.Point(15, 190)
        Me.gbFilter.Name = "gbFilter"
        Me.gbFilter.Size = New System.Drawing.Size(360, 168)
        Me.gbFilter.TabIndex = 4
        Me.gbFilter.TabStop = False
        Me.gbFilter.Text = "Filter"
        'txtClassFilter
        Me.txtClassFilter.Location = New System.Drawing.Point(15, 134)
        Me.txtClassFilter.Name = "txtClassFilter"
        Me.txtClassFilter.Size = New System.Drawing.Size(293, 20)
        Me.txtClassFilter.TabIndex = 7
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 116)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(152, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Export only from these classes:"
        'btnClassFilter
        Me.btnClassFilter.Location = New System.Drawing.Point(308, 133)
        Me.btnClassFilter.Name = "btnClassFilter"
        Me.btnClassFilter.Size = New System.Drawing.Size(24, 22)
        Me.btnClassFilter.TabIndex = 5
        Me.btnClassFilter.Text = "..."
        Me.btnClassFilter.UseVisualStyleBackColor = True
        'txtDeptFilter
        Me.txtDeptFilter.Location = New System.Drawing.Point(14, 91)
        Me.txtDeptFilter.Name = "txtDeptFilter"
        Me.txtDeptFilter.Size = New System.Drawing.Size(294, 20)
        Me.txtDeptFilter.TabIndex = 3
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(187, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Do not export from these departments:"
        'btnDeptFilter
        Me.btnDeptFilter.Location = New System.Drawing.Point(308, 90)
        Me.btnDeptFilter.Name = "btnDeptFilter"
        Me.btnDeptFilter.Size = New System.Drawing.Size(24, 22)
        Me.btnDeptFilter.TabIndex = 4
        Me.btnDeptFilter.Text = "..."
        Me.btnDeptFilter.UseVisualStyleBackColor = True
        'chkExportNonValidated
        Me.chkExportNonValidated.AutoSize = True
        Me.chkExportNonValidated.Location = New System.Drawing.Point(14, 47)
        Me.chkExportNonValidated.Name = "chkExportNonValidated"
        Me.chkExportNonValidated.Size = New System.Drawing.Size(250, 17)
        Me.chkExportNonValidated.TabIndex = 1
        Me.chkExportNonValidated.Text = "Export documents that have not been validated"
        Me.chkExportNonValidated.UseVisualStyleBackColor = True
        'btnSaveProfile
        Me.btnSaveProfile.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSaveProfile.Image = CType(resources.GetObject("btnSaveProfile.Image"), System.Drawing.Image)
        Me.btnSaveProfile.Location = New System.Drawing.Point(312, 71)
        Me.btnSaveProfile.Name = "btnSaveProfile"
        Me.btnSaveProfile.Size = New System.Drawing.Size(24, 22)
        Me.btnSaveProfile.TabIndex = 2
        Me.btnSaveProfile.UseVisualStyleBackColor = True
        'gbOutput
        Me.gbOutput.Controls.Add(Me.radFlattenFileStructure)
        Me.gbOutput.Controls.Add(Me.radStandardFileStructure)
        Me.gbOutput.Controls.Add(Me.radBookFileStructure)
        Me.gbOutput.Location = New System.Drawing.Point(385, 429)
        Me.gbOutput.Name = "gbOutput"
        Me.gbOutput.Size = New System.Drawing.Size(282, 99)
        Me.gbOutput.TabIndex = 8
        Me.gbOutput.TabStop = False
        Me.gbOutput.Text = "Output Directory Structure"
        'radFlattenFileStructure
        Me.radFlattenFileStructure.AutoSize = True
        Me.radFlattenFileStructure.Location = New System.Drawing.Point(18, 42)
        Me.radFlattenFileStructure.Name = "radFlattenFileStructure"
        Me.radFlattenFileStructure.Size = New System.Drawing.Size(205, 17)
        Me.radFlattenFileStructure.TabIndex = 1
        Me.radFlattenFileStructure.Text = "Flat structure (all files in a single folder)"
        Me.radFlattenFileStructure.UseVisualStyleBackColor = True
        'radStandardFileStructure
        Me.radStandardFileStructure.AutoSize = True
        Me.radStandardFileStructure.Checked = True
        Me.radStandardFileStructure.Location = New System.Drawing.Point(18, 19)
        Me.radStandardFileStructure.Name = "radStandardFileStructure"
        Me.radStandardFileStructure.Size = New System.Drawing.Size(164, 17)
        Me.radStandardFileStructure.TabIndex = 0
        Me.radStandardFileStructure.TabStop = True
        Me.radStandardFileStructure.Text = "Year > Month > Day structure"
        Me.radStandardFileStructure.UseVisualStyleBackColor = True
        'radBookFileStructure
        Me.radBookFileStructure.AutoSize = True
        Me.radBookFileStructure.Location = New System.Drawing.Point(18, 65)
        Me.radBookFileStructure.Name = "radBookFileStructure"
        Me.radBookFileStructure.Size = New System.Drawing.Size(224, 17)
        Me.radBookFileStructure.TabIndex = 2
        Me.radBookFileStructure.Text = "Book structure (files in subfolders by book)"
        Me.radBookFileStructure.UseVisualStyleBackColor = True
        'ButtonDeleteProfile
        Me.ButtonDeleteProfile.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonDeleteProfile.Image = CType(resources.GetObject("ButtonDeleteProfile.Image"), System.Drawing.Image)
        Me.ButtonDeleteProfile.Location = New System.Drawing.Point(339, 71)
        Me.ButtonDeleteProfile.Name = "ButtonDeleteProfile"
        Me.ButtonDeleteProfile.Size = New System.Drawing.Size(24, 22)
        Me.ButtonDeleteProfile.TabIndex = 12
        Me.ButtonDeleteProfile.UseVisualStyleBackColor = True
        'ButtonLoadOtherWorkstationProfile
        Me.ButtonLoadOtherWorkstationProfile.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonLoadOtherWorkstationProfile.Image = CType(resources.GetObject("ButtonLoadOtherWorkstationProfile.Image"), System.Drawing.Image)
        Me.ButtonLoadOtherWorkstationProfile.Location = New System.Drawing.Point(366, 71)
        Me.ButtonLoadOtherWorkstationProfile.Name = "ButtonLoadOtherWorkstationProfile"
        Me.ButtonLoadOtherWorkstationProfile.Size = New System.Drawing.Size(24, 22)
        Me.ButtonLoadOtherWorkstationProfile.TabIndex = 13
        Me.ButtonLoadOtherWorkstationProfile.UseVisualStyleBackColor = True
        'frmExport
        Me.AcceptButton = Me.btnExport
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(679, 652)
        Me.Controls.Add(Me.ButtonLoadOtherWorkstationProfile)
        Me.Controls.Add(Me.ButtonDeleteProfile)
        Me.Controls.Add(Me.chkUseBookPage)
        Me.Controls.Add(Me.gbOutput)
        Me.Controls.Add(Me.btnSaveProfile)
        Me.Controls.Add(Me.cboProfiles)
        Me.Controls.Add(Me.gbFilter)
        Me.Controls.Add(Me.gbDestination)
        Me.Controls.Add(Me.chkFlattenImageStructure)
        Me.Controls.Add(Me.gbOptions)
        Me.Controls.Add(Me.gbDocs)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.picMain)
        Me.Controls.Add(Me.pbMain)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnExport)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = _exportFolder
        CType(Me.picMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDocs.ResumeLayout(False)
        Me.gbDocs.PerformLayout()
        Me.gbOptions.ResumeLayout(False)
        Me.gbOptions.PerformLayout()
        Me.gbDestination.ResumeLayout(False)
        Me.gbDestination.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.gbFilter.ResumeLayout(False)
        Me.gbFilter.PerformLayout()
        Me.gbOutput.ResumeLayout(False)
        Me.gbOutput.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
