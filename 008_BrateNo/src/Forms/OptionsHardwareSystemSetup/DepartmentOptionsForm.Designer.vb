Namespace BrateNo.Forms.OptionsHardwareSystemSetup
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DepartmentOptionsForm
    Inherits BratenoFormTemplate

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
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDeptName As System.Windows.Forms.TextBox
    Friend WithEvents lvwInstTypes As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents linkCheckAll As System.Windows.Forms.LinkLabel
    Friend WithEvents linkUncheckAll As System.Windows.Forms.LinkLabel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkUseAutoDoc As System.Windows.Forms.CheckBox
    Friend WithEvents chkExportToDALDADEX As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAutoDocFormat As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtInputMask As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMaskPreview As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents linkFormatHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents linkMaskHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDeptCode As System.Windows.Forms.TextBox
    Friend WithEvents txtOfficeName As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkUseAutoDocDirectIndex As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowValidatedDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowValidatedToday As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowValidatedByDept As System.Windows.Forms.CheckBox
    Friend WithEvents ValidatedDatePicker As CustomDatePicker
    Friend WithEvents txtNextAvail As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DepartmentOptionsForm))
        Me.txtDeptName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.linkUncheckAll = New System.Windows.Forms.LinkLabel()
        Me.linkCheckAll = New System.Windows.Forms.LinkLabel()
        Me.lvwInstTypes = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxExportToiDoc = New System.Windows.Forms.CheckBox()
        Me.ValidatedDatePicker = New CustomDatePicker()
        Me.chkShowValidatedByDept = New System.Windows.Forms.CheckBox()
        Me.chkShowValidatedToday = New System.Windows.Forms.CheckBox()
        Me.chkShowValidatedDate = New System.Windows.Forms.CheckBox()
        Me.txtOfficeName = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDeptCode = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkExportToDALDADEX = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtInputMask = New System.Windows.Forms.TextBox()
        Me.linkMaskHelp = New System.Windows.Forms.LinkLabel()
        Me.txtMaskPreview = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxResetAutoNumberYearly = New System.Windows.Forms.CheckBox()
        Me.chkUseAutoDocDirectIndex = New System.Windows.Forms.CheckBox()
        Me.txtAutoDocFormat = New System.Windows.Forms.TextBox()
        Me.linkFormatHelp = New System.Windows.Forms.LinkLabel()
        Me.txtNextAvail = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkUseAutoDoc = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDeptName
        '
        Me.txtDeptName.Location = New System.Drawing.Point(18, 39)
        Me.txtDeptName.MaxLength = 18
        Me.txtDeptName.Name = "txtDeptName"
        Me.txtDeptName.Size = New System.Drawing.Size(264, 20)
        Me.txtDeptName.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(15, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Department Name:"
        '
        'linkUncheckAll
        '
        Me.linkUncheckAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.linkUncheckAll.BackColor = System.Drawing.Color.Transparent
        Me.linkUncheckAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.linkUncheckAll.Location = New System.Drawing.Point(78, 503)
        Me.linkUncheckAll.Name = "linkUncheckAll"
        Me.linkUncheckAll.Size = New System.Drawing.Size(72, 16)
        Me.linkUncheckAll.TabIndex = 3
        Me.linkUncheckAll.TabStop = True
        Me.linkUncheckAll.Text = "Clear"
        '
        'linkCheckAll
        '
        Me.linkCheckAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.linkCheckAll.BackColor = System.Drawing.Color.Transparent
        Me.linkCheckAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.linkCheckAll.Location = New System.Drawing.Point(14, 503)
        Me.linkCheckAll.Name = "linkCheckAll"
        Me.linkCheckAll.Size = New System.Drawing.Size(56, 16)
        Me.linkCheckAll.TabIndex = 2
        Me.linkCheckAll.TabStop = True
        Me.linkCheckAll.Text = "Select all"
        '
        'lvwInstTypes
        '
        Me.lvwInstTypes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwInstTypes.CheckBoxes = True
        Me.lvwInstTypes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvwInstTypes.FullRowSelect = True
        Me.lvwInstTypes.Location = New System.Drawing.Point(17, 32)
        Me.lvwInstTypes.Name = "lvwInstTypes"
        Me.lvwInstTypes.Size = New System.Drawing.Size(305, 468)
        Me.lvwInstTypes.TabIndex = 1
        Me.lvwInstTypes.UseCompatibleStateImageBehavior = False
        Me.lvwInstTypes.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 280
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(205, 649)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(286, 649)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(350, 628)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(342, 602)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBoxExportToiDoc)
        Me.GroupBox3.Controls.Add(Me.ValidatedDatePicker)
        Me.GroupBox3.Controls.Add(Me.chkShowValidatedByDept)
        Me.GroupBox3.Controls.Add(Me.chkShowValidatedToday)
        Me.GroupBox3.Controls.Add(Me.chkShowValidatedDate)
        Me.GroupBox3.Controls.Add(Me.txtOfficeName)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txtDeptCode)
        Me.GroupBox3.Controls.Add(Me.txtDeptName)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.chkExportToDALDADEX)
        Me.GroupBox3.Location = New System.Drawing.Point(17, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(304, 271)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Basic Info"
        '
        'CheckBoxExportToiDoc
        '
        Me.CheckBoxExportToiDoc.AutoSize = True
        Me.CheckBoxExportToiDoc.Location = New System.Drawing.Point(18, 154)
        Me.CheckBoxExportToiDoc.Name = "CheckBoxExportToiDoc"
        Me.CheckBoxExportToiDoc.Size = New System.Drawing.Size(93, 17)
        Me.CheckBoxExportToiDoc.TabIndex = 11
        Me.CheckBoxExportToiDoc.Text = "Export to iDoc"
        Me.CheckBoxExportToiDoc.UseVisualStyleBackColor = True
        '
        'ValidatedDatePicker
        '
        Me.ValidatedDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ValidatedDatePicker.Date = Nothing
        Me.ValidatedDatePicker.DefaultDate = Nothing
        Me.ValidatedDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValidatedDatePicker.Location = New System.Drawing.Point(136, 240)
        Me.ValidatedDatePicker.Name = "ValidatedDatePicker"
        Me.ValidatedDatePicker.Size = New System.Drawing.Size(146, 20)
        Me.ValidatedDatePicker.TabIndex = 10
        '
        'chkShowValidatedByDept
        '
        Me.chkShowValidatedByDept.AutoSize = True
        Me.chkShowValidatedByDept.Location = New System.Drawing.Point(39, 243)
        Me.chkShowValidatedByDept.Name = "chkShowValidatedByDept"
        Me.chkShowValidatedByDept.Size = New System.Drawing.Size(99, 17)
        Me.chkShowValidatedByDept.TabIndex = 9
        Me.chkShowValidatedByDept.Text = "Show this date:"
        Me.chkShowValidatedByDept.UseVisualStyleBackColor = True
        '
        'chkShowValidatedToday
        '
        Me.chkShowValidatedToday.AutoSize = True
        Me.chkShowValidatedToday.Location = New System.Drawing.Point(39, 220)
        Me.chkShowValidatedToday.Name = "chkShowValidatedToday"
        Me.chkShowValidatedToday.Size = New System.Drawing.Size(222, 17)
        Me.chkShowValidatedToday.TabIndex = 8
        Me.chkShowValidatedToday.Text = "Show today if all documents are validated"
        Me.chkShowValidatedToday.UseVisualStyleBackColor = True
        '
        'chkShowValidatedDate
        '
        Me.chkShowValidatedDate.AutoSize = True
        Me.chkShowValidatedDate.Location = New System.Drawing.Point(18, 199)
        Me.chkShowValidatedDate.Name = "chkShowValidatedDate"
        Me.chkShowValidatedDate.Size = New System.Drawing.Size(208, 17)
        Me.chkShowValidatedDate.TabIndex = 7
        Me.chkShowValidatedDate.Text = "Show validated date on search screen"
        Me.chkShowValidatedDate.UseVisualStyleBackColor = True
        '
        'txtOfficeName
        '
        Me.txtOfficeName.Location = New System.Drawing.Point(18, 124)
        Me.txtOfficeName.MaxLength = 50
        Me.txtOfficeName.Name = "txtOfficeName"
        Me.txtOfficeName.Size = New System.Drawing.Size(264, 20)
        Me.txtOfficeName.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 108)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Office Name:"
        '
        'txtDeptCode
        '
        Me.txtDeptCode.Location = New System.Drawing.Point(18, 82)
        Me.txtDeptCode.MaxLength = 10
        Me.txtDeptCode.Name = "txtDeptCode"
        Me.txtDeptCode.Size = New System.Drawing.Size(264, 20)
        Me.txtDeptCode.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(15, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Department Code:"
        '
        'chkExportToDALDADEX
        '
        Me.chkExportToDALDADEX.AutoSize = True
        Me.chkExportToDALDADEX.Location = New System.Drawing.Point(18, 177)
        Me.chkExportToDALDADEX.Name = "chkExportToDALDADEX"
        Me.chkExportToDALDADEX.Size = New System.Drawing.Size(106, 17)
        Me.chkExportToDALDADEX.TabIndex = 6
        Me.chkExportToDALDADEX.Text = "Export to DALDADEX"
        Me.chkExportToDALDADEX.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtInputMask)
        Me.GroupBox2.Controls.Add(Me.linkMaskHelp)
        Me.GroupBox2.Controls.Add(Me.txtMaskPreview)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(17, 483)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(304, 111)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Manual Document Numbering"
        '
        'txtInputMask
        '
        Me.txtInputMask.Location = New System.Drawing.Point(18, 38)
        Me.txtInputMask.MaxLength = 40
        Me.txtInputMask.Name = "txtInputMask"
        Me.txtInputMask.Size = New System.Drawing.Size(264, 20)
        Me.txtInputMask.TabIndex = 1
        '
        'linkMaskHelp
        '
        Me.linkMaskHelp.AutoSize = True
        Me.linkMaskHelp.Location = New System.Drawing.Point(217, 22)
        Me.linkMaskHelp.Name = "linkMaskHelp"
        Me.linkMaskHelp.Size = New System.Drawing.Size(65, 13)
        Me.linkMaskHelp.TabIndex = 6
        Me.linkMaskHelp.TabStop = True
        Me.linkMaskHelp.Text = "Mask help..."
        '
        'txtMaskPreview
        '
        Me.txtMaskPreview.Location = New System.Drawing.Point(18, 79)
        Me.txtMaskPreview.Name = "txtMaskPreview"
        Me.txtMaskPreview.Size = New System.Drawing.Size(264, 20)
        Me.txtMaskPreview.TabIndex = 3
        Me.txtMaskPreview.ValidatingType = GetType(Date)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Mask Preview:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Input Mask:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBoxResetAutoNumberYearly)
        Me.GroupBox1.Controls.Add(Me.chkUseAutoDocDirectIndex)
        Me.GroupBox1.Controls.Add(Me.txtAutoDocFormat)
        Me.GroupBox1.Controls.Add(Me.linkFormatHelp)
        Me.GroupBox1.Controls.Add(Me.txtNextAvail)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.chkUseAutoDoc)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 283)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(304, 194)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Auto Document Numbering"
        '
        'CheckBoxResetAutoNumberYearly
        '
        Me.CheckBoxResetAutoNumberYearly.AutoSize = True
        Me.CheckBoxResetAutoNumberYearly.Location = New System.Drawing.Point(18, 166)
        Me.CheckBoxResetAutoNumberYearly.Name = "CheckBoxResetAutoNumberYearly"
        Me.CheckBoxResetAutoNumberYearly.Size = New System.Drawing.Size(181, 17)
        Me.CheckBoxResetAutoNumberYearly.TabIndex = 7
        Me.CheckBoxResetAutoNumberYearly.Text = "Reset incremental at start of year"
        Me.CheckBoxResetAutoNumberYearly.UseVisualStyleBackColor = True
        '
        'chkUseAutoDocDirectIndex
        '
        Me.chkUseAutoDocDirectIndex.AutoSize = True
        Me.chkUseAutoDocDirectIndex.Location = New System.Drawing.Point(18, 50)
        Me.chkUseAutoDocDirectIndex.Name = "chkUseAutoDocDirectIndex"
        Me.chkUseAutoDocDirectIndex.Size = New System.Drawing.Size(210, 17)
        Me.chkUseAutoDocDirectIndex.TabIndex = 1
        Me.chkUseAutoDocDirectIndex.Text = "Enable auto-number for Direct Indexing"
        Me.chkUseAutoDocDirectIndex.UseVisualStyleBackColor = True
        '
        'txtAutoDocFormat
        '
        Me.txtAutoDocFormat.Location = New System.Drawing.Point(39, 93)
        Me.txtAutoDocFormat.MaxLength = 40
        Me.txtAutoDocFormat.Name = "txtAutoDocFormat"
        Me.txtAutoDocFormat.Size = New System.Drawing.Size(243, 20)
        Me.txtAutoDocFormat.TabIndex = 3
        '
        'linkFormatHelp
        '
        Me.linkFormatHelp.AutoSize = True
        Me.linkFormatHelp.Location = New System.Drawing.Point(211, 77)
        Me.linkFormatHelp.Name = "linkFormatHelp"
        Me.linkFormatHelp.Size = New System.Drawing.Size(71, 13)
        Me.linkFormatHelp.TabIndex = 6
        Me.linkFormatHelp.TabStop = True
        Me.linkFormatHelp.Text = "Format help..."
        '
        'txtNextAvail
        '
        Me.txtNextAvail.Location = New System.Drawing.Point(39, 136)
        Me.txtNextAvail.Name = "txtNextAvail"
        Me.txtNextAvail.Size = New System.Drawing.Size(243, 20)
        Me.txtNextAvail.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(36, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(136, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Next Available Incremental:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(36, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Format:"
        '
        'chkUseAutoDoc
        '
        Me.chkUseAutoDoc.AutoSize = True
        Me.chkUseAutoDoc.Location = New System.Drawing.Point(18, 25)
        Me.chkUseAutoDoc.Name = "chkUseAutoDoc"
        Me.chkUseAutoDoc.Size = New System.Drawing.Size(197, 17)
        Me.chkUseAutoDoc.TabIndex = 0
        Me.chkUseAutoDoc.Text = "Enable auto-number while receipting"
        Me.chkUseAutoDoc.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.linkUncheckAll)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.linkCheckAll)
        Me.TabPage2.Controls.Add(Me.lvwInstTypes)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(342, 602)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Instrument Types"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(14, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(195, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Instruments available in this department:"
        '
        'DepartmentOptionsForm
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(373, 682)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DepartmentOptionsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Department Options"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CheckBoxExportToiDoc As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxResetAutoNumberYearly As System.Windows.Forms.CheckBox
End Class
End Namespace
