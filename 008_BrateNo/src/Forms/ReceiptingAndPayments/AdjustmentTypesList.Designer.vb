Namespace BrateNo.Forms.ReceiptingAndPayments
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdjustmentTypesList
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
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdjustmentTypesList))
        Me.GridControlAdjustmentTypes = New DevExpress.XtraGrid.GridControl()
        Me.GridViewAdjustmentTypes = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumnDelete = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEditControls = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumnName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnPositiveOrNegative = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnAffectsCashText = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnRevenueAccount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnPaymentTypeText = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnRevenueAccountID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnReceiptAdjustmentTypeID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnIsNegative = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnAffectsCash = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnPaymentType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonAddAdjustmentTypeTop = New System.Windows.Forms.Button()
        CType(Me.GridControlAdjustmentTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewAdjustmentTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridControlAdjustmentTypes
        '
        Me.GridControlAdjustmentTypes.Location = New System.Drawing.Point(12, 15)
        Me.GridControlAdjustmentTypes.MainView = Me.GridViewAdjustmentTypes
        Me.GridControlAdjustmentTypes.Name = "GridControlAdjustmentTypes"
        Me.GridControlAdjustmentTypes.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEditControls})
        Me.GridControlAdjustmentTypes.Size = New System.Drawing.Size(855, 222)
        Me.GridControlAdjustmentTypes.TabIndex = 0
        Me.GridControlAdjustmentTypes.TabStop = False
        Me.GridControlAdjustmentTypes.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewAdjustmentTypes})
        '
        'GridViewAdjustmentTypes
        '
        Me.GridViewAdjustmentTypes.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumnDelete, Me.GridColumnName, Me.GridColumnDescription, Me.GridColumnPositiveOrNegative, Me.GridColumnAffectsCashText, Me.GridColumnRevenueAccount, Me.GridColumnPaymentTypeText, Me.GridColumnRevenueAccountID, Me.GridColumnReceiptAdjustmentTypeID, Me.GridColumnIsNegative, Me.GridColumnAffectsCash, Me.GridColumnPaymentType})
        Me.GridViewAdjustmentTypes.GridControl = Me.GridControlAdjustmentTypes
        Me.GridViewAdjustmentTypes.Name = "GridViewAdjustmentTypes"
        Me.GridViewAdjustmentTypes.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewAdjustmentTypes.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewAdjustmentTypes.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridViewAdjustmentTypes.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.GridViewAdjustmentTypes.OptionsFind.AlwaysVisible = True
        Me.GridViewAdjustmentTypes.OptionsFind.FindDelay = 500
        Me.GridViewAdjustmentTypes.OptionsFind.FindMode = DevExpress.XtraEditors.FindMode.Always
        Me.GridViewAdjustmentTypes.OptionsFind.ShowCloseButton = False
        Me.GridViewAdjustmentTypes.OptionsFind.ShowFindButton = False
        Me.GridViewAdjustmentTypes.OptionsMenu.ShowAutoFilterRowItem = False
        Me.GridViewAdjustmentTypes.OptionsView.ShowDetailButtons = False
        Me.GridViewAdjustmentTypes.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridViewAdjustmentTypes.OptionsView.ShowGroupPanel = False
        Me.GridViewAdjustmentTypes.OptionsView.ShowIndicator = False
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
        Me.RepositoryItemButtonEditControls.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Global.My.Resources.Resources.Edit16x16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "Edit Record", "2", Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Global.My.Resources.Resources.TrashDeleteBlackAndRed, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "Delete Record", "3", Nothing, True)})
        Me.RepositoryItemButtonEditControls.Name = "RepositoryItemButtonEditControls"
        Me.RepositoryItemButtonEditControls.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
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
        Me.GridColumnName.Width = 80
        '
        'GridColumnDescription
        '
        Me.GridColumnDescription.Caption = "Description"
        Me.GridColumnDescription.FieldName = "Description"
        Me.GridColumnDescription.Name = "GridColumnDescription"
        Me.GridColumnDescription.OptionsColumn.AllowEdit = False
        Me.GridColumnDescription.OptionsColumn.TabStop = False
        Me.GridColumnDescription.Visible = True
        Me.GridColumnDescription.VisibleIndex = 2
        Me.GridColumnDescription.Width = 180
        '
        'GridColumnPositiveOrNegative
        '
        Me.GridColumnPositiveOrNegative.Caption = "Positive Or Negative"
        Me.GridColumnPositiveOrNegative.FieldName = "IsNegativeText"
        Me.GridColumnPositiveOrNegative.Name = "GridColumnPositiveOrNegative"
        Me.GridColumnPositiveOrNegative.OptionsColumn.AllowEdit = False
        Me.GridColumnPositiveOrNegative.OptionsColumn.TabStop = False
        Me.GridColumnPositiveOrNegative.Visible = True
        Me.GridColumnPositiveOrNegative.VisibleIndex = 3
        Me.GridColumnPositiveOrNegative.Width = 115
        '
        'GridColumnAffectsCashText
        '
        Me.GridColumnAffectsCashText.Caption = "Affects Cash"
        Me.GridColumnAffectsCashText.FieldName = "AffectsCashText"
        Me.GridColumnAffectsCashText.Name = "GridColumnAffectsCashText"
        Me.GridColumnAffectsCashText.OptionsColumn.AllowEdit = False
        Me.GridColumnAffectsCashText.OptionsColumn.TabStop = False
        Me.GridColumnAffectsCashText.Visible = True
        Me.GridColumnAffectsCashText.VisibleIndex = 4
        Me.GridColumnAffectsCashText.Width = 73
        '
        'GridColumnRevenueAccount
        '
        Me.GridColumnRevenueAccount.Caption = "Revenue Account"
        Me.GridColumnRevenueAccount.FieldName = "RevenueAccountName"
        Me.GridColumnRevenueAccount.Name = "GridColumnRevenueAccount"
        Me.GridColumnRevenueAccount.OptionsColumn.AllowEdit = False
        Me.GridColumnRevenueAccount.OptionsColumn.TabStop = False
        Me.GridColumnRevenueAccount.Visible = True
        Me.GridColumnRevenueAccount.VisibleIndex = 5
        Me.GridColumnRevenueAccount.Width = 146
        '
        'GridColumnPaymentTypeText
        '
        Me.GridColumnPaymentTypeText.Caption = "Payment Type"
        Me.GridColumnPaymentTypeText.FieldName = "PaymentTypeName"
        Me.GridColumnPaymentTypeText.Name = "GridColumnPaymentTypeText"
        Me.GridColumnPaymentTypeText.OptionsColumn.AllowEdit = False
        Me.GridColumnPaymentTypeText.OptionsColumn.TabStop = False
        Me.GridColumnPaymentTypeText.Visible = True
        Me.GridColumnPaymentTypeText.VisibleIndex = 6
        Me.GridColumnPaymentTypeText.Width = 103
        '
        'GridColumnRevenueAccountID
        '
        Me.GridColumnRevenueAccountID.FieldName = "RevenueAccountID"
        Me.GridColumnRevenueAccountID.Name = "GridColumnRevenueAccountID"
        Me.GridColumnRevenueAccountID.OptionsColumn.AllowEdit = False
        Me.GridColumnRevenueAccountID.OptionsColumn.TabStop = False
        '
        'GridColumnReceiptAdjustmentTypeID
        '
        Me.GridColumnReceiptAdjustmentTypeID.Caption = "GridColumn1"
        Me.GridColumnReceiptAdjustmentTypeID.FieldName = "ReceiptAdjustmentTypeID"
        Me.GridColumnReceiptAdjustmentTypeID.Name = "GridColumnReceiptAdjustmentTypeID"
        Me.GridColumnReceiptAdjustmentTypeID.OptionsColumn.AllowEdit = False
        Me.GridColumnReceiptAdjustmentTypeID.OptionsColumn.TabStop = False
        '
        'GridColumnIsNegative
        '
        Me.GridColumnIsNegative.Caption = "GridColumn1"
        Me.GridColumnIsNegative.FieldName = "IsNegative"
        Me.GridColumnIsNegative.Name = "GridColumnIsNegative"
        Me.GridColumnIsNegative.OptionsColumn.AllowEdit = False
        Me.GridColumnIsNegative.OptionsColumn.TabStop = False
        '
        'GridColumnAffectsCash
        '
        Me.GridColumnAffectsCash.Caption = "GridColumn1"
        Me.GridColumnAffectsCash.FieldName = "AffectsCash"
        Me.GridColumnAffectsCash.Name = "GridColumnAffectsCash"
        Me.GridColumnAffectsCash.OptionsColumn.AllowEdit = False
        Me.GridColumnAffectsCash.OptionsColumn.TabStop = False
        '
        'GridColumnPaymentType
        '
        Me.GridColumnPaymentType.Caption = "GridColumn1"
        Me.GridColumnPaymentType.FieldName = "PaymentTypeID"
        Me.GridColumnPaymentType.Name = "GridColumnPaymentType"
        Me.GridColumnPaymentType.OptionsColumn.AllowEdit = False
        Me.GridColumnPaymentType.OptionsColumn.TabStop = False
        '
        'ButtonClose
        '
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonClose.Location = New System.Drawing.Point(792, 252)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 2
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonAddAdjustmentTypeTop
        '
        Me.ButtonAddAdjustmentTypeTop.Image = Global.My.Resources.Resources.AddPlus
        Me.ButtonAddAdjustmentTypeTop.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAddAdjustmentTypeTop.Location = New System.Drawing.Point(15, 252)
        Me.ButtonAddAdjustmentTypeTop.Name = "ButtonAddAdjustmentTypeTop"
        Me.ButtonAddAdjustmentTypeTop.Size = New System.Drawing.Size(133, 23)
        Me.ButtonAddAdjustmentTypeTop.TabIndex = 1
        Me.ButtonAddAdjustmentTypeTop.Text = "Add Adjustment Type"
        Me.ButtonAddAdjustmentTypeTop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonAddAdjustmentTypeTop.UseVisualStyleBackColor = True
        '
        'AdjustmentTypesList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(879, 283)
        Me.Controls.Add(Me.ButtonAddAdjustmentTypeTop)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.GridControlAdjustmentTypes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AdjustmentTypesList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Adjustment Types"
        CType(Me.GridControlAdjustmentTypes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewAdjustmentTypes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridControlAdjustmentTypes As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewAdjustmentTypes As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumnName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnPositiveOrNegative As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnAffectsCashText As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnRevenueAccount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnPaymentTypeText As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnDelete As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents GridColumnRevenueAccountID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnReceiptAdjustmentTypeID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnIsNegative As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnAffectsCash As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnPaymentType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEditControls As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents ButtonAddAdjustmentTypeTop As System.Windows.Forms.Button
End Class
End Namespace
