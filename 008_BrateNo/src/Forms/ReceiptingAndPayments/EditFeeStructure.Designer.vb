Namespace BrateNo.Forms.ReceiptingAndPayments
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditFeeStructure
    Inherits BratenoFormTemplate

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditFeeStructure))
        Me.ButtonOk = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ComboBoxDepartments = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LinkLabelClear = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelSelectAll = New System.Windows.Forms.LinkLabel()
        Me.ListViewInstrumentTypes = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.CheckBoxRequirePages = New System.Windows.Forms.CheckBox()
        Me.ButtonDisableEnable = New System.Windows.Forms.Button()
        Me.CheckBoxActive = New System.Windows.Forms.CheckBox()
        Me.ListViewFeeItems = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TextBoxFeeStructureName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonEditFee = New System.Windows.Forms.Button()
        Me.ButtonAddFee = New System.Windows.Forms.Button()
        Me.TabControlMaintenanceItems = New System.Windows.Forms.TabControl()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControlMaintenanceItems.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonOk
        '
        Me.ButtonOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOk.Location = New System.Drawing.Point(380, 451)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOk.TabIndex = 1
        Me.ButtonOk.Text = "OK"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(461, 451)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ComboBoxDepartments)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.LinkLabelClear)
        Me.TabPage2.Controls.Add(Me.LinkLabelSelectAll)
        Me.TabPage2.Controls.Add(Me.ListViewInstrumentTypes)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(411, 399)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Instrument Types"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ComboBoxDepartments
        '
        Me.ComboBoxDepartments.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ComboBoxDepartments.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBoxDepartments.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDepartments.FormattingEnabled = True
        Me.ComboBoxDepartments.Location = New System.Drawing.Point(15, 27)
        Me.ComboBoxDepartments.Name = "ComboBoxDepartments"
        Me.ComboBoxDepartments.Size = New System.Drawing.Size(380, 21)
        Me.ComboBoxDepartments.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Department:"
        '
        'LinkLabelClear
        '
        Me.LinkLabelClear.AutoSize = True
        Me.LinkLabelClear.Location = New System.Drawing.Point(84, 363)
        Me.LinkLabelClear.Name = "LinkLabelClear"
        Me.LinkLabelClear.Size = New System.Drawing.Size(31, 13)
        Me.LinkLabelClear.TabIndex = 3
        Me.LinkLabelClear.TabStop = True
        Me.LinkLabelClear.Text = "Clear"
        '
        'LinkLabelSelectAll
        '
        Me.LinkLabelSelectAll.AutoSize = True
        Me.LinkLabelSelectAll.Location = New System.Drawing.Point(26, 363)
        Me.LinkLabelSelectAll.Name = "LinkLabelSelectAll"
        Me.LinkLabelSelectAll.Size = New System.Drawing.Size(50, 13)
        Me.LinkLabelSelectAll.TabIndex = 2
        Me.LinkLabelSelectAll.TabStop = True
        Me.LinkLabelSelectAll.Text = "Select all"
        '
        'ListViewInstrumentTypes
        '
        Me.ListViewInstrumentTypes.CheckBoxes = True
        Me.ListViewInstrumentTypes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4})
        Me.ListViewInstrumentTypes.Location = New System.Drawing.Point(15, 59)
        Me.ListViewInstrumentTypes.Name = "ListViewInstrumentTypes"
        Me.ListViewInstrumentTypes.Size = New System.Drawing.Size(380, 291)
        Me.ListViewInstrumentTypes.TabIndex = 1
        Me.ListViewInstrumentTypes.UseCompatibleStateImageBehavior = False
        Me.ListViewInstrumentTypes.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Name"
        Me.ColumnHeader4.Width = 350
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.CheckBoxRequirePages)
        Me.TabPage1.Controls.Add(Me.ButtonDisableEnable)
        Me.TabPage1.Controls.Add(Me.CheckBoxActive)
        Me.TabPage1.Controls.Add(Me.ListViewFeeItems)
        Me.TabPage1.Controls.Add(Me.TextBoxFeeStructureName)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.ButtonEditFee)
        Me.TabPage1.Controls.Add(Me.ButtonAddFee)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(520, 399)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'CheckBoxRequirePages
        '
        Me.CheckBoxRequirePages.AutoSize = True
        Me.CheckBoxRequirePages.Location = New System.Drawing.Point(67, 59)
        Me.CheckBoxRequirePages.Name = "CheckBoxRequirePages"
        Me.CheckBoxRequirePages.Size = New System.Drawing.Size(123, 17)
        Me.CheckBoxRequirePages.TabIndex = 2
        Me.CheckBoxRequirePages.Text = "Require Pages Input"
        Me.CheckBoxRequirePages.UseVisualStyleBackColor = True
        '
        'ButtonDisableEnable
        '
        Me.ButtonDisableEnable.Enabled = False
        Me.ButtonDisableEnable.Image = Global.My.Resources.Resources.Disable16x16
        Me.ButtonDisableEnable.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonDisableEnable.Location = New System.Drawing.Point(212, 366)
        Me.ButtonDisableEnable.Name = "ButtonDisableEnable"
        Me.ButtonDisableEnable.Size = New System.Drawing.Size(112, 23)
        Me.ButtonDisableEnable.TabIndex = 5
        Me.ButtonDisableEnable.Text = "Disable Fee Item"
        Me.ButtonDisableEnable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonDisableEnable.UseVisualStyleBackColor = True
        '
        'CheckBoxActive
        '
        Me.CheckBoxActive.AutoSize = True
        Me.CheckBoxActive.Location = New System.Drawing.Point(12, 59)
        Me.CheckBoxActive.Name = "CheckBoxActive"
        Me.CheckBoxActive.Size = New System.Drawing.Size(56, 17)
        Me.CheckBoxActive.TabIndex = 1
        Me.CheckBoxActive.Text = "Active"
        Me.CheckBoxActive.UseVisualStyleBackColor = True
        '
        'ListViewFeeItems
        '
        Me.ListViewFeeItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewFeeItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader5})
        Me.ListViewFeeItems.FullRowSelect = True
        Me.ListViewFeeItems.HideSelection = False
        Me.ListViewFeeItems.Location = New System.Drawing.Point(12, 97)
        Me.ListViewFeeItems.Name = "ListViewFeeItems"
        Me.ListViewFeeItems.Size = New System.Drawing.Size(493, 263)
        Me.ListViewFeeItems.TabIndex = 3
        Me.ListViewFeeItems.UseCompatibleStateImageBehavior = False
        Me.ListViewFeeItems.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 140
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Formula"
        Me.ColumnHeader2.Width = 120
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Account"
        Me.ColumnHeader3.Width = 100
        '
        'TextBoxFeeStructureName
        '
        Me.TextBoxFeeStructureName.Location = New System.Drawing.Point(12, 33)
        Me.TextBoxFeeStructureName.MaxLength = 50
        Me.TextBoxFeeStructureName.Name = "TextBoxFeeStructureName"
        Me.TextBoxFeeStructureName.Size = New System.Drawing.Size(384, 20)
        Me.TextBoxFeeStructureName.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Fees:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Fee Structure Name:"
        '
        'ButtonEditFee
        '
        Me.ButtonEditFee.Enabled = False
        Me.ButtonEditFee.Image = Global.My.Resources.Resources.Edit16x16
        Me.ButtonEditFee.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonEditFee.Location = New System.Drawing.Point(112, 366)
        Me.ButtonEditFee.Name = "ButtonEditFee"
        Me.ButtonEditFee.Size = New System.Drawing.Size(94, 23)
        Me.ButtonEditFee.TabIndex = 4
        Me.ButtonEditFee.Text = "Edit Fee Item"
        Me.ButtonEditFee.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonEditFee.UseVisualStyleBackColor = True
        '
        'ButtonAddFee
        '
        Me.ButtonAddFee.Image = Global.My.Resources.Resources.AddPlus
        Me.ButtonAddFee.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAddFee.Location = New System.Drawing.Point(12, 366)
        Me.ButtonAddFee.Name = "ButtonAddFee"
        Me.ButtonAddFee.Size = New System.Drawing.Size(94, 23)
        Me.ButtonAddFee.TabIndex = 3
        Me.ButtonAddFee.Text = "Add Fee Item"
        Me.ButtonAddFee.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonAddFee.UseVisualStyleBackColor = True
        '
        'TabControlMaintenanceItems
        '
        Me.TabControlMaintenanceItems.Controls.Add(Me.TabPage1)
        Me.TabControlMaintenanceItems.Controls.Add(Me.TabPage2)
        Me.TabControlMaintenanceItems.Location = New System.Drawing.Point(12, 12)
        Me.TabControlMaintenanceItems.Name = "TabControlMaintenanceItems"
        Me.TabControlMaintenanceItems.SelectedIndex = 0
        Me.TabControlMaintenanceItems.Size = New System.Drawing.Size(528, 425)
        Me.TabControlMaintenanceItems.TabIndex = 0
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Group"
        Me.ColumnHeader5.Width = 100
        '
        'EditFeeStructure
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(548, 486)
        Me.Controls.Add(Me.TabControlMaintenanceItems)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditFeeStructure"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Fee Structure Detail"
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControlMaintenanceItems.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents ComboBoxDepartments As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents LinkLabelClear As LinkLabel
    Friend WithEvents LinkLabelSelectAll As LinkLabel
    Friend WithEvents ListViewInstrumentTypes As ListView
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents ListViewFeeItems As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents TextBoxFeeStructureName As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ButtonEditFee As Button
    Friend WithEvents ButtonAddFee As Button
    Friend WithEvents TabControlMaintenanceItems As TabControl
    Friend WithEvents CheckBoxActive As CheckBox
    Friend WithEvents ButtonDisableEnable As Button
    Friend WithEvents CheckBoxRequirePages As CheckBox
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
End Class
End Namespace
