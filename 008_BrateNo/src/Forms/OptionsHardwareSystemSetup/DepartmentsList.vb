' Shows the department list in a grid, fetches it on a background worker that the constructor
' starts, and lets the user add, edit and delete departments. Adding and editing both go through
' the EditDepartment dialog. After an edit, the changed values are copied into the existing grid
' row instead of reloading the whole list. A delete goes through the service and removes the row
' only if the service returns no validation items. The grid's data source, a list of
' DepartmentListItem, is the shared state, and the other methods find entries in it by row handle.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports BrateNo.Classes.Core
Imports BrateNo.Forms.MiscellaneousDialogs
Imports BrateNo.Common.POCO
Imports BrateNo.Services

Namespace BrateNo.Forms.OptionsHardwareSystemSetup
Public Class DepartmentsList
    ''' <summary>
    ''' Serves both the initial load on the worker thread and deletes on the UI thread.
    ''' </summary>
    Private ReadOnly _departmentService As DepartmentService

    Private ReadOnly _formLoadingBackgroundWorker As BackgroundWorker

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _departmentService = New DepartmentService(SqlConnectionString)
        _formLoadingBackgroundWorker = New BackgroundWorker

        ' Both handlers are attached before RunWorkerAsync so that the worker cannot finish before
        ' its completed handler is in place.
        AddHandler _formLoadingBackgroundWorker.DoWork, AddressOf _FormLoadingBackgroundWorker_DoWork
        AddHandler _formLoadingBackgroundWorker.RunWorkerCompleted, AddressOf _FormLoadingBackgroundWorker_RunWorkerCompleted

        ' The load starts as the form is constructed, so the grid can be shown empty until the
        ' completed handler fills it.
        _formLoadingBackgroundWorker.RunWorkerAsync()
    End Sub

    Private Sub _FormLoadingBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' On failure only the message is shown, and the grid stays without a data source.
        ' ButtonAdd_Click handles that by creating a new list.
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, "Departments", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' TryCast leaves the grid untouched if the result is Nothing or not a List(Of
            ' DepartmentListItem).
            Dim candidate = TryCast(e.Result, List(Of DepartmentListItem))
            If candidate IsNot Nothing Then
                GridControlDepartments.DataSource = candidate
                GridViewDepartments.BestFitColumns()
            End If
        End If

        ' The handlers are detached after the first completion, so this worker only ever runs one
        ' load.
        RemoveHandler _formLoadingBackgroundWorker.DoWork, AddressOf _FormLoadingBackgroundWorker_DoWork
        RemoveHandler _formLoadingBackgroundWorker.RunWorkerCompleted, AddressOf _FormLoadingBackgroundWorker_RunWorkerCompleted
    End Sub

    Private Sub _FormLoadingBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            ' Runs on the worker thread, so it returns the list through e.Result instead of
            ' binding the grid here.
            Dim departments = _departmentService.GetDepartmentsList()
            e.Result = departments
        Catch ex As Exception
            ' Rethrowing passes the exception to the completed handler through e.Error, which
            ' reports it and detaches both handlers.
            Throw
        End Try
    End Sub

#Region "Private Methods"

    Private Sub _EditRecord(departmentId As Integer, rowHandle As Integer)
        ' False and the id open the dialog on an existing department. The row is changed only when
        ' the dialog returns OK.
        Using frm As New EditDepartment(False, departmentId)
            Dim result As DialogResult = frm.ShowDialog(Me)
            If result = DialogResult.OK Then
                ' Update the grid contents
                _UpdateGridRowFromDepartment(frm.Model, rowHandle)
            End If
        End Using
    End Sub

    Private Sub _HandleDelete(rowHandle As Integer, selectedItem As DepartmentListItem)
        ' The user must confirm with Yes before anything is sent to storage.
        Dim message = String.Format("Are you sure you want to permanently delete the {0} department?", selectedItem.Name)
        Dim result = MessageBox.Show(message, "Delete Department", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If result = DialogResult.Yes Then
            ' Delete the record from storage.
            Dim validationItems = _departmentService.DeleteDepartmentAlongWithOptions(selectedItem.DepartmentId)
            ' Any validation item means the delete did not go through. The items are shown and the
            ' row stays in the grid.
            If validationItems.Any() Then
                Using errorDialog As New DisplayValidationResultsForm(validationItems)
                    errorDialog.ShowDialog(Me)
                End Using
            Else
                ' Remove the row from the target view/collection.
                GridViewDepartments.DeleteRow(rowHandle)
            End If
        End If
    End Sub

    Private Sub _HandleRowDoubleClick(gridView As DevExpress.XtraGrid.Views.Grid.GridView, cursorPosition As Point)
        ' CalcHitInfo expects grid-control client coordinates, and GridViewDepartments_DoubleClick
        ' converts to them before calling here.
        Dim hitInfo As GridHitInfo = gridView.CalcHitInfo(cursorPosition)
        ' Only a double click on a row or a row cell opens the editor. Clicks on headers or on
        ' empty space are ignored.
        If hitInfo.InRow OrElse hitInfo.InRowCell Then
            Dim rowHandle As Integer = hitInfo.RowHandle
            Dim selected = TryCast(GridViewDepartments.GetRow(rowHandle), DepartmentListItem)
            If selected IsNot Nothing Then
                _EditRecord(selected.DepartmentId, rowHandle)
            End If
        End If
    End Sub

    ''' <summary>
    '''   Updates the values for the specific row handle in the <see cref="GridViewDepartments" /> grid control.
    ''' </summary>
    ''' <param name="department">The department instance holding the most current values.</param>
    ''' <param name="rowHandleToUpdate">
    '''   The specific row index in the <see cref="GridViewDepartments" /> grid control to update.
    ''' </param>
    Private Sub _UpdateGridRowFromDepartment(department As Common.POCO.Department, rowHandleToUpdate As Integer)
        ' Rather than refreshing the entire grid, this approach takes a more efficient path -- to only update the row values which have changed during the edit.
        GridViewDepartments.SetRowCellValue(rowHandleToUpdate, GridViewDepartments.Columns("Name"), department.Name)
        ' Each column name must match a DepartmentListItem property. Some names differ from the
        ' Department model, for example Format takes AutoDocumentNumberingFormat and UseAutoNumber
        ' takes UseAutoNumbering.
        GridViewDepartments.SetRowCellValue(rowHandleToUpdate, GridViewDepartments.Columns("Code"), department.Code)
        GridViewDepartments.SetRowCellValue(rowHandleToUpdate, GridViewDepartments.Columns("ExportToDALDADEX"), department.ExportToDALDADEX)
        GridViewDepartments.SetRowCellValue(rowHandleToUpdate, GridViewDepartments.Columns("ExportToiDoc"), department.ExportToiDoc)
        GridViewDepartments.SetRowCellValue(rowHandleToUpdate, GridViewDepartments.Columns("Format"), department.AutoDocumentNumberingFormat)
        GridViewDepartments.SetRowCellValue(rowHandleToUpdate, GridViewDepartments.Columns("NextIncremental"), department.NextIncremental)
        GridViewDepartments.SetRowCellValue(rowHandleToUpdate, GridViewDepartments.Columns("UseAutoNumber"), department.UseAutoNumbering)
        GridViewDepartments.SetRowCellValue(rowHandleToUpdate, GridViewDepartments.Columns("UseAutoNumberForDirectIndexing"), department.UseAutoNumberingForDirectIndexing)
        GridViewDepartments.SetRowCellValue(rowHandleToUpdate, GridViewDepartments.Columns("ResetIncrementalAtStartOfYear"), department.ResetIncrementalAtStartOfYear)
    End Sub

#End Region

    Private Sub GridViewDepartments_DoubleClick(sender As Object, e As EventArgs) Handles GridViewDepartments.DoubleClick
        Dim view = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ' Control.MousePosition is in screen coordinates, so it is converted to the grid control's
        ' client space before the hit test.
        Dim pt As Point = GridViewDepartments.GridControl.PointToClient(Control.MousePosition)
        _HandleRowDoubleClick(view, pt)
    End Sub

    Private Sub RepositoryItemButtonEditControls_ButtonPressed(sender As Object, e As ButtonPressedEventArgs) Handles RepositoryItemButtonEditControls.ButtonPressed
        Dim rowHandle As Integer = GridViewDepartments.FocusedRowHandle
        Dim selected = TryCast(GridViewDepartments.GetRow(rowHandle), DepartmentListItem)
        ' The button Tag picks the action: 3 deletes and 2 edits. Any other tag does nothing. Both
        ' actions use the focused row.
        If CInt(e.Button.Tag) = 3 Then
            _HandleDelete(rowHandle, selected)
        ElseIf CInt(e.Button.Tag) = 2 Then
            _EditRecord(selected.DepartmentId, rowHandle)
        End If
    End Sub

    Private Sub ButtonAdd_Click(sender As Object, e As EventArgs) Handles ButtonAdd.Click
        Dim dept As New DepartmentListItem
        ' True and 0 open the dialog in add mode, so no existing department is loaded.
        Using frm As New EditDepartment(True, 0)
            Dim result As DialogResult = frm.ShowDialog(Me)
            If result = DialogResult.OK Then
                ' The data source is Nothing if the initial load failed or has not finished yet,
                ' so a new list is started.
                Dim departmentsVar As List(Of DepartmentListItem) = CType(GridViewDepartments.DataSource, List(Of DepartmentListItem))
                If departmentsVar Is Nothing Then
                    departmentsVar = New List(Of DepartmentListItem)
                End If
                dept.DepartmentId = frm.Model.DepartmentId
                dept.Code = frm.Model.Code
                dept.ExportToDALDADEX = frm.Model.ExportToDALDADEX
                dept.ExportToiDoc = frm.Model.ExportToiDoc
                dept.Format = frm.Model.AutoDocumentNumberingFormat
                dept.Name = frm.Model.Name
                dept.NextIncremental = frm.Model.NextIncremental
                dept.UseAutoNumber = frm.Model.UseAutoNumbering
                dept.UseAutoNumberForDirectIndexing = frm.Model.UseAutoNumberingForDirectIndexing
                dept.ResetIncrementalAtStartOfYear = frm.Model.ResetIncrementalAtStartOfYear
                departmentsVar.Add(dept)
                ' The list is re-sorted by name and bound again as a new list, so the added item
                ' appears in name order. For example, with Accounts and Sales already listed,
                ' adding Legal places it at index 1.
                Me.GridControlDepartments.DataSource = (From item In departmentsVar
                                                        Order By item.Name
                                                        Select item).ToList()

                ' The new item's position is only known after the re-sort, so it is looked up by
                ' object before the grid focuses it.
                Dim rowHandle = _FindRowHandleByRowObject(dept)
                GridViewDepartments.FocusedRowHandle = rowHandle
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Compares each data row with Equals, checking rows 0 to DataRowCount - 1 in order. It returns
    ''' Int32.MinValue when the argument is Nothing or no row matches.
    ''' </summary>
    Private Function _FindRowHandleByRowObject(row As DepartmentListItem) As Integer
        If row IsNot Nothing Then
            For index As Integer = 0 To GridViewDepartments.DataRowCount - 1
                If row.Equals(GridViewDepartments.GetRow(index)) Then
                    Return index
                End If
            Next
        End If
        Return Int32.MinValue
    End Function

    Private Sub GridControlDepartments_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles GridControlDepartments.ProcessGridKey
        ' Tab moves focus down one row and wraps from the last row to the first. For example, with
        ' 5 rows, focus moves from 4 to 0. Setting Handled stops the grid's own Tab handling.
        If e.KeyCode = Keys.Tab Then
            Dim grid As ColumnView = TryCast(GridControlDepartments.FocusedView, ColumnView)
            If grid IsNot Nothing Then
                If grid.FocusedRowHandle = GridViewDepartments.RowCount - 1 Then
                    grid.FocusedRowHandle = 0
                Else
                    grid.FocusedRowHandle += 1
                End If
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub GridViewDepartments_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles GridViewDepartments.PopupMenuShowing
        ' The shared helper trims the grid's context menu before it is shown.
        Call XtraGridHelper.HideNonUsedContextMenuItems(e)
    End Sub

End Class
End Namespace
