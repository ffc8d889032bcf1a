Namespace BrateNo
Partial Class frmDocument
    Inherits BratenoFormTemplate
    Friend WithEvents btnAddCollateral As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtCollateralNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtCollateralVIN As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtCollateralMake As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents btnDeleteCollateral As System.Windows.Forms.Button
    Friend WithEvents lvwCollateral As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblAssessorCount As System.Windows.Forms.Label
    Friend WithEvents linkClearCollateral As System.Windows.Forms.LinkLabel
    Friend WithEvents linkSelectAllCollateral As System.Windows.Forms.LinkLabel
    Friend WithEvents txtCollateralYear As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSelectedLegal As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents btnEditCollateral As System.Windows.Forms.Button
    Friend WithEvents btnRelatedMoveUp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnRelatedMoveDown As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbbThumbSetType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents mnuDocument As DevExpress.XtraBars.BarSubItem
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents tbbUnlock As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents tbbSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbSaveAndNew As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbChangeDepartment As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbCopyFields As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbDeleteDoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbScanMenu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbViewDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbEmail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbLabels As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbScan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDirectIndexing As DevExpress.XtraBars.BarSubItem
    Friend WithEvents tbbDIIncrementDocNum As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbDIRememberRecDate As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
