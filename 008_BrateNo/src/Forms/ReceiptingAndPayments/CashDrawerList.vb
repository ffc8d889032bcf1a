' Lists cash drawers in a DevExpress grid, backed by a ReceiptService that uses the module
' connection string, and lets the user add, edit, deactivate or delete them. The grid's data
' source is a List of POCO.CashDrawer, and the include-inactive checkbox replaces it with a fresh
' list from the service. Adding a drawer appends to that list and rebinds it sorted by name.
' Editing and deleting patch single rows through the grid view instead of reloading. After an edit
' dialog closes, the row's cells are refreshed from the same object that was handed to the dialog,
' and the row is dropped if the drawer is now inactive while inactive drawers are hidden.
Imports System.Linq
Imports System.Windows.Forms
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports BrateNo.Classes.Core
Imports BrateNo.Common
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Core
Imports BrateNo.Forms.MiscellaneousDialogs
Imports BrateNo.Services

Namespace BrateNo.Forms.ReceiptingAndPayments
Public Class CashDrawerList
    ''' <summary>
    ''' Created once in the constructor and shared by loading, deleting and deactivation saves.
    ''' </summary>
    Private ReadOnly _receiptService As ReceiptService

    Public Sub New()
        InitializeComponent()
        _receiptService = New ReceiptService(modMain.SqlConnectionString)
        ' Runs after InitializeComponent because _LoadGrid reads CheckBoxIncludeInactive and binds
        ' GridControlCashDrawers.
        _LoadGrid()
    End Sub

    ''' <summary>
    ''' Opens the modal edit dialog for an existing drawer, passing False where the add handler
    ''' passes True. The dialog result is not checked, so callers refresh the row from the object
    ''' whether the user saved or cancelled.
    ''' </summary>
    Private Sub _EditRecord(ByVal selectedCashDrawer As POCO.CashDrawer)
        Using editCashDrawer As New EditCashDrawer(False, selectedCashDrawer)
            editCashDrawer.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' If there is no match in the existing rows to the passed in row, then Int32.Min is returned
    ''' </summary>
    ''' <param name="row"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function _FindRowHandleByRowObject(ByVal row As POCO.CashDrawer) As Integer
        If (row Is Nothing) Then
            Return Int32.MinValue
        End If

        ' Scans data rows 0 to DataRowCount - 1 and compares each with Equals, so group rows are
        ' never matched. The first equal row wins.
        For index As Integer = 0 To (GridViewCashDrawers.DataRowCount - 1)
            If (row.Equals(GridViewCashDrawers.GetRow(index))) Then
                Return index
            End If
        Next

        Return Int32.MinValue
    End Function

    ''' <summary>
    ''' Matches menu items by their localized caption text rather than by identifier, so the result
    ''' depends on the active GridLocalizer. Nothing is returned when no caption matches.
    ''' </summary>
    Private Function _GetItemByStringId(ByVal popupMenu As DXPopupMenu, ByVal id As GridStringId) As DXMenuItem
        For Each item As DXMenuItem In CType(popupMenu, DXSubMenuItem).Items
            If (item.Caption = GridLocalizer.Active.GetLocalizedString(id)) Then
                Return item
            End If
        Next
        Return Nothing
    End Function

    Private Sub _HandleDelete(ByVal rowHandle As Integer, ByVal selectedItem As POCO.CashDrawer)
        ' Confirm that the user wants to permanently delete the Cash Drawer first
        If (MessageBox.Show("Are you sure you want to permanently delete this Cash Drawer?", "Delete Cash Drawer", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes) Then
            ' Try to delete the Cash Drawer. We will probably not be able to if there are receipts associated with
            ' the Cash Drawer. In this case, we will want to allow the user to make the Cash Drawer inactive.
            Dim result As DeleteModelThatCanBeMadeInactiveResult = _receiptService.DeleteCashDrawer(selectedItem.CashDrawerId)
            ' Any validation item means the delete did not happen. CanDisable then decides between
            ' offering deactivation and showing the errors.
            If (result.ValidationItems.Any()) Then
                ' The delete failed because there was a validation error
                If (result.CanDisable) Then
                    ' Let the user know they can make it inactive
                    If (MessageBox.Show("This cash drawer is associated with one or more receipts and cannot be deleted. Would you like to make it inactive?", "Deactivate Cash Drawer",
                                        MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation,
                                        MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes) Then

                        ' The drawer object is changed before the save, so the grid's bound item
                        ' and the saved record agree.
                        selectedItem.IsActive = False
                        _receiptService.SaveCashDrawer(selectedItem, False)
                        GridViewCashDrawers.SetRowCellValue(rowHandle,
                                                                  GridViewCashDrawers.Columns("IsActive"),
                                                                  False)
                        ' The row leaves the grid only when inactive drawers are hidden. Otherwise
                        ' it stays, with IsActive shown as False.
                        If (CheckBoxIncludeInactive.Checked = False) Then
                            GridViewCashDrawers.DeleteRow(rowHandle)
                        End If
                    End If
                Else
                    ' We can't make it inactive, show the user what the problem is in a different dialog
                    Dim dialog As New DisplayValidationResultsForm(result.ValidationItems)
                    ' Shows the validation items modally when deactivation is not an option. The
                    ' grid is left unchanged.
                    dialog.ShowDialog(Me)
                End If
            Else
                ' The delete worked. Remove the row from the grid
                GridViewCashDrawers.DeleteRow(rowHandle)
            End If
        End If
    End Sub

    Private Sub _HandleRowDoubleClick(ByVal gridView As DevExpress.XtraGrid.Views.Grid.GridView, ByVal cursorPosition As Point)
        Dim hitInfo As GridHitInfo = gridView.CalcHitInfo(cursorPosition)
        ' Only hits on a data row or one of its cells open the editor. Double-clicks on headers or
        ' empty space are ignored.
        If (hitInfo.InRow OrElse hitInfo.InRowCell) Then
            ' Get the associated data for the row and show the Edit record dialog
            Dim rowHandle As Integer = hitInfo.RowHandle
            Dim row As POCO.CashDrawer = TryCast(GridViewCashDrawers.GetRow(rowHandle), POCO.CashDrawer)
            If (row IsNot Nothing) Then
                _EditRecord(row)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Drawers flagged as initial entries are always excluded, and inactive ones follow the
    ''' checkbox. Replacing DataSource discards any rows added or removed locally since the last
    ''' load.
    ''' </summary>
    Private Sub _LoadGrid()
        Dim criteria As New CashDrawerCriteria
        criteria.IncludeInitialEntry = False
        criteria.IncludeInactive = CheckBoxIncludeInactive.Checked
        Dim rows As List(Of POCO.CashDrawer) = _receiptService.GetCashDrawers(criteria)
        GridControlCashDrawers.DataSource = rows
        GridViewCashDrawers.BestFitColumns()
    End Sub

    ''' <summary>
    ''' The adjustmentType parameter holds the edited CashDrawer. The IsActive, Name and Workstation
    ''' cells are located by column field name, and only these three are copied back.
    ''' </summary>
    Private Sub _UpdateGridRowFromCashDrawer(ByVal adjustmentType As POCO.CashDrawer, ByVal rowHandleToUpdate As Integer)
        GridViewCashDrawers.SetRowCellValue(rowHandleToUpdate,
                                            GridViewCashDrawers.Columns("IsActive"),
                                            adjustmentType.IsActive)
        GridViewCashDrawers.SetRowCellValue(rowHandleToUpdate,
                                            GridViewCashDrawers.Columns("Name"),
                                            adjustmentType.Name)
        GridViewCashDrawers.SetRowCellValue(rowHandleToUpdate,
                                            GridViewCashDrawers.Columns("Workstation"),
                                            adjustmentType.Workstation)

        ' Mirrors the deactivation path in _HandleDelete, where a now-inactive drawer disappears
        ' only while the checkbox is unchecked.
        If (adjustmentType.IsActive = False AndAlso CheckBoxIncludeInactive.Checked = False) Then
            GridViewCashDrawers.DeleteRow(rowHandleToUpdate)
        End If
    End Sub


    Private Sub ButtonAddCashDrawer_Click(sender As Object, e As EventArgs) Handles ButtonAddCashDrawer.Click
        ' A new drawer starts active, so it is visible whatever the checkbox state.
        Dim newType As POCO.CashDrawer = New POCO.CashDrawer With {
            .IsActive = True
        }
        Dim dialog As New EditCashDrawer(True, newType)

        Dim result As DialogResult = dialog.ShowDialog(Me)

        ' The drawer is added to the grid only on OK. Sorting by name produces a new list, which
        ' shifts row positions, so the new row's handle has to be searched for afterwards.
        If (result = DialogResult.OK) Then
            Dim dataSource As List(Of POCO.CashDrawer) = CType(GridViewCashDrawers.DataSource, List(Of POCO.CashDrawer))
            dataSource.Add(newType)
            GridControlCashDrawers.DataSource = dataSource.OrderBy(Function(item) item.Name).ToList()

            ' If the object is not found, Int32.MinValue is assigned as the focused handle.
            Dim newRowHandle As Integer = _FindRowHandleByRowObject(newType)
            GridViewCashDrawers.FocusedRowHandle = newRowHandle
        End If
    End Sub

    Private Sub CheckBoxIncludeInactive_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxIncludeInactive.CheckedChanged
        _LoadGrid()
    End Sub

    Private Sub GridControlAdjustmentTypes_ProcessGridKey(ByVal sender As Object, ByVal e As KeyEventArgs) Handles GridControlCashDrawers.ProcessGridKey
        ' Tab moves focus to the next row instead of leaving the grid, wrapping from the last row
        ' to the first. For example, with 5 rows, Tab on handle 4 focuses handle 0.
        If (e.KeyCode = System.Windows.Forms.Keys.Tab) Then
            ' whether the Tab key was pressed now is determined
            Dim view As ColumnView = TryCast(GridControlCashDrawers.FocusedView, ColumnView)
            If (view IsNot Nothing) Then
                If (view.FocusedRowHandle = GridViewCashDrawers.RowCount - 1) Then
                    view.FocusedRowHandle = 0
                Else
                    view.FocusedRowHandle += 1
                End If
                ' Marks the key as consumed so the grid does not also apply its default Tab
                ' behaviour.
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub GridViewCashDrawers_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles GridViewCashDrawers.DoubleClick
        ' Gets the associated record
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ' Control.MousePosition is in screen coordinates and is converted to grid client
        ' coordinates for CalcHitInfo. The row is captured before the edit dialog opens so that it
        ' can be refreshed afterwards.
        Dim cursorPosition As Point = GridViewCashDrawers.GridControl.PointToClient(Control.MousePosition)
        Dim hitInfo As GridHitInfo = view.CalcHitInfo(cursorPosition)
        Dim rowHandle As Integer = hitInfo.RowHandle
        Dim row As POCO.CashDrawer = TryCast(GridViewCashDrawers.GetRow(rowHandle), POCO.CashDrawer)

        _HandleRowDoubleClick(view, cursorPosition)

        ' Runs after the edit dialog closes and copies the same object's current values back into
        ' the row at that handle.
        If (row IsNot Nothing) Then
            _UpdateGridRowFromCashDrawer(row, hitInfo.RowHandle)
        End If
    End Sub

    Private Sub GridViewAdjustmentTypes_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles GridViewCashDrawers.PopupMenuShowing
        ' Context menu pruning is delegated entirely to XtraGridHelper.
        XtraGridHelper.HideNonUsedContextMenuItems(e)
    End Sub

    Private Sub RepositoryItemButtonEditControls_ButtonPressed(sender As Object, e As ButtonPressedEventArgs) Handles RepositoryItemButtonEditControls.ButtonPressed
        Dim rowHandle As Integer = GridViewCashDrawers.FocusedRowHandle
        Dim selectedItem As POCO.CashDrawer = TryCast(GridViewCashDrawers.GetRow(rowHandle), POCO.CashDrawer)
        ' Button Tag values select the action: 3 deletes and 2 edits. Any other tag does nothing,
        ' and each Tag must convert to an Integer.
        If (CInt(e.Button.Tag) = 3) Then
            ' Delete requested
            _HandleDelete(rowHandle, selectedItem)
        ElseIf (CInt(e.Button.Tag) = 2) Then
            ' Edit requested
            _EditRecord(selectedItem)
            ' Refreshes the focused row from the object after the dialog closes, even if the user
            ' cancelled.
            _UpdateGridRowFromCashDrawer(selectedItem, rowHandle)
        End If
    End Sub
End Class
End Namespace
