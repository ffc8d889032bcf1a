Namespace BrateNo
Partial Class frmDocument
    Inherits BratenoFormTemplate

    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents ExpiratationDatePicker As BrateNo.CustomDatePicker
    Friend WithEvents MortgageAmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PreviewIntegrationBarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tabConcealedLicense As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabBusinessRegistration As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ConcealedLicenseTabControl1 As BrateNo.ConcealedLicenseTabControl
    Friend WithEvents BusinessRegistrationTabControl1 As BrateNo.Controls.DocumentTabs.BusinessRegistrationTabControl
    Friend WithEvents DocumentDatePicker As BrateNo.CustomDatePicker
End Class
End Namespace
