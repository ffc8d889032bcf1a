' Lists the custom field groups in a DevExpress grid and lets the user add, edit and delete them.
' The constructor creates the service and loads the grid. Edits open EditExtendedFieldGroupForm
' modally and then copy the object's values back into its grid row. Deletion is offered only for
' groups with no associated instruments, and only after a confirmation that defaults to No. A new
' group is added to the bound list, the list is re-sorted by GroupName and rebound, and the new
' row gets focus.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports BrateNo.Classes.Core

Namespace BrateNo.Forms.Documents
Public Class ExtendedFieldGroupList
    ''' <summary>
    ''' Created once in the constructor and used both to load the list and to delete groups.
    ''' </summary>
    Private ReadOnly _customFieldsService As Services.CustomFieldsService

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _customFieldsService = New Services.CustomFieldsService(SqlConnectionString)
        ' Must come after the service is created, because _LoadGrid reads from it.
        _LoadGrid()

    End Sub

    ''' <summary>
    ''' Passes False where ButtonAdd_Click passes True. The dialog result is ignored, so callers
    ''' refresh the row however the dialog closed.
    ''' </summary>
    Private Sub _EditRecord(selectedFieldGroup As BrateNo.Common.POCO.CustomFieldGroup)
        Using childForm As New EditExtendedFieldGroupForm(False, selectedFieldGroup)
            childForm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub _HandleRowDoubleClick(gridView As DevExpress.XtraGrid.Views.Grid.GridView, cursorPosition As Point)
        Dim p = gridView.CalcHitInfo(cursorPosition)
        ' Only hits on a row or a cell open the editor. Double-clicks on headers or empty space do
        ' nothing.
        If p.InRow OrElse p.InRowCell Then
            Dim rowHandle = p.RowHandle
            Dim bookType = TryCast(GridViewFieldGroups.GetRow(rowHandle), BrateNo.Common.POCO.CustomFieldGroup)
            If bookType IsNot Nothing Then
                _EditRecord(bookType)
                ' Copies the object's current values into the row so the grid matches without a
                ' full reload.
                _UpdateGridRowFromModel(bookType, rowHandle)
            End If
        End If
    End Sub

    Private Sub _LoadGrid()
        Dim fieldGroups = _customFieldsService.GetCustomFieldsGroupList()
        GridControFieldGroups.DataSource = fieldGroups

        ' Sizes the columns to fit the loaded data.
        GridViewFieldGroups.BestFitColumns()
    End Sub

    Private Sub _UpdateGridRowFromModel(bookType As BrateNo.Common.POCO.CustomFieldGroup, rowHandleToUpdate As Integer)
        ' Columns are found by field name, and each value is written from the model into its cell.
        GridViewFieldGroups.SetRowCellValue(rowHandleToUpdate, GridViewFieldGroups.Columns("GroupName"), bookType.GroupName)
        GridViewFieldGroups.SetRowCellValue(rowHandleToUpdate, GridViewFieldGroups.Columns("TabName"), bookType.TabName)
        GridViewFieldGroups.SetRowCellValue(rowHandleToUpdate, GridViewFieldGroups.Columns("FieldGroupId"), bookType.FieldGroupId)
    End Sub

    Private Sub GridViewFieldGroups_DoubleClick(sender As Object, e As EventArgs) Handles GridViewFieldGroups.DoubleClick
        Dim view = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ' DoubleClick gives no position, so the current mouse position is converted into the
        ' grid's client coordinates for hit testing.
        Dim pt = GridViewFieldGroups.GridControl.PointToClient(Control.MousePosition)
        _HandleRowDoubleClick(view, pt)
    End Sub

    Private Sub RepositoryItemButtonEditControls_ButtonPressed(sender As Object, e As ButtonPressedEventArgs) Handles RepositoryItemButtonEditControls.ButtonPressed
        Dim rowHandle As Integer = GridViewFieldGroups.FocusedRowHandle
        Dim fieldGroup As BrateNo.Common.POCO.CustomFieldGroup = TryCast(GridViewFieldGroups.GetRow(rowHandle), BrateNo.Common.POCO.CustomFieldGroup)

        ' The button's Tag picks the action: 3 deletes, 2 edits, and any other tag does nothing.
        If CInt(e.Button.Tag) = 3 Then
            Dim message As String = $"Are you sure you want to permantently delete the {fieldGroup.GroupName} Extended Field Set?"
            Dim result As DialogResult

            ' For a group with instruments, only an OK box is shown. The result is then never Yes,
            ' so nothing is deleted.
            If fieldGroup.AssociatedInstruments.Any() Then
                result = MessageBox.Show("This Extended Field Set is associated with one or more instruments and cannot be deleted.", "Delete Extended Field Set",
                                     MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' Button2 makes No the default, so pressing Enter does not delete.
                result = MessageBox.Show(message, "Delete Extended Field Set", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                         MessageBoxDefaultButton.Button2)
            End If

            If result = DialogResult.Yes Then
                ' The group is removed from the store first, then its row is removed from the
                ' grid.
                _customFieldsService.DeleteCustomFieldGroup(fieldGroup)
                GridViewFieldGroups.DeleteRow(rowHandle)
            End If

        ElseIf CInt(e.Button.Tag) = 2 Then
            _EditRecord(fieldGroup)
            _UpdateGridRowFromModel(fieldGroup, rowHandle)
        End If
    End Sub

    Private Sub ButtonAdd_Click(sender As Object, e As EventArgs) Handles ButtonAdd.Click
        Dim newObj As New BrateNo.Common.POCO.CustomFieldGroup()
        Using childForm As New EditExtendedFieldGroupForm(True, newObj)
            If childForm.ShowDialog(Me) = DialogResult.OK Then
                Dim customFieldGroups = DirectCast(GridViewFieldGroups.DataSource, List(Of BrateNo.Common.POCO.CustomFieldGroup))
                customFieldGroups.Add(newObj)
                ' Rebinding to a newly sorted list changes the row order, so the new object's
                ' handle has to be looked up again.
                GridControFieldGroups.DataSource = (From item In customFieldGroups
                                                    Order By item.GroupName).ToList()
                Dim newRowHandle = _FindRowHandleByRowObject(newObj)
                GridViewFieldGroups.FocusedRowHandle = newRowHandle
            End If
        End Using
    End Sub

    Private Function _FindRowHandleByRowObject(row As BrateNo.Common.POCO.CustomFieldGroup) As Integer
        'https://www.devexpress.com/Support/Center/Question/Details/B2711/how-to-get-the-row-handle-by-the-row-object-or-the-row-object-by-the-row-handle?p=1
        Dim nullHandle As Int32 = DevExpress.XtraGrid.GridControl.InvalidRowHandle
        If row Is Nothing Then
            Return nullHandle
        End If

        ' Scans the data rows in order and returns the first handle whose row equals the object.
        ' If the object is Nothing or is not found, it returns InvalidRowHandle.
        For i As Integer = 0 To GridViewFieldGroups.DataRowCount - 1
            If row.Equals(GridViewFieldGroups.GetRow(i)) Then
                Return i
            End If
        Next

        Return nullHandle
    End Function

    Private Sub GridControlBookTypes_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles GridControFieldGroups.ProcessGridKey
        If e.KeyCode = Keys.Tab Then
            Dim view = TryCast(GridControFieldGroups.FocusedView, ColumnView)
            If view IsNot Nothing Then
                ' Tab moves down one row and wraps from the last row to row 0. For example, with 5
                ' rows, handle 4 goes to 0.
                If view.FocusedRowHandle = GridViewFieldGroups.RowCount - 1 Then
                    view.FocusedRowHandle = 0
                Else
                    view.FocusedRowHandle += 1
                End If
                ' Marks the key as handled so Tab does not move focus out of the grid.
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub GridViewBookTypes_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles GridViewFieldGroups.PopupMenuShowing
        ' Trims the grid's built-in context menu through the shared helper.
        XtraGridHelper.HideNonUsedContextMenuItems(e)
    End Sub
End Class
End Namespace
