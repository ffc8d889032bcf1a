Namespace BrateNo.Forms.Documents
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditExtendedFieldGroupForm
    Inherits BrateNo.BratenoFormTemplate

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditExtendedFieldGroupForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxFieldSetName = New System.Windows.Forms.TextBox()
        Me.TextBoxTabLabel = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ButtonAddField = New System.Windows.Forms.Button()
        Me.GridControlFields = New DevExpress.XtraGrid.GridControl()
        Me.GridViewFields = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumnDelete = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEditControls = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumnFieldName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnMaxLength = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnSortOrder = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnFieldId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.LinkLabelClearAll = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelSelectUnassigned = New System.Windows.Forms.LinkLabel()
        Me.ListViewInstruments = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ButtonOk = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.GridControlFields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewFields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Field Set Name:"
        '
        'TextBoxFieldSetName
        '
        Me.TextBoxFieldSetName.Location = New System.Drawing.Point(22, 25)
        Me.TextBoxFieldSetName.MaxLength = 20
        Me.TextBoxFieldSetName.Name = "TextBoxFieldSetName"
        Me.TextBoxFieldSetName.Size = New System.Drawing.Size(301, 20)
        Me.TextBoxFieldSetName.TabIndex = 2
        '
        'TextBoxTabLabel
        '
        Me.TextBoxTabLabel.Location = New System.Drawing.Point(355, 25)
        Me.TextBoxTabLabel.MaxLength = 8
        Me.TextBoxTabLabel.Name = "TextBoxTabLabel"
        Me.TextBoxTabLabel.Size = New System.Drawing.Size(145, 20)
        Me.TextBoxTabLabel.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(352, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Tab Label:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(22, 51)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(482, 281)
        Me.TabControl1.TabIndex = 9
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ButtonAddField)
        Me.TabPage1.Controls.Add(Me.GridControlFields)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(474, 255)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Fields"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ButtonAddField
        '
        Me.ButtonAddField.AutoSize = True
        Me.ButtonAddField.Image = My.Resources.Resources.AddPlus
        Me.ButtonAddField.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAddField.Location = New System.Drawing.Point(6, 226)
        Me.ButtonAddField.Name = "ButtonAddField"
        Me.ButtonAddField.Size = New System.Drawing.Size(76, 25)
        Me.ButtonAddField.TabIndex = 2
        Me.ButtonAddField.Text = "Add Field"
        Me.ButtonAddField.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonAddField.UseVisualStyleBackColor = True
        '
        'GridControlFields
        '
        Me.GridControlFields.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridControlFields.Location = New System.Drawing.Point(3, 3)
        Me.GridControlFields.MainView = Me.GridViewFields
        Me.GridControlFields.Name = "GridControlFields"
        Me.GridControlFields.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEditControls})
        Me.GridControlFields.Size = New System.Drawing.Size(468, 221)
        Me.GridControlFields.TabIndex = 1
        Me.GridControlFields.TabStop = False
        Me.GridControlFields.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewFields})
        '
        'GridViewFields
        '
        Me.GridViewFields.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumnDelete, Me.GridColumnFieldName, Me.GridColumnType, Me.GridColumnMaxLength, Me.GridColumnSortOrder, Me.GridColumnFieldId})
        Me.GridViewFields.GridControl = Me.GridControlFields
        Me.GridViewFields.Name = "GridViewFields"
        Me.GridViewFields.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewFields.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewFields.OptionsBehavior.Editable = False
        Me.GridViewFields.OptionsBehavior.ReadOnly = True
        Me.GridViewFields.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridViewFields.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.GridViewFields.OptionsFind.FindDelay = 500
        Me.GridViewFields.OptionsFind.FindMode = DevExpress.XtraEditors.FindMode.Always
        Me.GridViewFields.OptionsFind.ShowCloseButton = False
        Me.GridViewFields.OptionsFind.ShowFindButton = False
        Me.GridViewFields.OptionsMenu.ShowAutoFilterRowItem = False
        Me.GridViewFields.OptionsView.ShowDetailButtons = False
        Me.GridViewFields.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridViewFields.OptionsView.ShowGroupPanel = False
        Me.GridViewFields.OptionsView.ShowIndicator = False
        '
        'GridColumnDelete
        '
        Me.GridColumnDelete.Caption = "GridColumn1"
        Me.GridColumnDelete.ColumnEdit = Me.RepositoryItemButtonEditControls
        Me.GridColumnDelete.MaxWidth = 47
        Me.GridColumnDelete.MinWidth = 47
        Me.GridColumnDelete.Name = "GridColumnDelete"
        Me.GridColumnDelete.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnDelete.OptionsColumn.AllowSize = False
        Me.GridColumnDelete.OptionsColumn.FixedWidth = True
        Me.GridColumnDelete.OptionsColumn.ShowCaption = False
        Me.GridColumnDelete.OptionsColumn.TabStop = False
        Me.GridColumnDelete.Visible = True
        Me.GridColumnDelete.VisibleIndex = 0
        Me.GridColumnDelete.Width = 47
        '
        'RepositoryItemButtonEditControls
        '
        Me.RepositoryItemButtonEditControls.AutoHeight = False
        Me.RepositoryItemButtonEditControls.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.Edit16x16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "Edit Record", "2", Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.TrashDeleteBlackAndRed, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "Delete Record", "3", Nothing, True)})
        Me.RepositoryItemButtonEditControls.Name = "RepositoryItemButtonEditControls"
        Me.RepositoryItemButtonEditControls.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumnFieldName
        '
        Me.GridColumnFieldName.Caption = "Name"
        Me.GridColumnFieldName.FieldName = "FieldName"
        Me.GridColumnFieldName.MinWidth = 70
        Me.GridColumnFieldName.Name = "GridColumnFieldName"
        Me.GridColumnFieldName.OptionsColumn.AllowEdit = False
        Me.GridColumnFieldName.OptionsColumn.TabStop = False
        Me.GridColumnFieldName.Visible = True
        Me.GridColumnFieldName.VisibleIndex = 1
        Me.GridColumnFieldName.Width = 132
        '
        'GridColumnType
        '
        Me.GridColumnType.Caption = "Type"
        Me.GridColumnType.FieldName = "FieldType"
        Me.GridColumnType.Name = "GridColumnType"
        Me.GridColumnType.OptionsColumn.AllowEdit = False
        Me.GridColumnType.OptionsColumn.TabStop = False
        Me.GridColumnType.Visible = True
        Me.GridColumnType.VisibleIndex = 2
        Me.GridColumnType.Width = 176
        '
        'GridColumnMaxLength
        '
        Me.GridColumnMaxLength.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumnMaxLength.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumnMaxLength.Caption = "Max Length"
        Me.GridColumnMaxLength.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumnMaxLength.FieldName = "MaxLength"
        Me.GridColumnMaxLength.MaxWidth = 70
        Me.GridColumnMaxLength.MinWidth = 70
        Me.GridColumnMaxLength.Name = "GridColumnMaxLength"
        Me.GridColumnMaxLength.OptionsColumn.AllowEdit = False
        Me.GridColumnMaxLength.OptionsColumn.TabStop = False
        Me.GridColumnMaxLength.Visible = True
        Me.GridColumnMaxLength.VisibleIndex = 3
        Me.GridColumnMaxLength.Width = 70
        '
        'GridColumnSortOrder
        '
        Me.GridColumnSortOrder.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumnSortOrder.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumnSortOrder.Caption = "Sort Order"
        Me.GridColumnSortOrder.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumnSortOrder.FieldName = "SortOrder"
        Me.GridColumnSortOrder.MaxWidth = 70
        Me.GridColumnSortOrder.MinWidth = 70
        Me.GridColumnSortOrder.Name = "GridColumnSortOrder"
        Me.GridColumnSortOrder.Visible = True
        Me.GridColumnSortOrder.VisibleIndex = 4
        Me.GridColumnSortOrder.Width = 70
        '
        'GridColumnFieldId
        '
        Me.GridColumnFieldId.FieldName = "CustomFieldId"
        Me.GridColumnFieldId.Name = "GridColumnFieldId"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.LinkLabelClearAll)
        Me.TabPage2.Controls.Add(Me.LinkLabelSelectUnassigned)
        Me.TabPage2.Controls.Add(Me.ListViewInstruments)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(474, 255)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Instruments"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'LinkLabelClearAll
        '
        Me.LinkLabelClearAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelClearAll.AutoSize = True
        Me.LinkLabelClearAll.Location = New System.Drawing.Point(106, 236)
        Me.LinkLabelClearAll.Name = "LinkLabelClearAll"
        Me.LinkLabelClearAll.Size = New System.Drawing.Size(36, 15)
        Me.LinkLabelClearAll.TabIndex = 18
        Me.LinkLabelClearAll.TabStop = True
        Me.LinkLabelClearAll.Text = "Clear"
        '
        'LinkLabelSelectUnassigned
        '
        Me.LinkLabelSelectUnassigned.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelSelectUnassigned.AutoSize = True
        Me.LinkLabelSelectUnassigned.Location = New System.Drawing.Point(3, 236)
        Me.LinkLabelSelectUnassigned.Name = "LinkLabelSelectUnassigned"
        Me.LinkLabelSelectUnassigned.Size = New System.Drawing.Size(110, 15)
        Me.LinkLabelSelectUnassigned.TabIndex = 17
        Me.LinkLabelSelectUnassigned.TabStop = True
        Me.LinkLabelSelectUnassigned.Text = "Select Unassigned"
        '
        'ListViewInstruments
        '
        Me.ListViewInstruments.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewInstruments.CheckBoxes = True
        Me.ListViewInstruments.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListViewInstruments.Location = New System.Drawing.Point(3, 3)
        Me.ListViewInstruments.Name = "ListViewInstruments"
        Me.ListViewInstruments.Size = New System.Drawing.Size(468, 230)
        Me.ListViewInstruments.TabIndex = 16
        Me.ListViewInstruments.UseCompatibleStateImageBehavior = False
        Me.ListViewInstruments.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Instrument Name"
        Me.ColumnHeader1.Width = 297
        '
        'ButtonOk
        '
        Me.ButtonOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOk.Location = New System.Drawing.Point(360, 357)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOk.TabIndex = 10
        Me.ButtonOk.Text = "OK"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(441, 357)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 11
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'EditExtendedFieldGroupForm
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(528, 392)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TextBoxTabLabel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxFieldSetName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditExtendedFieldGroupForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Extended Field Set Details"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.GridControlFields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewFields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxFieldSetName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTabLabel As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ListViewInstruments As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GridControlFields As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewFields As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumnDelete As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEditControls As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumnFieldName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnMaxLength As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnFieldId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnSortOrder As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ButtonAddField As System.Windows.Forms.Button
    Friend WithEvents LinkLabelClearAll As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelSelectUnassigned As System.Windows.Forms.LinkLabel
End Class
End Namespace
