' Declares the controls and state fields of frmReceiptPayment, a partial class on
' BratenoFormTemplate that is marked as designer generated. WithEvents fields hold the labels,
' editors, combo boxes, grid, buttons, panel and group boxes, so that handler methods of the class
' can bind to their events. Public and Friend fields and properties expose totals, modes and the
' Receipt object, and private fields hold running totals and Boolean flags. No field has an
' initializer, so each starts at its type's default: 0 for Decimal, False for Boolean and Nothing
' for objects. Dispose releases the designer container and then hands off to the base form.
Imports System.Data.OleDb
Imports BrateNo.Components.UltraWinGrid.ColumnLayout
Imports BrateNo.Automation.Receipts
Imports BrateNo.Classes.DTO
Imports BrateNo.Common.Utilities
Imports BrateNo.Objects.DTO
Imports BrateNo.Utility.Exceptions
Imports Telerik.Windows
Imports Infragistics.Win.UltraWinGrid
Imports DevExpress.XtraBars

Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReceiptPayment
    Inherits BratenoFormTemplate

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring a control WithEvents lets any Handles clause in this class attach to it. Assigning
    ''' a new control to the field moves those handlers from the old instance to the new one, so
    ''' code that replaces a control keeps its event wiring.
    ''' </summary>
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cboPaymentType As System.Windows.Forms.ComboBox
    Friend WithEvents lblReference As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtReference As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents btnOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ReturnToGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents chkSameAsCustomer As System.Windows.Forms.CheckBox
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtReturnAdd2 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtReturnZip As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cboReturnState As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents txtReturnCity As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtReturnAdd1 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel13 As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' ReturnNameComboBox and cboName are plain Windows Forms ComboBoxes rather than Infragistics
    ''' editors, so their items, selection and events follow the System.Windows.Forms API.
    ''' </summary>
    Friend WithEvents ReturnNameComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents TextBoxCustomerAddress2 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents TextBoxCustomerZip As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents ComboBoxCustomerState As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents TextBoxCustomerCity As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents TextBoxCustomerAddress1 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel14 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cboName As System.Windows.Forms.ComboBox
    Friend WithEvents ugPayments As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents UltraLabel15 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel18 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel20 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblPayments As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblCharges As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblProof As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnAdd As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtAmount As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents btnDelete As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtChangeDue As System.Windows.Forms.TextBox
    Friend WithEvents chkPrintReturnLabels As System.Windows.Forms.CheckBox
    Friend WithEvents btnAddCustomer As System.Windows.Forms.Button
    Friend WithEvents FilterCustomersLabel As System.Windows.Forms.Label
    Friend WithEvents comboGroups As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents txtRefundReference As System.Windows.Forms.TextBox
    Friend WithEvents lblRefundReference As System.Windows.Forms.Label
    Friend WithEvents UltraLabel16 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents TextBoxCustomerEmailAddress As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cboRefundType As System.Windows.Forms.ComboBox
    Friend WithEvents ReturnToCoverPanel As System.Windows.Forms.Panel
    Friend WithEvents SeeReceiptItemLabel As System.Windows.Forms.Label
    Friend WithEvents MemoLabel As System.Windows.Forms.Label
    Friend WithEvents MemoTextBox As Infragistics.Win.UltraWinEditors.UltraTextEditor

#Region "Variables"

    ''' <summary>
    ''' ReceiptTotal, like Change, is a Decimal, so amounts add and subtract without the binary
    ''' rounding of Double. Both read 0 until a caller sets them.
    ''' </summary>
    Public ReceiptTotal As Decimal
    'True if this is an edit
    Public EditMode As Boolean
    'True if admin is wanting to do a receipt reprint
    Public PrintLabels As Boolean
    'This is slated to go away - sending Print List in EntrySet
    Public OverrideLabels As Boolean
    Public Change As Decimal
    ''' <summary>
    ''' This is an auto-implemented property, so it reads False until a caller sets it.
    ''' </summary>
    Public Property IsERecordedReceipt As Boolean
    ''' <summary>
    ''' This is the change amount entered on the UI. It may want to be recorded in the database.
    ''' </summary>
    ''' <remarks></remarks>
    Friend ChangeType As String
    'The Data Receipt object (DataReceipt.vb)
    Friend MyReceipt As Automation.Receipts.Receipt
    ''' <summary>
    ''' This table holds the payments to be applied to the receipt.
    ''' </summary>
    ''' <remarks></remarks>
    Private _paymentsTable As DataTable
    ''' <summary>
    ''' These totals and flags are visible only inside the class. The Boolean ones start False and
    ''' the Decimal ones start at 0.
    ''' </summary>
    Private _isReturnCustomer As Boolean
    Private _isChargeCustomer As Boolean
    Private _isReferenceRequired As Boolean
    Private _isRefundRefRequired As Boolean
    Private _paymentTotal As Decimal
    Private _proof As Decimal
    Private _onAccount As Decimal
    'Prevents the form from processing while loading.
    Private _formLoading As Boolean

    ''' <summary>
    ''' ReadOnly means this field can be assigned only in its declaration or in a constructor of
    ''' this class. After construction the reference cannot change, though the object it refers to
    ''' still can.
    ''' </summary>
    Private ReadOnly _controlStateSerialization As ControlStateSerialization
    ''' <summary>
    ''' Each of these flags starts False, because Boolean fields default to False in Visual Basic.
    ''' </summary>
    Private _customerSelected As Boolean
    Private _settingReturnTo As Boolean
    Private _returnDeletePressed As Boolean
    Private _returnCustomerFromList As Boolean
    Private _settingCustomer As Boolean
    Private _customerDeletePressed As Boolean
    Private _customerFromList As Boolean
    Private _syncingReturn As Boolean

    ''' <summary>
    ''' These are auto-implemented properties: the Boolean ones read False and the object-typed ones
    ''' read Nothing until set.
    ''' </summary>
    Public Property DefaultEmail As Boolean
    Public Property MatchingReturns As Boolean
    Public Property ReceiptItemEntry As EntryReturnTo
    Public Property ReceiptSource As ReceiptSources
    ''' <summary>
    ''' Although declared as a property, this is Private, so only this class can read or set it. It
    ''' starts False.
    ''' </summary>
    Private Property _isInCustomerTable As Boolean

#End Region

#Region "Disposal"

    ''' <summary>
    '''  Frees up the form's components when disposed.
    ''' </summary>
    ''' <param name="disposing"></param>
    ''' <remarks></remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        'Release Controls from memory when disposed
        If disposing Then
            ' components is Nothing when no container was ever created, and calling Dispose on
            ' Nothing would throw a NullReferenceException, so this check guards that case.
            If Not (components Is Nothing) Then
                ' Disposing the container also disposes each component that was added to it.
                components.Dispose()
            End If
        End If
        ' This call sits outside the If, so it runs whether disposing is True or False and the
        ' base form always gets to release its own resources. In Windows Forms that includes
        ' disposing the form's child controls when disposing is True.
        MyBase.Dispose(disposing)
    End Sub
#End Region

End Class
End Namespace
