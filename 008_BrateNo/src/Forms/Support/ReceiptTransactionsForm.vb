' Loads one receipt's details, items and transactions off the UI thread and shows them in three
' grids. The constructor stores the receipt id and type and starts a BackgroundWorker. Its DoWork
' fetches a SupportReceiptDetails through ReceiptService. Its completed handler binds the three
' lists to the grids, sets the title and record counts, then formats and sizes the columns. Grid
' events number the rows and trim the context menus. Column formatting has to follow binding,
' because it finds columns by the names of the bound fields.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports BrateNo.Classes.Common
Imports BrateNo.Classes.Core
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid

Namespace BrateNo.Forms.Support
Public Class ReceiptTransactionsForm

#Region " Private Variables "
    Private ReadOnly _formLoadingBackgroundWorker As BackgroundWorker
    ''' <summary>
    ''' Set once in the constructor and read on the worker thread in DoWork; being ReadOnly, it
    ''' cannot change while the load runs.
    ''' </summary>
    Private ReadOnly _receiptId As Long
    Private ReadOnly _receiptType As ReceiptTypes
#End Region

#Region " Public Properties "
    Public ReadOnly Property ReceiptId As Long
        Get
            Return _receiptId
        End Get
    End Property
#End Region

#Region " Constructor Methods "
    Public Sub New(ByVal receiptId As Long, ByVal receiptType As ReceiptTypes)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _receiptId = receiptId
        _receiptType = receiptType
        ' The worker is created and started here, so the load begins as soon as the form is
        ' constructed, before it is shown. Both handlers are attached before RunWorkerAsync, so
        ' neither event can be missed.
        _formLoadingBackgroundWorker = New BackgroundWorker()
        AddHandler _formLoadingBackgroundWorker.DoWork, AddressOf _FormLoadingBackgroundWorker_DoWork
        AddHandler _formLoadingBackgroundWorker.RunWorkerCompleted, AddressOf _FormLoadingBackgroundWorker_RunWorkerCompleted
        _formLoadingBackgroundWorker.RunWorkerAsync()
    End Sub
#End Region


#Region " Private Methods "
    Private Sub _FormLoadingBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        Try
            Dim supportReceiptDetails As SupportReceiptDetails
            ' A new service is built for each load, from the shared connection string held in
            ' modMain.
            Dim receiptService As New Services.ReceiptService(modMain.SqlConnectionString)
            supportReceiptDetails = receiptService.GetSupportReceiptDetails(_receiptId, _receiptType)

            ' Passing the result through e.Result lets the completed handler, raised on the thread
            ' that started the worker, touch the grids instead of this worker thread.
            e.Result = supportReceiptDetails
        Catch ex As Exception
            ' A failed load is passed on, so the completed handler receives it in e.Error and
            ' reports it to the user.
            RemoveHandler _formLoadingBackgroundWorker.DoWork, AddressOf _FormLoadingBackgroundWorker_DoWork
            Throw
        End Try

    End Sub

    Private Sub _FormLoadingBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        ' This is Nothing when the load failed or returned no result; a failure is shown to the
        ' user, and then the handlers are detached.
        If e.Error IsNot Nothing Then
            System.Windows.Forms.MessageBox.Show(e.Error.Message, Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End If
        ' Reading e.Result when e.Error is set raises an exception, so the error is checked first.
        ' TryCast also yields Nothing if the result is of another type.
        Dim supportReceiptDetails = If(e.Error Is Nothing, TryCast(e.Result, SupportReceiptDetails), Nothing)

        If supportReceiptDetails IsNot Nothing Then
            ' The receipt number comes from the first receipt detail row, so this branch relies on
            ' ReceiptDetails holding at least one row.
            Text = String.Format("{0} Transactions {1}", _receiptType.ToString(), supportReceiptDetails.ReceiptDetails(0).ReceiptNumber)
            GridControlReceiptDetails.DataSource = supportReceiptDetails.ReceiptDetails
            GridControlReceiptItems.DataSource = supportReceiptDetails.ReceiptDetailItems
            GridControlTransactions.DataSource = supportReceiptDetails.Transactions
            LabelReceiptItemCount.Text = String.Format("Total Records: {0}", supportReceiptDetails.ReceiptDetailItems.Count)
            LabelTransactionCount.Text = String.Format("Total Records: {0}", supportReceiptDetails.Transactions.Count)

            ' This runs after binding because looking up columns by name needs the columns
            ' generated from the bound lists. Best-fit comes last, so the new captions and formats
            ' count toward the widths.
            _FormatGrids()
            GridViewReceiptDetails.BestFitColumns()
            GridViewReceiptItems.BestFitColumns()
            GridViewTransactions.BestFitColumns()
        End If

        ' The worker runs only once per form, so both handlers are detached after the first
        ' completion.
        RemoveHandler _formLoadingBackgroundWorker.DoWork, AddressOf _FormLoadingBackgroundWorker_DoWork
        RemoveHandler _formLoadingBackgroundWorker.RunWorkerCompleted, AddressOf _FormLoadingBackgroundWorker_RunWorkerCompleted

    End Sub

#Region " Grid Menu Events - DO NOT REMOVE "
    Private Sub GridViewReceiptDetails_PopupMenuShowing(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles GridViewReceiptDetails.PopupMenuShowing
        ' The same helper is applied to all three views, so their context menus match.
        XtraGridHelper.HideNonUsedContextMenuItems(e)
    End Sub

    Private Sub GridViewReceiptItems_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles GridViewReceiptItems.CustomDrawCell
        If e.Column.Name.Equals("RowNumber", StringComparison.OrdinalIgnoreCase) Then
            ' RowHandle counts from zero, so the first data row shows 1. This changes only the
            ' drawn text, not the bound data.
            e.DisplayText = (e.RowHandle + 1).ToString()
        End If
    End Sub

    Private Sub GridViewReceiptItems_PopupMenuShowing(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles GridViewReceiptItems.PopupMenuShowing
        XtraGridHelper.HideNonUsedContextMenuItems(e)
    End Sub

    Private Sub GridViewTransactions_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles GridViewTransactions.CustomDrawCell
        If e.Column.Name.Equals("RowNumber", StringComparison.OrdinalIgnoreCase) Then
            e.DisplayText = (e.RowHandle + 1).ToString()
        End If
    End Sub

    Private Sub GridViewTransactions_PopupMenuShowing(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles GridViewTransactions.PopupMenuShowing
        XtraGridHelper.HideNonUsedContextMenuItems(e)
    End Sub
#End Region


    ''' <summary>
    ''' Each name passed to Columns must match a property of the bound row type. The format string
    ''' "g" shows a short date and time and "c" shows currency, both in the current culture.
    ''' </summary>
    Private Sub _FormatGrids()

        '#Grid 1
        GridViewReceiptDetails.Columns("ReceiptID").Caption = "ReceiptID"
        GridViewReceiptDetails.Columns("ReceiptDateTime").Caption = "Receipt DateTime"
        GridViewReceiptDetails.Columns("CustomerIDName").Caption = "CustomerID Name"
        GridViewReceiptDetails.Columns("CreateDateTime").Caption = "Create DateTime"
        GridViewReceiptDetails.Columns("eRecorded").Caption = "eRecorded"
        GridViewReceiptDetails.Columns("eVendor").Caption = "eVendor"
        GridViewReceiptDetails.Columns("ePackageNumber").Caption = "ePackage Number"
        GridViewReceiptDetails.Columns("LastModDateTime").Caption = "LastMod DateTime"

        GridViewReceiptDetails.Columns("ReceiptDateTime").DisplayFormat.FormatType = FormatType.DateTime
        GridViewReceiptDetails.Columns("ReceiptDateTime").DisplayFormat.FormatString = "g"

        GridViewReceiptDetails.Columns("CreateDateTime").DisplayFormat.FormatType = FormatType.DateTime
        GridViewReceiptDetails.Columns("CreateDateTime").DisplayFormat.FormatString = "g"

        GridViewReceiptDetails.Columns("LastModDateTime").DisplayFormat.FormatType = FormatType.DateTime
        GridViewReceiptDetails.Columns("LastModDateTime").DisplayFormat.FormatString = "g"

        '#Grid 2
        GridViewReceiptItems.Columns("ReceiptItemID").Caption = "ReceiptItemID"
        ' The items and transactions grids both show DocumentNumber under the same short caption.
        GridViewReceiptItems.Columns("DocumentNumber").Caption = "Doc #"
        GridViewReceiptItems.Columns("ChargeTotal").DisplayFormat.FormatType = FormatType.Numeric
        GridViewReceiptItems.Columns("ChargeTotal").DisplayFormat.FormatString = "c"

        '#Grid 3
        GridViewTransactions.Columns("TransactionID").Caption = "TransactionID"
        GridViewTransactions.Columns("ReceiptItemID").Caption = "ReceiptItemID"
        GridViewTransactions.Columns("DocumentNumber").Caption = "Doc #"
        GridViewTransactions.Columns("Amount").DisplayFormat.FormatType = FormatType.Numeric
        GridViewTransactions.Columns("Amount").DisplayFormat.FormatString = "c"
    End Sub
#End Region



End Class
End Namespace
