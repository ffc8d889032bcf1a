' Declares the controls and state of a settings dialog built on BratenoFormTemplate. It has an
' OK/Cancel pair and a DevExpress tab control, with pages for general, receipting, recording,
' PT55, deed class and holiday settings. Every control field is declared WithEvents, so any
' handler written with a Handles clause stays bound to whatever instance the field holds.
' Alongside the controls sit lists of instrument exceptions, cash drawers and departments, a few
' flags, and default names for revenue summary subtotals and the report title. Two public
' auto-properties expose a navigator subitem and a control that callers can set.
Imports PureComponents.ActionSet.Navigators.Items
Imports BrateNo.Controls
Imports BrateNo.Controls.Options
Imports BrateNo.Controls.UserControls
Imports CSA.Windows.Forms
Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOptions
    Inherits BratenoFormTemplate

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because of WithEvents, assigning a new instance to a field like this detaches Handles-based
    ''' handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents tabOptions As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tpGeneral As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAutoLogin As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' ButtonEdit is a DevExpress text editor with embedded buttons, so both typed text and button
    ''' clicks can change the path value.
    ''' </summary>
    Friend WithEvents txtResourcePath As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' SpinEdit holds a numeric value, so the document count comes back as a number rather than
    ''' free text.
    ''' </summary>
    Friend WithEvents spinMaxDocs As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tpReceipting As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tpRecording As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tpPT55 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tpDeedClasses As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tpHolidays As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtNextAvailPOANumber As System.Windows.Forms.TextBox
    Friend WithEvents chkPOASequence As System.Windows.Forms.CheckBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents txtIndexedPages As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents cboInstrumentType As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' WinForms makes radio buttons that share a parent container mutually exclusive, so the
    ''' container each of these sits in decides which choices exclude each other.
    ''' </summary>
    Friend WithEvents radChange As System.Windows.Forms.RadioButton
    Friend WithEvents radDelete As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents radAlways As System.Windows.Forms.RadioButton
    Friend WithEvents radPrompt As System.Windows.Forms.RadioButton
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtNextAvailReceiptNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtReceiptSessionTimeout As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkReceiptSessionTimeout As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoEnterPartiesFromCodes As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents chkWarnDuplicateLegal As System.Windows.Forms.CheckBox
    Friend WithEvents chkWarnDuplicateRelating As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkWarnPageCountMismatch As System.Windows.Forms.CheckBox
    Friend WithEvents chkWarnOnNoDocDate As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPadLength As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents chkPadAssessorNumber As System.Windows.Forms.CheckBox
    Friend WithEvents txtAssessorTabLabel As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Both mask fields use DevExpress TextEdit rather than a plain TextBox, so they can apply edit
    ''' masks.
    ''' </summary>
    Friend WithEvents txtAssessorNumberMaskTest As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAssessorNumberMask As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtFormat As System.Windows.Forms.TextBox
    Friend WithEvents chkDocNotes As System.Windows.Forms.CheckBox
    Friend WithEvents gbHeadings As System.Windows.Forms.GroupBox
    Friend WithEvents txtNotesHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtLegalHeader As System.Windows.Forms.TextBox
    Friend WithEvents txtSecHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtRgeHeader As System.Windows.Forms.TextBox
    Friend WithEvents txtTwpHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents LabelRevenueAccountGroup4 As System.Windows.Forms.Label
    Friend WithEvents LabelRevenueAccountGroup3 As System.Windows.Forms.Label
    Friend WithEvents LabelRevenueAccountGroup2 As System.Windows.Forms.Label
    Friend WithEvents LabelRevenueAccountGroup1 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxRevenueSummaryShowCertification As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Reference fields start as Nothing, so these three lists hold no list until something assigns
    ''' one.
    ''' </summary>
    Private _userDefinedInstrumentExceptions As List(Of InstrumentExceptionDef)
    Private _cashdrawers As List(Of CashDrawer)
    Private _departments As List(Of Department)

    ''' <summary>
    ''' Being Nullable, this field can tell "no value recorded" (HasValue is False) apart from a
    ''' recorded False, which a plain Boolean cannot.
    ''' </summary>
    Private _originalCapsOn As Nullable(Of Boolean)

    ''' <summary>
    ''' Like the next flag, this starts as False until it is set.
    ''' </summary>
    Private _sendImagesToAssessorService As Boolean

    Private _publicPrintingLoaded As Boolean

#Region " Revenue Summary Constants "
    ''' <summary>
    ''' These are compile-time constants, so their text is inlined where used; changing a default
    ''' means rebuilding, and the five names are distinct strings for subtotals 1 to 5.
    ''' </summary>
    Private Const OK_SUBTOTAL_1_NAME_DEFAULT As String = "General Fund"
    Private Const OK_SUBTOTAL_2_NAME_DEFAULT As String = "Records Preservation Fee"
    Private Const OK_SUBTOTAL_3_NAME_DEFAULT As String = "County Clerk Cash Account"
    Private Const OK_SUBTOTAL_4_NAME_DEFAULT As String = "Voucher Refunds"
    Private Const OK_SUBTOTAL_5_NAME_DEFAULT As String = "OTC Documentary Stamps"

    ''' <summary>
    ''' The title contains a typographic apostrophe (U+2019), not the ASCII one. Ordinal comparison
    ''' against text typed with a straight apostrophe will therefore not match.
    ''' </summary>
    Private Const OK_REVENUE_SUMMARY_REPORT_TITLE_DEFAULT As String = "County Clerk’s CASHBOOK and Summary Report to the County Commissioners"
#End Region

    ''' <summary>
    ''' As auto-properties, both start as Nothing unless a caller assigns them.
    ''' </summary>
    Public Property DefaultNavPage As NavigatorGroupSubitem
    Public Property DefaultControl As Control

End Class
End Namespace
