Namespace BrateNo.Forms.Customers
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccountsList
    Inherits BratenoFormTemplate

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
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.RepositoryItemButtonEditControls = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.AddAccountButton = New System.Windows.Forms.Button()
        Me.GridControlAccounts = New DevExpress.XtraGrid.GridControl()
        Me.GridViewAccounts = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumnDelete = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnAccountNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnActive = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnAccountType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnSortOrder = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnAccountID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ButtonManageGroups = New System.Windows.Forms.Button()
        Me.GridColumnGroupName = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RepositoryItemButtonEditControls
        '
        Me.RepositoryItemButtonEditControls.AutoHeight = False
        Me.RepositoryItemButtonEditControls.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Global.My.Resources.Resources.Edit16x16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, "Edit Record", "2", Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Global.My.Resources.Resources.TrashDeleteBlackAndRed, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject6, "Delete Record", "3", Nothing, True)})
        Me.RepositoryItemButtonEditControls.Name = "RepositoryItemButtonEditControls"
        Me.RepositoryItemButtonEditControls.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(499, 403)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'AddAccountButton
        '
        Me.AddAccountButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AddAccountButton.AutoSize = True
        Me.AddAccountButton.Image = Global.My.Resources.Resources.AddPlus
        Me.AddAccountButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AddAccountButton.Location = New System.Drawing.Point(12, 403)
        Me.AddAccountButton.Name = "AddAccountButton"
        Me.AddAccountButton.Size = New System.Drawing.Size(93, 23)
        Me.AddAccountButton.TabIndex = 7
        Me.AddAccountButton.Text = "Add Account"
        Me.AddAccountButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AddAccountButton.UseVisualStyleBackColor = True
        '
        'GridControlAccounts
        '
        Me.GridControlAccounts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridControlAccounts.Location = New System.Drawing.Point(9, 13)
        Me.GridControlAccounts.MainView = Me.GridViewAccounts
        Me.GridControlAccounts.Name = "GridControlAccounts"
        Me.GridControlAccounts.Size = New System.Drawing.Size(568, 377)
        Me.GridControlAccounts.TabIndex = 6
        Me.GridControlAccounts.TabStop = False
        Me.GridControlAccounts.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewAccounts})
        '
        'GridViewAccounts
        '
        Me.GridViewAccounts.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumnDelete, Me.GridColumnAccountNumber, Me.GridColumnName, Me.GridColumnActive, Me.GridColumnAccountType, Me.GridColumnGroupName, Me.GridColumnSortOrder, Me.GridColumnAccountID})
        Me.GridViewAccounts.GridControl = Me.GridControlAccounts
        Me.GridViewAccounts.Name = "GridViewAccounts"
        Me.GridViewAccounts.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewAccounts.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewAccounts.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridViewAccounts.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.GridViewAccounts.OptionsFind.AlwaysVisible = True
        Me.GridViewAccounts.OptionsFind.FindDelay = 500
        Me.GridViewAccounts.OptionsFind.FindMode = DevExpress.XtraEditors.FindMode.Always
        Me.GridViewAccounts.OptionsFind.ShowCloseButton = False
        Me.GridViewAccounts.OptionsFind.ShowFindButton = False
        Me.GridViewAccounts.OptionsMenu.ShowAutoFilterRowItem = False
        Me.GridViewAccounts.OptionsView.ShowDetailButtons = False
        Me.GridViewAccounts.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridViewAccounts.OptionsView.ShowGroupPanel = False
        Me.GridViewAccounts.OptionsView.ShowIndicator = False
        '
        'GridColumnDelete
        '
        Me.GridColumnDelete.Caption = "GridColumnd1"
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
        'GridColumnAccountNumber
        '
        Me.GridColumnAccountNumber.Caption = "Account Number"
        Me.GridColumnAccountNumber.FieldName = "AccountNumber"
        Me.GridColumnAccountNumber.MinWidth = 70
        Me.GridColumnAccountNumber.Name = "GridColumnAccountNumber"
        Me.GridColumnAccountNumber.OptionsColumn.AllowEdit = False
        Me.GridColumnAccountNumber.OptionsColumn.TabStop = False
        Me.GridColumnAccountNumber.Visible = True
        Me.GridColumnAccountNumber.VisibleIndex = 1
        Me.GridColumnAccountNumber.Width = 91
        '
        'GridColumnName
        '
        Me.GridColumnName.Caption = "Account Name"
        Me.GridColumnName.FieldName = "Name"
        Me.GridColumnName.Name = "GridColumnName"
        Me.GridColumnName.OptionsColumn.AllowEdit = False
        Me.GridColumnName.OptionsColumn.TabStop = False
        Me.GridColumnName.Visible = True
        Me.GridColumnName.VisibleIndex = 2
        Me.GridColumnName.Width = 178
        '
        'GridColumnActive
        '
        Me.GridColumnActive.Caption = "Active"
        Me.GridColumnActive.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumnActive.FieldName = "Active"
        Me.GridColumnActive.Name = "GridColumnActive"
        Me.GridColumnActive.OptionsColumn.AllowEdit = False
        Me.GridColumnActive.OptionsColumn.TabStop = False
        Me.GridColumnActive.Width = 48
        '
        'GridColumnAccountType
        '
        Me.GridColumnAccountType.Caption = "Account Type"
        Me.GridColumnAccountType.FieldName = "AccountTypeName"
        Me.GridColumnAccountType.Name = "GridColumnAccountType"
        Me.GridColumnAccountType.OptionsColumn.AllowEdit = False
        Me.GridColumnAccountType.OptionsColumn.TabStop = False
        Me.GridColumnAccountType.Visible = True
        Me.GridColumnAccountType.VisibleIndex = 3
        Me.GridColumnAccountType.Width = 104
        '
        'GridColumnSortOrder
        '
        Me.GridColumnSortOrder.Caption = "Sort"
        Me.GridColumnSortOrder.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumnSortOrder.FieldName = "SortOrder"
        Me.GridColumnSortOrder.Name = "GridColumnSortOrder"
        Me.GridColumnSortOrder.OptionsColumn.AllowEdit = False
        Me.GridColumnSortOrder.OptionsColumn.TabStop = False
        Me.GridColumnSortOrder.Visible = True
        Me.GridColumnSortOrder.VisibleIndex = 5
        Me.GridColumnSortOrder.Width = 47
        '
        'GridColumnAccountID
        '
        Me.GridColumnAccountID.FieldName = "AccountID"
        Me.GridColumnAccountID.Name = "GridColumnAccountID"
        Me.GridColumnAccountID.OptionsColumn.AllowEdit = False
        Me.GridColumnAccountID.OptionsColumn.TabStop = False
        '
        'ButtonManageGroups
        '
        Me.ButtonManageGroups.Location = New System.Drawing.Point(472, 25)
        Me.ButtonManageGroups.Name = "ButtonManageGroups"
        Me.ButtonManageGroups.Size = New System.Drawing.Size(94, 23)
        Me.ButtonManageGroups.TabIndex = 9
        Me.ButtonManageGroups.Text = "Manage Groups"
        Me.ButtonManageGroups.UseVisualStyleBackColor = True
        '
        'GridColumnGroupName
        '
        Me.GridColumnGroupName.Caption = "Account Group"
        Me.GridColumnGroupName.FieldName = "AccountGroupName"
        Me.GridColumnGroupName.Name = "GridColumnGroupName"
        Me.GridColumnGroupName.OptionsColumn.AllowEdit = False
        Me.GridColumnGroupName.Visible = True
        Me.GridColumnGroupName.VisibleIndex = 4
        '
        'AccountsList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(586, 438)
        Me.Controls.Add(Me.ButtonManageGroups)
        Me.Controls.Add(Me.AddAccountButton)
        Me.Controls.Add(Me.GridControlAccounts)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AccountsList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Manage Accounts"
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents AddAccountButton As System.Windows.Forms.Button
    Friend WithEvents GridControlAccounts As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewAccounts As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumnDelete As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnAccountNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnActive As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnAccountType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnSortOrder As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnAccountID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEditControls As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ButtonManageGroups As Button
    Friend WithEvents GridColumnGroupName As DevExpress.XtraGrid.Columns.GridColumn
End Class
End Namespace
