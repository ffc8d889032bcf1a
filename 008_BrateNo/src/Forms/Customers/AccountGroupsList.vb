' Shows every account group from AccountService in a grid and lets the user add, edit or delete
' groups. A row is edited by double-clicking it or by the row's button editor; deleting also goes
' through that button editor. Editing opens EditAccountGroupForm on the group fetched again by Id.
' On OK, the changed fields are copied into the grid's row object and its cells rather than
' reloading the list. Adding reloads the whole grid. Deleting asks for confirmation and removes
' the row only when the service returns no validation errors.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports BrateNo.Classes.Core
Imports System.ComponentModel
Imports System.Drawing
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports BrateNo.Forms.MiscellaneousDialogs
Imports BrateNo.Services
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Entities
Imports DevExpress.XtraGrid.Views.Base
Imports BrateNo.Services.AccountService
Imports BrateNo.Common.Core

Namespace BrateNo.Forms.Customers
Partial Public Class AccountGroupsList

    ''' <summary>
    ''' Created once in the constructor and used for loading the list and for deletes.
    ''' </summary>
    Private ReadOnly _accountService As AccountService

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _accountService = New AccountService(SqlConnectionString)

        ' The grid is filled before the Add handler is attached, so the list is present before an
        ' add can trigger a reload.
        _LoadGrid()

        AddHandler ButtonAdd.Click, AddressOf AddAccountButton_Click

    End Sub

    Private Sub _LoadGrid()

        Dim allGroups As List(Of AccountGroupEntity) = _accountService.GetAllAccountGroups()

        GridControlAccountGroups.DataSource = allGroups

        ' Sizes columns to the data just bound, so it must run after DataSource is set.
        GridViewAccountGroups.BestFitColumns()

    End Sub

    Private Sub _EditRecord(selectedGroup As AccountGroupEntity, rowHandle As Integer)

        Dim service = New AccountService(SqlConnectionString)

        ' The dialog works on the group returned here, not on the grid's row object; the row only
        ' changes on OK.
        Dim account = service.GetAccountGroup(selectedGroup.Id)

        Using editAccountGroup As New EditAccountGroupForm(False, account)
            If editAccountGroup.ShowDialog(Me) = DialogResult.OK Then

                selectedGroup.Description = account.Description
                selectedGroup.ReportName = account.ReportName
                ' The fetched group's SortOrder maps to the row's Sort property.
                selectedGroup.Sort = account.SortOrder

                ' Pushes the new values into the view's cells so the grid shows them without
                ' reloading from the service.
                _UpdateGridRowFromAccount(selectedGroup, rowHandle)

            End If
        End Using

    End Sub

    ''' <summary>
    ''' Linear scan using Equals over data rows; returns Int32.MinValue when the row is Nothing or
    ''' not found.
    ''' </summary>
    Private Function _FindRowHandleByRowObject(row As AccountGroupEntity) As Integer

        If row IsNot Nothing Then

            For rowHandle As Int32 = 0 To GridViewAccountGroups.DataRowCount - 1

                If row.Equals(GridViewAccountGroups.GetRow(rowHandle)) Then

                    Return rowHandle

                End If
            Next
        End If

        Return Int32.MinValue

    End Function

    Private Sub _HandleRowDoubleClick(gridView As DevExpress.XtraGrid.Views.Grid.GridView, cursorPosition As Point)

        Dim hitInfo As GridHitInfo = gridView.CalcHitInfo(cursorPosition)

        ' Clicks on headers or empty space are ignored; only row or cell hits open the editor.
        If hitInfo.InRow OrElse hitInfo.InRowCell Then

            Dim rowHandle As Int32 = hitInfo.RowHandle

            Dim account = TryCast(GridViewAccountGroups.GetRow(rowHandle), AccountGroupEntity)

            ' A handle whose row is not an AccountGroupEntity yields Nothing and is skipped.
            If account IsNot Nothing Then

                ' edit the account group 
                _EditRecord(account, rowHandle)

            End If

        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonClose.Click

        Me.Close()

    End Sub

    Private Sub GridViewAccounts_DoubleClick(sender As Object, e As EventArgs) Handles GridViewAccountGroups.DoubleClick

        Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)

        ' MousePosition is in screen coordinates; CalcHitInfo needs the grid's client coordinates.
        Dim cursorPosition As Point = GridViewAccountGroups.GridControl.PointToClient(Control.MousePosition)

        _HandleRowDoubleClick(gridView, cursorPosition)

    End Sub

    Private Sub GridViewAccounts_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles GridViewAccountGroups.PopupMenuShowing

        XtraGridHelper.HideNonUsedContextMenuItems(e)

    End Sub

    Private Sub RepositoryItemButtonEditControls_ButtonPressed(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RepositoryItemButtonEditControls.ButtonPressed

        ' The button editor acts on whichever row currently has focus.
        Dim rowHandle As Int32 = GridViewAccountGroups.FocusedRowHandle

        Dim selectedGroup As AccountGroupEntity = TryCast(GridViewAccountGroups.GetRow(rowHandle), AccountGroupEntity)

        ' Tag 3 deletes and tag 2 edits; any other tag does nothing.
        If CInt(e.Button.Tag) = 3 Then
            Dim message = String.Format("Are you sure you want to permanently delete the account group {0}?", selectedGroup.ReportName)

            Dim answer As DialogResult = MessageBox.Show(Me, message, "Delete Account Group", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

            If answer = Windows.Forms.DialogResult.OK Then
                Dim validationErrors = _accountService.DeleteAccountGroup(selectedGroup.Id)

                ' Any returned validation errors are shown, and the row stays in the grid.
                If validationErrors.Any Then

                    Using errorForm As New DisplayValidationResultsForm(validationErrors)

                        errorForm.ShowDialog(Me)

                    End Using

                Else

                    ' Removes the row from the view only; the list is not reloaded.
                    GridViewAccountGroups.DeleteRow(rowHandle)

                End If

            End If
        ElseIf CInt(e.Button.Tag) = 2 Then
            ' edit the account group 
            _EditRecord(selectedGroup, rowHandle)
        End If

    End Sub

    Private Sub AddAccountButton_Click(sender As Object, e As EventArgs)

        ' Unlike _EditRecord, which passes False and an existing group, this passes True and a new
        ' AccountGroup. On OK the grid is reloaded, since no row exists yet for the new group.
        Using editAccountGroup As New EditAccountGroupForm(True, New AccountGroup())
            If editAccountGroup.ShowDialog(Me) = DialogResult.OK Then
                _LoadGrid()
            End If
        End Using

    End Sub

    Private Sub _UpdateGridRowFromAccount(ByVal account As AccountGroupEntity, ByVal rowHandleToUpdate As Int32)

        ' Column names must match the bound property names, or Columns returns no column for that
        ' cell.
        GridViewAccountGroups.SetRowCellValue(rowHandleToUpdate, GridViewAccountGroups.Columns("Description"), account.Description)
        GridViewAccountGroups.SetRowCellValue(rowHandleToUpdate, GridViewAccountGroups.Columns("ReportName"), account.ReportName)
        GridViewAccountGroups.SetRowCellValue(rowHandleToUpdate, GridViewAccountGroups.Columns("Sort"), account.Sort)

    End Sub

End Class
End Namespace
