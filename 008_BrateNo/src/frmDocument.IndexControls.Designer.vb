Namespace BrateNo
Partial Class frmDocument
    Inherits BratenoFormTemplate

    Friend WithEvents pleGrantees As BrateNo.PartyListEdit
    Friend WithEvents pleGrantors As BrateNo.PartyListEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelNotes As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PageLabel As System.Windows.Forms.Label
    Friend WithEvents BookLabel As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboInstrument As System.Windows.Forms.ComboBox
    Friend WithEvents txtDocID As BrateNo.DocumentNumberTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtPages As System.Windows.Forms.TextBox
    Friend WithEvents txtRecordTime As System.Windows.Forms.TextBox
    Friend WithEvents btnMoreInstruments As System.Windows.Forms.Button
    Friend WithEvents txtPage As System.Windows.Forms.TextBox
    Friend WithEvents txtBook As System.Windows.Forms.TextBox
    Friend WithEvents txtReleasedBy As System.Windows.Forms.TextBox
    Friend WithEvents txtConsideration As System.Windows.Forms.TextBox
    Friend WithEvents txtFileNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents btnMoreClasses As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtClasses As System.Windows.Forms.TextBox
    Friend WithEvents txtReceivedFrom As System.Windows.Forms.TextBox
    Friend WithEvents btnEditReturnTo As System.Windows.Forms.Button
    Friend WithEvents lblSubdivision As System.Windows.Forms.Label
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblCustom3 As System.Windows.Forms.Label
    Friend WithEvents lblCustom2 As System.Windows.Forms.Label
    Friend WithEvents lblCustom1 As System.Windows.Forms.Label
    Friend WithEvents LegalLabel As System.Windows.Forms.Label
    Friend WithEvents lblTRS3 As System.Windows.Forms.Label
    Friend WithEvents lblTRS2 As System.Windows.Forms.Label
    Friend WithEvents lblTRS1 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnLegalMoveDown As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLegalMoveUp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLegalDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLegalEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLegalCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLegalAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtLotEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtLot As System.Windows.Forms.TextBox
    Friend WithEvents cboSubdiv As System.Windows.Forms.ComboBox

End Class
End Namespace
