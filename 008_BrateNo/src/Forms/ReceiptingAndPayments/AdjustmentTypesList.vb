' Lists receipt adjustment types in a grid and lets the user add, edit and delete them. The
' constructor loads every type through a ReceiptService and binds the resulting List to the grid.
' Editing is reached by double-clicking a row or by the row's edit button; both open
' EditAdjustmentType modally on the row's own object. Deleting calls the service and then drops
' the grid row. Adding shows the same dialog on a new object, then rebinds the list sorted by name
' and focuses the new row, relying on the grid's DataSource still being a List(Of
' ReceiptAdjustmentType).
Imports BrateNo.Classes.Core
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Drawing
Imports BrateNo.Common
Imports BrateNo.Common.POCO
Imports BrateNo.Services
Imports BrateNo.Common.Criteria
Imports System.Linq
Namespace BrateNo.Forms.ReceiptingAndPayments
Public Class AdjustmentTypesList

    ''' <summary>
    ''' Created once in the constructor and used for the initial load; the delete path builds its
    ''' own service instance instead.
    ''' </summary>
    Private ReadOnly _receiptService As ReceiptService

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _receiptService = New ReceiptService(modMain.SqlConnectionString)

        ' Fills the grid before the form is shown, passing a criteria object with nothing set.
        _LoadGrid()

    End Sub

    ''' <summary>
    ''' The first argument is False here and True in the add path. The Using disposes the modal form
    ''' after it closes. The dialog edits the passed object in place, and the dialog result is not
    ''' checked.
    ''' </summary>
    Private Sub _EditRecord(ByVal selectedAdjustmentType As ReceiptAdjustmentType)

        Using form As New EditAdjustmentType(False, selectedAdjustmentType)
            form.ShowDialog(Me)
        End Using

    End Sub

    Private Sub _HandleRowDoubleClick(ByVal gridView As DevExpress.XtraGrid.Views.Grid.GridView, cursorPosition As Point)
        ' Converts the grid-relative point into a hit description, so double-clicks on headers or
        ' empty space are ignored.
        Dim hi As ViewInfo.GridHitInfo = gridView.CalcHitInfo(cursorPosition)
        If hi.InRow OrElse hi.InRowCell Then

            Dim rowHandle As Integer = hi.RowHandle
            ' TryCast yields Nothing for rows that are not adjustment types, which the following
            ' check skips.
            Dim adjustmentTypeToEdit As ReceiptAdjustmentType _
                = TryCast(GridViewAdjustmentTypes.GetRow(rowHandle), ReceiptAdjustmentType)

            If Not adjustmentTypeToEdit Is Nothing Then
                _EditRecord(adjustmentTypeToEdit)
            End If

        End If
    End Sub

    ''' <summary>
    ''' The bound List is later read back and replaced by the add path, so it must stay a List(Of
    ''' ReceiptAdjustmentType).
    ''' </summary>
    Private Sub _LoadGrid()

        Dim adjustmentTypes As List(Of ReceiptAdjustmentType) _
            = _receiptService.GetReceiptAdjustmentTypes(New ReceiptAdjustmentTypeCriteria())

        GridControlAdjustmentTypes.DataSource = adjustmentTypes

        ' Sizes columns to their contents after binding.
        GridViewAdjustmentTypes.BestFitColumns()

    End Sub

    ''' <summary>
    ''' Pushes the possibly edited object's values into the row's cells, looking each column up by
    ''' field name.
    ''' </summary>
    Private Sub _UpdateGridRowFromAdjustmentType(ByVal adjustmentType As ReceiptAdjustmentType, _
                                                 ByVal rowHandleToUpdate As Integer)
        GridViewAdjustmentTypes.SetRowCellValue(rowHandleToUpdate, _
                                                GridViewAdjustmentTypes.Columns("Name"), _
                                                adjustmentType.Name)

        GridViewAdjustmentTypes.SetRowCellValue(rowHandleToUpdate, _
                                                GridViewAdjustmentTypes.Columns("Description"), _
                                                adjustmentType.Description)

        ' IsNegative is nullable and .Value is read directly, so it must hold a value when this
        ' runs.
        GridViewAdjustmentTypes.SetRowCellValue(rowHandleToUpdate, _
                                                GridViewAdjustmentTypes.Columns("IsNegative"), _
                                                adjustmentType.IsNegative.Value)

        GridViewAdjustmentTypes.SetRowCellValue(rowHandleToUpdate, _
                                                GridViewAdjustmentTypes.Columns("IsNegativeText"), _
                                                adjustmentType.IsNegativeText)

        GridViewAdjustmentTypes.SetRowCellValue(rowHandleToUpdate, _
                                                GridViewAdjustmentTypes.Columns("AffectsCash"), _
                                                adjustmentType.AffectsCash)

        GridViewAdjustmentTypes.SetRowCellValue(rowHandleToUpdate, _
                                                GridViewAdjustmentTypes.Columns("AffectsCashText"), _
                                                adjustmentType.AffectsCashText)

        GridViewAdjustmentTypes.SetRowCellValue(rowHandleToUpdate, _
                                                GridViewAdjustmentTypes.Columns("RevenueAccountID"), _
                                                adjustmentType.RevenueAccountID)

        GridViewAdjustmentTypes.SetRowCellValue(rowHandleToUpdate, _
                                                GridViewAdjustmentTypes.Columns("RevenueAccountName"), _
                                                adjustmentType.RevenueAccountName)

        GridViewAdjustmentTypes.SetRowCellValue(rowHandleToUpdate, _
                                                GridViewAdjustmentTypes.Columns("PaymentTypeID"), _
                                                adjustmentType.PaymentTypeID)

        GridViewAdjustmentTypes.SetRowCellValue(rowHandleToUpdate, _
                                                GridViewAdjustmentTypes.Columns("PaymentTypeName"), _
                                                adjustmentType.PaymentTypeName)
    End Sub

    Private Sub GridViewAdjustmentTypes_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewAdjustmentTypes.DoubleClick
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ' DoubleClick carries no position, so the screen mouse position is converted to grid
        ' client coordinates for the hit test.
        Dim pt As Point = GridViewAdjustmentTypes.GridControl.PointToClient(MousePosition)
        _HandleRowDoubleClick(view, pt)
    End Sub

    Private Sub RepositoryItemButtonEditControls_ButtonPressed(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RepositoryItemButtonEditControls.ButtonPressed

        ' Acts on the focused row, not on a row taken from the event.
        Dim rowHandle As Integer = GridViewAdjustmentTypes.FocusedRowHandle
        Dim adjustmentType As ReceiptAdjustmentType = TryCast(GridViewAdjustmentTypes.GetRow(rowHandle), ReceiptAdjustmentType)

        ' Tag 3 deletes and tag 2 edits; buttons with any other tag do nothing.
        If CInt(e.Button.Tag) = 3 Then

            Dim msg As String = String.Format("Are you sure you want to delete the {0} adjustment type?", adjustmentType.Name)
            Dim result As DialogResult = MessageBox.Show(Me, msg, "Delete Adjustment Type", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

            If result = DialogResult.OK Then

                Dim service As New ReceiptService(modMain.SqlConnectionString)
                service.DeleteReceiptAdjustmentType(adjustmentType.ReceiptAdjustmentTypeID)
                ' Runs only after the service call returns, so if the delete throws, the row stays
                ' visible.
                GridViewAdjustmentTypes.DeleteRow(rowHandle)

            End If

        ElseIf CInt(e.Button.Tag) = 2 Then

            _EditRecord(adjustmentType)
            ' Refreshes the cells from the same object the dialog just edited.
            _UpdateGridRowFromAdjustmentType(adjustmentType, rowHandle)

        End If
    End Sub

    Private Sub ButtonAddAdjustmentTypeTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddAdjustmentTypeTop.Click

        Dim newAdjustmentType As New ReceiptAdjustmentType

        ' True puts the dialog in add mode; it fills newAdjustmentType in place, so the same
        ' instance is added below.
        Using form As New EditAdjustmentType(True, newAdjustmentType)

            Dim dialogResult As DialogResult = form.ShowDialog(Me)
            If dialogResult = DialogResult.OK Then
                ' The cast holds because both _LoadGrid and this method bind a List.
                Dim adjustmentTypes As List(Of ReceiptAdjustmentType) = CType(GridViewAdjustmentTypes.DataSource, List(Of ReceiptAdjustmentType))
                adjustmentTypes.Add(newAdjustmentType)
                ' Rebinds a new list sorted by Name. For example, adding "Bank fee" to [Refund,
                ' Write-off] shows [Bank fee, Refund, Write-off].
                GridControlAdjustmentTypes.DataSource = adjustmentTypes.OrderBy(Function(item) item.Name).ToList

                ' Set focus to the created record
                Dim rowHandle As Integer = _FindRowHandleByRowObject(newAdjustmentType)
                ' The new object is located after the rebind, because sorting moves it away from
                ' the end.
                GridViewAdjustmentTypes.FocusedRowHandle = rowHandle
            End If

        End Using

    End Sub

    ''' <summary>
    ''' Scans data rows 0 to DataRowCount - 1 in order, comparing each with the type's Equals, and
    ''' uses the loop index as the row handle.
    ''' </summary>
    Private Function _FindRowHandleByRowObject(ByVal row As ReceiptAdjustmentType) As Integer
        If Not row Is Nothing Then
            For rowIndex As Integer = 0 To GridViewAdjustmentTypes.DataRowCount - 1
                If row.Equals(GridViewAdjustmentTypes.GetRow(rowIndex)) Then
                    Return rowIndex
                End If
            Next
        End If
        ' Returned for a Nothing argument or no match, a value no data row handle has.
        Return System.Int32.MinValue
    End Function

    Private Sub GridControlAdjustmentTypes_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles GridControlAdjustmentTypes.ProcessGridKey
        ' Tab moves to the next row instead of the next control.
        If e.KeyCode = System.Windows.Forms.Keys.Tab Then
            Dim view = TryCast(GridControlAdjustmentTypes.FocusedView, ColumnView)
            If view IsNot Nothing Then
                ' Wraps from the last row to the first. With 5 rows, focus on row 4 goes to 0;
                ' otherwise it advances by one.
                If view.FocusedRowHandle = GridViewAdjustmentTypes.RowCount - 1 Then
                    view.FocusedRowHandle = 0
                Else
                    view.FocusedRowHandle += 1
                End If
                ' Marks the key handled so the grid does not also run its default Tab behaviour.
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub GridViewAdjustmentTypes_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles GridViewAdjustmentTypes.PopupMenuShowing
        ' Trims the grid's default context menu through the shared helper.
        XtraGridHelper.HideNonUsedContextMenuItems(e)
    End Sub

End Class
End Namespace
