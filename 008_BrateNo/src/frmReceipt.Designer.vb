Namespace BrateNo
Partial Class frmReceipt
    Inherits BratenoFormTemplate

    Friend WithEvents gridEntries As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvEntries As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblAddReceiptItem As System.Windows.Forms.Label
    Friend WithEvents lblPOA As System.Windows.Forms.Label
    Friend WithEvents ImlGr As System.Windows.Forms.ImageList
    Friend WithEvents linkDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents mnuReceipt As DevExpress.XtraBars.BarSubItem
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents tbbUnlock As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbPrintReceipt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbViewDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbEndorseChecks As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbVoidReceipt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnAddInstrument As System.Windows.Forms.Button
    Friend WithEvents btnClone As System.Windows.Forms.Button
    Friend WithEvents btnEditCharge As System.Windows.Forms.Button
    Friend WithEvents btnAddMultiInstrument As System.Windows.Forms.Button
    Friend WithEvents btnPayments As System.Windows.Forms.Button
    Friend WithEvents cboInstrumentType As System.Windows.Forms.ComboBox
    Friend WithEvents btnSaveNew As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblReceiptTotal As System.Windows.Forms.Label
    Friend WithEvents lblPaymentTotal As System.Windows.Forms.Label
    Friend WithEvents lblProof As System.Windows.Forms.Label
    Friend WithEvents lvPayments As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnMoveUp As System.Windows.Forms.Button
    Friend WithEvents btnDeleteCharge As System.Windows.Forms.Button
    Friend WithEvents btnMoveDown As System.Windows.Forms.Button
    Friend WithEvents tbbPrintTrackingReceipt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ReceiptDatePicker As CustomDatePicker
    Friend WithEvents VoidERecordingBarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SendEmailCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ToggleButtonImageList As System.Windows.Forms.ImageList
    Friend WithEvents EmailReceiptBarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txtReceiptNumber As System.Windows.Forms.TextBox
End Class
End Namespace
