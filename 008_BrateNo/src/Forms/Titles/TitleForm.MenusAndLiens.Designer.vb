Namespace BrateNo.Forms.Titles
Partial Class TitleForm
    Inherits BrateNo.BratenoFormTemplate

    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents VesselCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ViewDocumentLink As System.Windows.Forms.LinkLabel
    Friend WithEvents ViewReceiptLink As System.Windows.Forms.LinkLabel
    Friend WithEvents NotesPanel As System.Windows.Forms.Panel
    Friend WithEvents WatercraftFieldsPanel As System.Windows.Forms.Panel
    Friend WithEvents NewUsedToggle As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LienReleasedDateText As System.Windows.Forms.TextBox
    Friend WithEvents LienHolderComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LienHolderLabel As System.Windows.Forms.Label
    Friend WithEvents LoanAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LienPagesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents NoChargeCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents PagesText As System.Windows.Forms.TextBox
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents TitleMenu As DevExpress.XtraBars.BarSubItem
    Friend WithEvents PrintTitleBarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PreviewTitleBarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PrintTitleApplicationBarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PreviewTitleApplicationBarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents Bar4 As DevExpress.XtraBars.Bar
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents LockStateManager As BrateNo.FormStateManager
    Friend WithEvents EditStateManager As BrateNo.FormStateManager
    Friend WithEvents LienLine4 As System.Windows.Forms.TextBox
    Friend WithEvents IssuedByTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents ViewDetailsBarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NumberOfTitlesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ViewLienDocumentLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents CreateNewLienCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents RecreateLienLabel As System.Windows.Forms.Label
    Friend WithEvents SellerComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ReturnToComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CopyToReturnCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Seller2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents PurchaseDatePicker As CustomDatePicker
    Friend WithEvents IssueDatePicker As CustomDatePicker
    Friend WithEvents ReturnedDatePicker As CustomDatePicker
    Friend WithEvents WatercraftAlphaButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents VinInspectionLabel As System.Windows.Forms.Label
    Friend WithEvents VinInspectionTypeComboBox As System.Windows.Forms.ComboBox

End Class
End Namespace
