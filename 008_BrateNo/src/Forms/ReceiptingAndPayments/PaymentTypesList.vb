' Shows payment types in a grid and lets the user add, edit and delete them. The constructor loads
' the grid once from ReceiptService, and that bound List(Of PaymentType) is the state the other
' handlers share. Double-clicking a row, or pressing the edit button in the row's button column,
' opens EditPaymentType on that object. Adding opens the same dialog for a new object, adds it to
' the bound list and rebinds a copy sorted by name. A row is deleted from the grid only after the
' service returns no validation items.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports BrateNo.Classes.Core
Imports BrateNo.Forms.MiscellaneousDialogs
Imports BrateNo.Common.Core
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.POCO
Imports BrateNo.Services

Namespace BrateNo.Forms.ReceiptingAndPayments
Public Class PaymentTypesList
    ''' <summary>
    ''' Created once in the constructor and used by _LoadGrid; the delete handler builds its own
    ''' instance instead.
    ''' </summary>
    Private ReadOnly _receiptService As ReceiptService

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _receiptService = New ReceiptService(SqlConnectionString)
        ' Must run after _receiptService is assigned, because _LoadGrid reads it.
        _LoadGrid()
    End Sub

    ''' <summary>
    ''' Opens the dialog in edit mode on the same object and ignores its result, so callers that
    ''' refresh the row do so whatever the user chose.
    ''' </summary>
    Private Sub _EditRecord(selectedPaymentType As Common.POCO.PaymentType)

        Using editPaymentTypeForm As New EditPaymentType(False, selectedPaymentType)
            editPaymentTypeForm.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Linear scan that compares the object with each data row using Equals. It returns
    ''' Integer.MinValue for Nothing or when no row matches.
    ''' </summary>
    Private Function _FindRowHandleByRowObject(row As Common.POCO.PaymentType) As Integer
        If row Is Nothing Then
            Return Integer.MinValue
        End If
        For i As Integer = 0 To GridViewPaymentTypes.DataRowCount - 1
            If row.Equals(GridViewPaymentTypes.GetRow(i)) Then
                Return i
            End If
        Next
        Return Integer.MinValue
    End Function

    ''' <summary>
    ''' Finds a context-menu item by comparing its caption with the active localized text for the
    ''' given string id, and returns Nothing when no caption matches.
    ''' </summary>
    Private Function _GetItemByStringId(popupMenu As DXPopupMenu, id As GridStringId) As DXMenuItem
        Dim caption As String = GridLocalizer.Active.GetLocalizedString(id)

        For Each item As DXMenuItem In (CType(popupMenu, DXSubMenuItem)).Items
            If item.Caption = caption Then
                Return item
            End If
        Next
        Return Nothing
    End Function

    Private Sub _HandleRowDoubleClick(gridView As DevExpress.XtraGrid.Views.Grid.GridView, cursorPosition As Point)
        Dim hitInfo As GridHitInfo = gridView.CalcHitInfo(cursorPosition)

        ' Only hits on a row or a row cell count, so double-clicks on headers or empty space do
        ' nothing; the TryCast also skips rows that are not PaymentType objects.
        If hitInfo.InRow OrElse hitInfo.InRowCell Then
            Dim rowHandle As Integer = hitInfo.RowHandle
            Dim paymentType As Common.POCO.PaymentType = TryCast(GridViewPaymentTypes.GetRow(rowHandle), Common.POCO.PaymentType)
            If paymentType IsNot Nothing Then
                _EditRecord(paymentType)
            End If
        End If
    End Sub

    Private Sub _LoadGrid()
        Dim criteria As New PaymentTypeCriteria
        ' All three flags are turned off before the criteria are passed to GetPaymentTypes.
        criteria.IncludeInitialEntry = False
        criteria.IncludeOnAccountTypes = False
        criteria.OnlyIncludeFlaggedAsRefund = False

        Dim paymentTypes As List(Of Common.POCO.PaymentType) = _receiptService.GetPaymentTypes(criteria)
        GridControlPaymentTypes.DataSource = paymentTypes
        ' Sizes columns to the loaded content.
        GridViewPaymentTypes.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Copies nine properties into the row's cells by column name. The parameter name says
    ''' adjustment type, but it holds a payment type.
    ''' </summary>
    Private Sub _UpdateGridRowFromPaymentType(adjustmentType As Common.POCO.PaymentType, rowHandleToUpdate As Integer)
        GridViewPaymentTypes.SetRowCellValue(rowHandleToUpdate, GridViewPaymentTypes.Columns("ChargeDefault"), adjustmentType.ChargeDefault)
        GridViewPaymentTypes.SetRowCellValue(rowHandleToUpdate, GridViewPaymentTypes.Columns("DefaultRefund"), adjustmentType.DefaultRefund)
        GridViewPaymentTypes.SetRowCellValue(rowHandleToUpdate, GridViewPaymentTypes.Columns("IsRefundType"), adjustmentType.IsRefundType)
        GridViewPaymentTypes.SetRowCellValue(rowHandleToUpdate, GridViewPaymentTypes.Columns("Name"), adjustmentType.Name)
        GridViewPaymentTypes.SetRowCellValue(rowHandleToUpdate, GridViewPaymentTypes.Columns("NegativeRevenue"), adjustmentType.NegativeRevenue)
        GridViewPaymentTypes.SetRowCellValue(rowHandleToUpdate, GridViewPaymentTypes.Columns("NonChargeDefault"), adjustmentType.NonChargeDefault)
        GridViewPaymentTypes.SetRowCellValue(rowHandleToUpdate, GridViewPaymentTypes.Columns("OnAccount"), adjustmentType.OnAccount)
        GridViewPaymentTypes.SetRowCellValue(rowHandleToUpdate, GridViewPaymentTypes.Columns("Reference"), adjustmentType.Reference)
        GridViewPaymentTypes.SetRowCellValue(rowHandleToUpdate, GridViewPaymentTypes.Columns("ReferenceRequired"), adjustmentType.ReferenceRequired)
    End Sub

    Private Sub GridViewAdjustmentTypes_DoubleClick(sender As Object, e As EventArgs) Handles GridViewPaymentTypes.DoubleClick
        Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ' DoubleClick gives no position, so the screen mouse position is converted into grid
        ' control coordinates for hit testing.
        Dim cursorPosition As Point = GridViewPaymentTypes.GridControl.PointToClient(MousePosition)
        _HandleRowDoubleClick(gridView, cursorPosition)
    End Sub

    Private Sub RepositoryItemButtonEditControls_ButtonPressed(sender As Object, e As ButtonPressedEventArgs) Handles RepositoryItemButtonEditControls.ButtonPressed
        ' The focused row handle is taken as the row whose button was pressed.
        Dim rowIndex As Integer = GridViewPaymentTypes.FocusedRowHandle
        Dim paymentType As Common.POCO.PaymentType = TryCast(GridViewPaymentTypes.GetRow(rowIndex), Common.POCO.PaymentType)

        ' A button Tag of 3 means delete and 2 means edit; any other tag does nothing.
        If CInt(e.Button.Tag) = 3 Then ' handle delete
            Dim msg As String = String.Format("Are you sure you want to delete the {0} payment type?", paymentType.Name)
            Dim answer As DialogResult = MessageBox.Show(Me, msg, "Delete Payment Type", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If answer = DialogResult.OK Then
                Dim svc As New ReceiptService(SqlConnectionString)
                Dim validationResults As List(Of ValidationItem) = svc.DeletePaymentType(paymentType.PaymentTypeID)
                ' Any validation item blocks the delete and is shown instead; the row is removed
                ' only when the list is empty.
                If validationResults.Any Then
                    Dim errorDisplayForm As New DisplayValidationResultsForm(validationResults)
                    errorDisplayForm.ShowDialog(Me)
                Else
                    GridViewPaymentTypes.DeleteRow(rowIndex)
                End If
            End If
        ElseIf CInt(e.Button.Tag) = 2 Then ' handle edit
            _EditRecord(paymentType)
            ' Writes the object's values back into the row after the dialog closes.
            _UpdateGridRowFromPaymentType(paymentType, rowIndex)
        End If
    End Sub

    Private Sub ButtonAddAdjustmentTypeTop_Click(sender As Object, e As EventArgs) Handles ButtonAddAdjustmentTypeTop.Click
        Dim paymentType As New Common.POCO.PaymentType(),
            editAdjTypeForm As New EditPaymentType(True, paymentType),
            dr As DialogResult = editAdjTypeForm.ShowDialog(Me)

        If dr = DialogResult.OK Then
            ' The cast holds because _LoadGrid binds a List(Of PaymentType).
            Dim data As List(Of Common.POCO.PaymentType) = CType(GridViewPaymentTypes.DataSource, List(Of Common.POCO.PaymentType))

            data.Add(paymentType)
            ' OrderBy builds a new sorted list, so the grid is rebound. For example, with Card and
            ' Cash already listed, adding Cheque puts it third.
            GridControlPaymentTypes.DataSource = data.OrderBy(Function(item) item.Name).ToList()

            ' The handle is looked up after rebinding because sorting decides the row's position.
            ' For Cheque in the example above it is 2.
            Dim rowHandle As Integer = _FindRowHandleByRowObject(paymentType)
            GridViewPaymentTypes.FocusedRowHandle = rowHandle
        End If
    End Sub

    Private Sub GridControlAdjustmentTypes_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles GridControlPaymentTypes.ProcessGridKey
        If (e.KeyCode = Keys.Tab) Then
            Dim view = TryCast(GridControlPaymentTypes.FocusedView, ColumnView)

            If view IsNot Nothing Then
                ' Tab moves focus down one row and wraps from the last row to the first. With five
                ' rows, handle 4 goes to 0. Setting Handled stops the grid's default Tab
                ' behaviour.
                If view.FocusedRowHandle = GridViewPaymentTypes.RowCount - 1 Then
                    view.FocusedRowHandle = 0
                Else
                    view.FocusedRowHandle += 1
                End If
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub GridViewAdjustmentTypes_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles GridViewPaymentTypes.PopupMenuShowing
        ' Removes context-menu items this list does not use before the menu is shown.
        XtraGridHelper.HideNonUsedContextMenuItems(e)
    End Sub
End Class
End Namespace
