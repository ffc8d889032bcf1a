Namespace BrateNo
Partial Class frmOptions
    Inherits BrateNo.BratenoFormTemplate

    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents imlButtons As System.Windows.Forms.ImageList
    Friend WithEvents MoveLegalSearchDownButton As System.Windows.Forms.Button
    Friend WithEvents MoveLegalSearchUpButton As System.Windows.Forms.Button
    Friend WithEvents BirthDeathTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents navBirthDeath As PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents ReceiptEmailBodyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents ReceiptEmailSubjectTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents GeneralCustom1GovLotsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PastRecordersTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PastRecordersOptionControl1 As BrateNo.PastRecordersOptionControl
    Friend WithEvents navPastRecorders As PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
    Friend WithEvents ConcealedLicensesTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents BusinessRegistrationTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents navConcealedLicenses As PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
    Friend WithEvents navBusinessRegistrations As PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
    Friend WithEvents ConcealedLicensesOptionControl1 As BrateNo.ConcealedLicensesOptionControl
    Friend WithEvents BusinessRegistrationsOptionControl1 As BrateNo.BusinessRegistrationsOptionControl
    Friend WithEvents MortgageRegistrationsOptionControl1 As BrateNo.MortgageRegistrationsOptionControl
End Class
End Namespace
