Namespace BrateNo
Partial Class frmDocument
    Inherits BratenoFormTemplate

    Friend WithEvents cboCity As System.Windows.Forms.ComboBox
    Friend WithEvents txtLegalNotes As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLegal As System.Windows.Forms.TextBox
    Friend WithEvents txtSec As System.Windows.Forms.TextBox
    Friend WithEvents txtRge As System.Windows.Forms.TextBox
    Friend WithEvents txtTwp As System.Windows.Forms.TextBox
    Friend WithEvents txtBlock As System.Windows.Forms.TextBox
    Friend WithEvents btnLegalNew As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblAmountPaid As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblTotalFees As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cmThumbs As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tbbThumbInsertBefore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbbThumbInsertAfter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbbThumbReplace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnMoveImageDown As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMoveImageUp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tbbThumbDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkHoldLegals As System.Windows.Forms.CheckBox
    Friend WithEvents gcFields As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvFields As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcolFieldID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcolFieldName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcolFieldValue As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcolFieldType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents riText As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents riCheck As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents riDate As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents riCombo As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents tabAssessors As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents lvwAssessors As System.Windows.Forms.ListView
    Friend WithEvents btnAddAssessor As Button
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents ColumnHeader9 As ColumnHeader
    Friend WithEvents txtAssessorTo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAssessorFrom As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnDeleteAssessor As Button
    Friend WithEvents linkSelectAllAssessors As LinkLabel
    Friend WithEvents linkSelectNoneAssessors As LinkLabel
    Friend WithEvents tabCollateral As DevExpress.XtraTab.XtraTabPage
End Class
End Namespace
