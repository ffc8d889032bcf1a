Namespace BrateNo.Forms.ReceiptingAndPayments
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaymentTypesList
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
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PaymentTypesList))
        Me.GridControlPaymentTypes = New DevExpress.XtraGrid.GridControl()
        Me.GridViewPaymentTypes = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumnCommands = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEditControls = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumnName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnReference = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnReferenceRequired = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnNonChargeDefault = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnIsRefundType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnDefaultRefund = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonAddAdjustmentTypeTop = New System.Windows.Forms.Button()
        CType(Me.GridControlPaymentTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewPaymentTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridControlPaymentTypes
        '
        Me.GridControlPaymentTypes.Location = New System.Drawing.Point(12, 15)
        Me.GridControlPaymentTypes.MainView = Me.GridViewPaymentTypes
        Me.GridControlPaymentTypes.Name = "GridControlPaymentTypes"
        Me.GridControlPaymentTypes.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEditControls})
        Me.GridControlPaymentTypes.Size = New System.Drawing.Size(643, 222)
        Me.GridControlPaymentTypes.TabIndex = 0
        Me.GridControlPaymentTypes.TabStop = False
        Me.GridControlPaymentTypes.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewPaymentTypes})
        '
        'GridViewPaymentTypes
        '
        Me.GridViewPaymentTypes.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumnCommands, Me.GridColumnName, Me.GridColumnReference, Me.GridColumnReferenceRequired, Me.GridColumnNonChargeDefault, Me.GridColumnIsRefundType, Me.GridColumnDefaultRefund})
        Me.GridViewPaymentTypes.GridControl = Me.GridControlPaymentTypes
        Me.GridViewPaymentTypes.Name = "GridViewPaymentTypes"
        Me.GridViewPaymentTypes.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewPaymentTypes.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewPaymentTypes.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridViewPaymentTypes.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.GridViewPaymentTypes.OptionsFind.AlwaysVisible = True
        Me.GridViewPaymentTypes.OptionsFind.FindDelay = 500
        Me.GridViewPaymentTypes.OptionsFind.FindMode = DevExpress.XtraEditors.FindMode.Always
        Me.GridViewPaymentTypes.OptionsFind.ShowCloseButton = False
        Me.GridViewPaymentTypes.OptionsFind.ShowFindButton = False
        Me.GridViewPaymentTypes.OptionsMenu.ShowAutoFilterRowItem = False
        Me.GridViewPaymentTypes.OptionsView.ShowDetailButtons = False
        Me.GridViewPaymentTypes.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridViewPaymentTypes.OptionsView.ShowGroupPanel = False
        Me.GridViewPaymentTypes.OptionsView.ShowIndicator = False
        '
        'GridColumnCommands
        '
        Me.GridColumnCommands.Caption = "GridColumn1"
        Me.GridColumnCommands.ColumnEdit = Me.RepositoryItemButtonEditControls
        Me.GridColumnCommands.MaxWidth = 47
        Me.GridColumnCommands.MinWidth = 47
        Me.GridColumnCommands.Name = "GridColumnCommands"
        Me.GridColumnCommands.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnCommands.OptionsColumn.AllowSize = False
        Me.GridColumnCommands.OptionsColumn.FixedWidth = True
        Me.GridColumnCommands.OptionsColumn.ShowCaption = False
        Me.GridColumnCommands.OptionsColumn.TabStop = False
        Me.GridColumnCommands.Visible = True
        Me.GridColumnCommands.VisibleIndex = 0
        Me.GridColumnCommands.Width = 47
        '
        'RepositoryItemButtonEditControls
        '
        Me.RepositoryItemButtonEditControls.AutoHeight = False
        Me.RepositoryItemButtonEditControls.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.Edit16x16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject19, "Edit Record", "2", Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.TrashDeleteBlackAndRed, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject20, "Delete Record", "3", Nothing, True)})
        Me.RepositoryItemButtonEditControls.Name = "RepositoryItemButtonEditControls"
        Me.RepositoryItemButtonEditControls.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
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
        Me.GridColumnName.Width = 99
        '
        'GridColumnReference
        '
        Me.GridColumnReference.Caption = "Reference"
        Me.GridColumnReference.FieldName = "Reference"
        Me.GridColumnReference.Name = "GridColumnReference"
        Me.GridColumnReference.OptionsColumn.AllowEdit = False
        Me.GridColumnReference.OptionsColumn.TabStop = False
        Me.GridColumnReference.Visible = True
        Me.GridColumnReference.VisibleIndex = 2
        '
        'GridColumnReferenceRequired
        '
        Me.GridColumnReferenceRequired.Caption = "Reference Required"
        Me.GridColumnReferenceRequired.FieldName = "ReferenceRequired"
        Me.GridColumnReferenceRequired.Name = "GridColumnReferenceRequired"
        Me.GridColumnReferenceRequired.OptionsColumn.AllowEdit = False
        Me.GridColumnReferenceRequired.OptionsColumn.TabStop = False
        Me.GridColumnReferenceRequired.Visible = True
        Me.GridColumnReferenceRequired.VisibleIndex = 3
        Me.GridColumnReferenceRequired.Width = 115
        '
        'GridColumnNonChargeDefault
        '
        Me.GridColumnNonChargeDefault.Caption = "Non-Charge Default"
        Me.GridColumnNonChargeDefault.FieldName = "NonChargeDefault"
        Me.GridColumnNonChargeDefault.Name = "GridColumnNonChargeDefault"
        Me.GridColumnNonChargeDefault.OptionsColumn.AllowEdit = False
        Me.GridColumnNonChargeDefault.OptionsColumn.TabStop = False
        Me.GridColumnNonChargeDefault.Visible = True
        Me.GridColumnNonChargeDefault.VisibleIndex = 4
        Me.GridColumnNonChargeDefault.Width = 113
        '
        'GridColumnIsRefundType
        '
        Me.GridColumnIsRefundType.Caption = "Is Refund Type"
        Me.GridColumnIsRefundType.FieldName = "IsRefundType"
        Me.GridColumnIsRefundType.Name = "GridColumnIsRefundType"
        Me.GridColumnIsRefundType.OptionsColumn.AllowEdit = False
        Me.GridColumnIsRefundType.OptionsColumn.TabStop = False
        Me.GridColumnIsRefundType.Visible = True
        Me.GridColumnIsRefundType.VisibleIndex = 5
        Me.GridColumnIsRefundType.Width = 91
        '
        'GridColumnDefaultRefund
        '
        Me.GridColumnDefaultRefund.Caption = "Default Refund"
        Me.GridColumnDefaultRefund.FieldName = "DefaultRefund"
        Me.GridColumnDefaultRefund.Name = "GridColumnDefaultRefund"
        Me.GridColumnDefaultRefund.OptionsColumn.AllowEdit = False
        Me.GridColumnDefaultRefund.OptionsColumn.TabStop = False
        Me.GridColumnDefaultRefund.Visible = True
        Me.GridColumnDefaultRefund.VisibleIndex = 6
        Me.GridColumnDefaultRefund.Width = 98
        '
        'ButtonClose
        '
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonClose.Location = New System.Drawing.Point(580, 248)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 2
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonAddAdjustmentTypeTop
        '
        Me.ButtonAddAdjustmentTypeTop.Image = My.Resources.Resources.AddPlus
        Me.ButtonAddAdjustmentTypeTop.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAddAdjustmentTypeTop.Location = New System.Drawing.Point(15, 252)
        Me.ButtonAddAdjustmentTypeTop.Name = "ButtonAddAdjustmentTypeTop"
        Me.ButtonAddAdjustmentTypeTop.Size = New System.Drawing.Size(123, 23)
        Me.ButtonAddAdjustmentTypeTop.TabIndex = 1
        Me.ButtonAddAdjustmentTypeTop.Text = "Add Payment Type"
        Me.ButtonAddAdjustmentTypeTop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonAddAdjustmentTypeTop.UseVisualStyleBackColor = True
        '
        'PaymentTypesList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(667, 283)
        Me.Controls.Add(Me.ButtonAddAdjustmentTypeTop)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.GridControlPaymentTypes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PaymentTypesList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Payment Types"
        CType(Me.GridControlPaymentTypes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewPaymentTypes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridControlPaymentTypes As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewPaymentTypes As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumnName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnDefaultRefund As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnIsRefundType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnNonChargeDefault As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnCommands As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents GridColumnReferenceRequired As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnReference As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEditControls As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents ButtonAddAdjustmentTypeTop As System.Windows.Forms.Button
End Class
End Namespace
