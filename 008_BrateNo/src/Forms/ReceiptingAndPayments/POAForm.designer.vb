Imports DevExpress.XtraBars
Namespace BrateNo.Forms.ReceiptingAndPayments
Partial Class POAForm
    Inherits BratenoFormTemplate

    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents linkAutoPay As System.Windows.Forms.LinkLabel
    Friend WithEvents linkClearSelection As System.Windows.Forms.LinkLabel
    Friend WithEvents btnSelect As Infragistics.Win.Misc.UltraButton
    Friend WithEvents hpMain As System.Windows.Forms.HelpProvider
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPOANum As System.Windows.Forms.TextBox
    Friend WithEvents lblPOANumber As System.Windows.Forms.Label
    Friend WithEvents lblVoid As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPOATime As System.Windows.Forms.TextBox
    Friend WithEvents lblCharges As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents btnSaveNew As System.Windows.Forms.Button
    Friend WithEvents btnVoid As System.Windows.Forms.Button
    Friend WithEvents imlSmall As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cboCashDrawers As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents comboGroups As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PoaDatePicker As CustomDatePicker
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Private WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Private WithEvents Bar1 As DevExpress.XtraBars.Bar
    Private WithEvents mnuPOA As BarSubItem
    Private WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Private WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Private WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Private WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents tbbUnlock As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbCancel As DevExpress.XtraBars.BarButtonItem
    Private WithEvents tbbPrintPOA As BarButtonItem
    Private WithEvents tbbEmailPOA As BarButtonItem
    Private WithEvents tbbViewDetails As BarButtonItem
    Private WithEvents tbbEndorseChecks As BarButtonItem
    Private WithEvents tbbVoidPOA As DevExpress.XtraBars.BarButtonItem
    Private WithEvents Bar2 As Bar
    Private WithEvents tbbPrint As BarButtonItem
    Friend WithEvents txtEmail As TextBox
End Class
End Namespace
