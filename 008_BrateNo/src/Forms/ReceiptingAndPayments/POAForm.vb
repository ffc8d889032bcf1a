' Declares the designer-managed controls and the form-level state for POAForm, a form built on
' BratenoFormTemplate. The controls include a customer combo, a charges list view, a payments grid
' with amount, reference and payment-type editors, add and delete buttons, current and new balance
' text boxes, and send-email and print-receipt check boxes. Dispose frees the designer component
' container before handing off to the base class. The private fields hold the selected customer,
' running totals and balances, and mode and dirty flags.
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports BrateNo.Common
Imports BrateNo.Controls
Imports BrateNo.Utilities
Imports BrateNoSecUtil.Model
Imports Infragistics.Win
Imports System.Windows.Forms
Imports BrateNo.Base
Imports BrateNo.DSO
Imports BrateNo.Forms.ReceiptingAndPayments
Imports BrateNo.Forms.Receipting
Imports System.Drawing.Printing
Imports System.Media

Namespace BrateNo.Forms.ReceiptingAndPayments
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class POAForm
    Inherits BratenoFormTemplate

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit dispose releases the component container. The finalizer path, where
        ' disposing is False, skips it because managed objects may already be gone.
        If disposing Then
            ' components stays Nothing when the designer created no components that need a
            ' container, so the check prevents a null reference.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whether or not disposing is True, so the base form always gets its own cleanup.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles attach automatically whenever one of these
    ''' fields is assigned a control.
    ''' </summary>
    Friend WithEvents cboCustomer As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lvwCharges As System.Windows.Forms.ListView
    Friend WithEvents gbPayments As System.Windows.Forms.GroupBox
    Friend WithEvents btnDelete As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtAmount As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtReference As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblReference As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblPaymentType As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cboPaymentType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents ugPayments As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents btnAdd As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBalance As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPOABalance As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtOutstandingCharges As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtNewOutstandingCharges As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtNewPOABalance As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtNewBalance As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents CheckBoxSendEmail As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxPrintReceipt As System.Windows.Forms.CheckBox
    Friend WithEvents ToggleButtonImageList As System.Windows.Forms.ImageList
    Friend WithEvents BarButtonItemViewTransactions As DevExpress.XtraBars.BarButtonItem


#Region "   Global Variables    "

    Public Property IsLocked As Boolean

    ''' <summary>
    ''' ReceiptId is a public field, so any caller can set or read it directly, and it is 0 until
    ''' assigned.
    ''' </summary>
    Public ReceiptId As Integer
    ''' <summary>
    ''' CashDrawerId is visible across the assembly and is separate storage from the private
    ''' _cashDrawerId below. Nothing shown keeps the two in step.
    ''' </summary>
    Friend CashDrawerId As Integer

#End Region

#Region "   Private Variables   "

    Private _selectedCustomerId As Integer
    Private _refRequired As Boolean

    ''' <summary>
    ''' _totalPayments is a Double while _totalPayoffs is a Decimal. Combining them needs a
    ''' conversion, and only the Decimal keeps base-10 amounts exact.
    ''' </summary>
    Private _totalPayments As Double
    Private _totalPayoffs As Decimal

    ''' <summary>
    ''' Both balance fields are Doubles, matching _totalPayments rather than _totalPayoffs.
    ''' </summary>
    Private _poaBalance As Double
    Private _outstandingCharges As Double

    ''' <summary>
    ''' These Boolean flags start False until assigned.
    ''' </summary>
    Private _editMode As Boolean
    Private _isDirty As Boolean

    Private _refundMode As Boolean

    Private _userId As Integer
    Private _cashDrawerId As Integer

    Private _originalPoa As PoaOriginal
    Private _transactionsReceipted As Boolean
    Private _lockedPayments As Boolean
    ''' <summary>
    ''' A Date field defaults to Date.MinValue until it is set.
    ''' </summary>
    Private _poaOpened As Date

#End Region

End Class
End Namespace
