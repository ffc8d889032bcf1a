Namespace BrateNo.Forms.OptionsHardwareSystemSetup
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DepartmentsList
    Inherits System.Windows.Forms.Form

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
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DepartmentsList))
        Me.RepositoryItemButtonEditControls = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridControlDepartments = New DevExpress.XtraGrid.GridControl()
        Me.GridViewDepartments = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumnActions = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnExportToiDoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnExportToDALDADEX = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnUseAutoNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnUseAutoNumberingForDirectIndexing = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnFormat = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnNextIncremental = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnResetIncrementalYearly = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlDepartments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewDepartments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RepositoryItemButtonEditControls
        '
        Me.RepositoryItemButtonEditControls.AutoHeight = False
        Me.RepositoryItemButtonEditControls.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.Edit16x16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, "Edit Record", "2", Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.TrashDeleteBlackAndRed, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject14, "Delete Record", "3", Nothing, True)})
        Me.RepositoryItemButtonEditControls.Name = "RepositoryItemButtonEditControls"
        Me.RepositoryItemButtonEditControls.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridControlDepartments
        '
        Me.GridControlDepartments.Location = New System.Drawing.Point(12, 15)
        Me.GridControlDepartments.MainView = Me.GridViewDepartments
        Me.GridControlDepartments.Name = "GridControlDepartments"
        Me.GridControlDepartments.Size = New System.Drawing.Size(895, 269)
        Me.GridControlDepartments.TabIndex = 0
        Me.GridControlDepartments.TabStop = False
        Me.GridControlDepartments.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewDepartments})
        '
        'GridViewDepartments
        '
        Me.GridViewDepartments.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumnActions, Me.GridColumnName, Me.GridColumnCode, Me.GridColumnExportToiDoc, Me.GridColumnExportToDALDADEX, Me.GridColumnUseAutoNumber, Me.GridColumnUseAutoNumberingForDirectIndexing, Me.GridColumnFormat, Me.GridColumnNextIncremental, Me.GridColumnResetIncrementalYearly})
        Me.GridViewDepartments.GridControl = Me.GridControlDepartments
        Me.GridViewDepartments.Name = "GridViewDepartments"
        Me.GridViewDepartments.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewDepartments.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewDepartments.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridViewDepartments.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.GridViewDepartments.OptionsFind.AlwaysVisible = True
        Me.GridViewDepartments.OptionsFind.FindDelay = 500
        Me.GridViewDepartments.OptionsFind.FindMode = DevExpress.XtraEditors.FindMode.Always
        Me.GridViewDepartments.OptionsFind.ShowCloseButton = False
        Me.GridViewDepartments.OptionsFind.ShowFindButton = False
        Me.GridViewDepartments.OptionsMenu.ShowAutoFilterRowItem = False
        Me.GridViewDepartments.OptionsView.ColumnAutoWidth = False
        Me.GridViewDepartments.OptionsView.ShowDetailButtons = False
        Me.GridViewDepartments.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridViewDepartments.OptionsView.ShowGroupPanel = False
        Me.GridViewDepartments.OptionsView.ShowIndicator = False
        '
        'GridColumnActions
        '
        Me.GridColumnActions.Caption = "GridColumn1"
        Me.GridColumnActions.ColumnEdit = Me.RepositoryItemButtonEditControls
        Me.GridColumnActions.MaxWidth = 47
        Me.GridColumnActions.MinWidth = 47
        Me.GridColumnActions.Name = "GridColumnActions"
        Me.GridColumnActions.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnActions.OptionsColumn.AllowSize = False
        Me.GridColumnActions.OptionsColumn.FixedWidth = True
        Me.GridColumnActions.OptionsColumn.ShowCaption = False
        Me.GridColumnActions.OptionsColumn.TabStop = False
        Me.GridColumnActions.Visible = True
        Me.GridColumnActions.VisibleIndex = 0
        Me.GridColumnActions.Width = 47
        '
        'GridColumnName
        '
        Me.GridColumnName.Caption = "Name"
        Me.GridColumnName.FieldName = "Name"
        Me.GridColumnName.MinWidth = 70
        Me.GridColumnName.Name = "GridColumnName"
        Me.GridColumnName.OptionsColumn.AllowEdit = False
        Me.GridColumnName.OptionsColumn.TabStop = False
        Me.GridColumnName.Visible = True
        Me.GridColumnName.VisibleIndex = 1
        Me.GridColumnName.Width = 134
        '
        'GridColumnCode
        '
        Me.GridColumnCode.Caption = "Code"
        Me.GridColumnCode.FieldName = "Code"
        Me.GridColumnCode.Name = "GridColumnCode"
        Me.GridColumnCode.OptionsColumn.AllowEdit = False
        Me.GridColumnCode.OptionsColumn.TabStop = False
        Me.GridColumnCode.Visible = True
        Me.GridColumnCode.VisibleIndex = 2
        Me.GridColumnCode.Width = 73
        '
        'GridColumnExportToiDoc
        '
        Me.GridColumnExportToiDoc.Caption = "Export to iDoc"
        Me.GridColumnExportToiDoc.FieldName = "ExportToiDoc"
        Me.GridColumnExportToiDoc.Name = "GridColumnExportToiDoc"
        Me.GridColumnExportToiDoc.OptionsColumn.AllowEdit = False
        Me.GridColumnExportToiDoc.OptionsColumn.TabStop = False
        Me.GridColumnExportToiDoc.Visible = True
        Me.GridColumnExportToiDoc.VisibleIndex = 3
        Me.GridColumnExportToiDoc.Width = 91
        '
        'GridColumnExportToDALDADEX
        '
        Me.GridColumnExportToDALDADEX.Caption = "Export to DALDADEX"
        Me.GridColumnExportToDALDADEX.FieldName = "ExportToDALDADEX"
        Me.GridColumnExportToDALDADEX.Name = "GridColumnExportToDALDADEX"
        Me.GridColumnExportToDALDADEX.OptionsColumn.AllowEdit = False
        Me.GridColumnExportToDALDADEX.OptionsColumn.TabStop = False
        Me.GridColumnExportToDALDADEX.Visible = True
        Me.GridColumnExportToDALDADEX.VisibleIndex = 4
        Me.GridColumnExportToDALDADEX.Width = 115
        '
        'GridColumnUseAutoNumber
        '
        Me.GridColumnUseAutoNumber.Caption = "Auto Receipting"
        Me.GridColumnUseAutoNumber.FieldName = "UseAutoNumber"
        Me.GridColumnUseAutoNumber.Name = "GridColumnUseAutoNumber"
        Me.GridColumnUseAutoNumber.OptionsColumn.AllowEdit = False
        Me.GridColumnUseAutoNumber.Visible = True
        Me.GridColumnUseAutoNumber.VisibleIndex = 5
        Me.GridColumnUseAutoNumber.Width = 103
        '
        'GridColumnUseAutoNumberingForDirectIndexing
        '
        Me.GridColumnUseAutoNumberingForDirectIndexing.Caption = "Auto Direct Index"
        Me.GridColumnUseAutoNumberingForDirectIndexing.FieldName = "UseAutoNumberForDirectIndexing"
        Me.GridColumnUseAutoNumberingForDirectIndexing.Name = "GridColumnUseAutoNumberingForDirectIndexing"
        Me.GridColumnUseAutoNumberingForDirectIndexing.OptionsColumn.AllowEdit = False
        Me.GridColumnUseAutoNumberingForDirectIndexing.Visible = True
        Me.GridColumnUseAutoNumberingForDirectIndexing.VisibleIndex = 6
        Me.GridColumnUseAutoNumberingForDirectIndexing.Width = 137
        '
        'GridColumnFormat
        '
        Me.GridColumnFormat.Caption = "Format"
        Me.GridColumnFormat.FieldName = "Format"
        Me.GridColumnFormat.Name = "GridColumnFormat"
        Me.GridColumnFormat.OptionsColumn.AllowEdit = False
        Me.GridColumnFormat.OptionsColumn.TabStop = False
        Me.GridColumnFormat.Visible = True
        Me.GridColumnFormat.VisibleIndex = 7
        Me.GridColumnFormat.Width = 119
        '
        'GridColumnNextIncremental
        '
        Me.GridColumnNextIncremental.Caption = "Next Incremental"
        Me.GridColumnNextIncremental.FieldName = "NextIncremental"
        Me.GridColumnNextIncremental.Name = "GridColumnNextIncremental"
        Me.GridColumnNextIncremental.OptionsColumn.AllowEdit = False
        Me.GridColumnNextIncremental.OptionsColumn.TabStop = False
        Me.GridColumnNextIncremental.Visible = True
        Me.GridColumnNextIncremental.VisibleIndex = 8
        Me.GridColumnNextIncremental.Width = 103
        '
        'GridColumnResetIncrementalYearly
        '
        Me.GridColumnResetIncrementalYearly.Caption = "Reset Yearly"
        Me.GridColumnResetIncrementalYearly.FieldName = "ResetIncrementalAtStartOfYear"
        Me.GridColumnResetIncrementalYearly.Name = "GridColumnResetIncrementalYearly"
        Me.GridColumnResetIncrementalYearly.OptionsColumn.AllowEdit = False
        Me.GridColumnResetIncrementalYearly.Visible = True
        Me.GridColumnResetIncrementalYearly.VisibleIndex = 9
        '
        'ButtonClose
        '
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonClose.Location = New System.Drawing.Point(832, 294)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 2
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Image = My.Resources.Resources.AddPlus
        Me.ButtonAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAdd.Location = New System.Drawing.Point(15, 294)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(109, 23)
        Me.ButtonAdd.TabIndex = 1
        Me.ButtonAdd.Text = "Add Department"
        Me.ButtonAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'DepartmentsList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(918, 325)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.GridControlDepartments)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DepartmentsList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Departments"
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlDepartments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewDepartments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GridControlDepartments As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewDepartments As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumnName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnExportToDALDADEX As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnExportToiDoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnFormat As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnNextIncremental As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnActions As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents GridColumnUseAutoNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnUseAutoNumberingForDirectIndexing As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnResetIncrementalYearly As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEditControls As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
End Class
End Namespace
