' Shows every account from AccountService in a grid and lets the user add, edit or delete them
' through dialogs. The grid is filled once when the form is built, and again after the groups
' dialog closes. Edits work on the Account object already bound to a row, and its new values are
' then copied back into that row's cells. A delete removes the row only when the service returns
' no validation results. An add appends to the bound list and rebinds it sorted by SortOrder.
Imports System.Drawing
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports BrateNo
Imports BrateNo.Classes.Core
Imports BrateNo.Forms.MiscellaneousDialogs
Imports BrateNo.Services
Imports BrateNo.Common.Core

Namespace BrateNo.Forms.Customers
Public Class AccountsList

    ''' <summary>
    ''' Created once in the constructor and used both to load the grid and to delete accounts.
    ''' </summary>
    Private ReadOnly _accountService As AccountService

    Public Sub New()
        Me.InitializeComponent()

        _accountService = New AccountService(SqlConnectionString)

        ' This runs after InitializeComponent, because the grid control must exist before its
        ' DataSource can be set.
        _LoadGrid()
    End Sub

    Private Sub _LoadGrid()
        Dim allAccounts = _accountService.GetAllAccounts()

        Me.GridControlAccounts.DataSource = allAccounts
    End Sub

    Private Sub _EditRecord(selectedAccount As BrateNo.Common.POCO.Account, rowHandle As Integer)
        ' The dialog gets the same Account instance the row is bound to. False marks an edit here,
        ' while the add handler passes True.
        Using edForm = New EditAccountDetails(False, selectedAccount)
            Dim updateRow = edForm.ShowDialog(Me) = DialogResult.OK
            If updateRow Then
                ' Nothing changes in the grid on Cancel. On OK the edited values are written into
                ' the row whose handle was captured before the dialog opened.
                _UpdateGridRowFromAccount(selectedAccount, rowHandle)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Scans the data rows in order and returns the first handle whose row object Equals the
    ''' argument. Returns Integer.MinValue for Nothing or when there is no match.
    ''' </summary>
    Private Function _FindRowHandleByRowObject(row As BrateNo.Common.POCO.Account) As Integer
        If row IsNot Nothing Then
            For rowHandle = 0 To Me.GridViewAccounts.DataRowCount - 1
                If row.Equals(Me.GridViewAccounts.GetRow(rowHandle)) Then
                    Return rowHandle
                End If
            Next
        End If

        Return Integer.MinValue
    End Function

    Private Sub _HandleRowDoubleClick(gridView As DevExpress.XtraGrid.Views.Grid.GridView, cursorPosition As Point)
        Dim info = gridView.CalcHitInfo(cursorPosition)

        ' Double-clicks on headers, empty space or other grid areas are ignored.
        If info.InRow OrElse info.InRowCell Then
            Dim rowHandle = info.RowHandle

            Dim selectedAccount = TryCast(Me.GridViewAccounts.GetRow(rowHandle), BrateNo.Common.POCO.Account)
            If selectedAccount IsNot Nothing Then
                _EditRecord(selectedAccount, rowHandle)
            End If
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub GridViewAccounts_DoubleClick(sender As Object, e As EventArgs) Handles GridViewAccounts.DoubleClick
        Dim grid As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)

        ' DoubleClick's EventArgs carry no coordinates, so the screen mouse position is converted
        ' to grid client coordinates for hit testing.
        Dim clientPosition As Point = Me.GridViewAccounts.GridControl.PointToClient(MousePosition)

        _HandleRowDoubleClick(grid, clientPosition)
    End Sub

    Private Sub GridViewAccounts_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles GridViewAccounts.PopupMenuShowing
        XtraGridHelper.HideNonUsedContextMenuItems(e)
    End Sub

    Private Sub RepositoryItemButtonEditControls_ButtonPressed(sender As Object, e As ButtonPressedEventArgs) Handles RepositoryItemButtonEditControls.ButtonPressed
        ' The row acted on is the focused row, not taken from the sender.
        Dim rowHandle = Me.GridViewAccounts.FocusedRowHandle
        Dim selectedAccount = TryCast(Me.GridViewAccounts.GetRow(rowHandle), BrateNo.Common.POCO.Account)

        ' Button Tag 3 deletes and Tag 2 edits. Any other tag does nothing.
        If CInt(e.Button.Tag) = 3 Then
            Dim locationText = String.Format("Are you sure you want to permanently delete the account {0}?", selectedAccount.Name)


            Dim result = MessageBox.Show(Me, locationText, "Delete Account", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

            If result = DialogResult.OK Then


                Dim deleteValidationResults = _accountService.DeleteAccount(selectedAccount.AccountId)

                ' Any result means the delete was refused. The results are shown and the row
                ' stays.
                If deleteValidationResults.Any() Then
                    Using errorForm = New DisplayValidationResultsForm(deleteValidationResults)
                        errorForm.ShowDialog(Me)
                    End Using
                Else
                    Me.GridViewAccounts.DeleteRow(rowHandle)
                End If
            End If

        ElseIf CInt(e.Button.Tag) = 2 Then
            _EditRecord(selectedAccount, rowHandle)
        End If
    End Sub

    Private Sub AddAccountButton_Click(sender As Object, e As EventArgs) Handles AddAccountButton.Click
        Dim newAccount = New BrateNo.Common.POCO.Account
        ' Defaults set before the dialog opens, so the add form starts as an active LocalShare
        ' account.
        newAccount.RevenueAccountType = BrateNo.Common.Enums.RevenueAccountTypes.LocalShare

        newAccount.Active = True

        Using add1Form = New EditAccountDetails(True, newAccount)
            If add1Form.ShowDialog(Me) = DialogResult.OK Then
                ' DirectCast fails unless the bound source is a List(Of Account).
                Dim allAccounts = DirectCast(Me.GridViewAccounts.DataSource, List(Of BrateNo.Common.POCO.Account))
                allAccounts.Add(newAccount)

                ' OrderBy is stable. A new account with SortOrder 3, added to rows 1, 3, 7, lands
                ' after the existing 3, in the third position.
                Me.GridControlAccounts.DataSource = allAccounts.OrderBy(Function(item) item.SortOrder).ToList()

                ' The handle is looked up after rebinding because sorting has moved the row. A
                ' miss sets Integer.MinValue.
                Dim newRowHandle = _FindRowHandleByRowObject(newAccount)
                Me.GridViewAccounts.FocusedRowHandle = newRowHandle
            End If
        End Using
    End Sub

    Private Sub _UpdateGridRowFromAccount(account As BrateNo.Common.POCO.Account, rowHandleToUpdate As Integer)
        Me.GridViewAccounts.SetRowCellValue(rowHandleToUpdate, GridViewAccounts.Columns("AccountNumber"), account.AccountNumber)
        Me.GridViewAccounts.SetRowCellValue(rowHandleToUpdate, GridViewAccounts.Columns("Name"), account.Name)
        Me.GridViewAccounts.SetRowCellValue(rowHandleToUpdate, GridViewAccounts.Columns("Active"), account.Active)
        Me.GridViewAccounts.SetRowCellValue(rowHandleToUpdate, GridViewAccounts.Columns("AccountType"), account.RevenueAccountType)
        Me.GridViewAccounts.SetRowCellValue(rowHandleToUpdate, GridViewAccounts.Columns("SortOrder"), account.SortOrder)
        Me.GridViewAccounts.SetRowCellValue(rowHandleToUpdate, GridViewAccounts.Columns("AccountID"), account.AccountId)
        Me.GridViewAccounts.SetRowCellValue(rowHandleToUpdate, GridViewAccounts.Columns("AccountGroupName"), account.AccountGroupName)

    End Sub

    Private Sub ButtonManageGroups_Click(sender As Object, e As EventArgs) Handles ButtonManageGroups.Click

        Using updateGroups = New AccountGroupsList
            updateGroups.ShowDialog(Me)
        End Using

        ' Reloaded so the grid reflects whatever the groups dialog changed.
        _LoadGrid()
    End Sub


End Class
End Namespace
