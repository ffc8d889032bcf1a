Namespace BrateNo.Forms.Titles
Partial Class TitleForm
    Inherits BratenoFormTemplate

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents LienRepeater As Microsoft.VisualBasic.PowerPacks.DataRepeater
    Friend WithEvents LienNotesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LienCommentLabel As System.Windows.Forms.Label
    Friend WithEvents ReleasedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LienLine3 As System.Windows.Forms.TextBox
    Friend WithEvents LienLine2 As System.Windows.Forms.TextBox
    Friend WithEvents LienLine1 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ReturnMethodGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ReturnToMailedRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ReturnToInPersonRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ReturnToPhoneNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents ReturnToAddress1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents ReturnToAddress2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents ReturnToAddress3TextBox As System.Windows.Forms.TextBox
    Friend WithEvents ReturnToCityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ReturnToStateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ReturnToZipCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents LiensBinding As System.Windows.Forms.BindingSource
    Friend WithEvents OwnerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Owner2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents OwnerAddress1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents OwnerAddress2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents OwnerCityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OwnerStateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OwnerZipCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SellerAddress1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents SellerAddress2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents SellerCityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SellerStateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SellerZipCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents UnlockTool As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents MainPanel As System.Windows.Forms.Panel

End Class
End Namespace
