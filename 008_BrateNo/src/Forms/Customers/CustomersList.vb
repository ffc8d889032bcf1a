' Shows a grid of customers with filters for a customer group and for inactive customers, and lets
' the user add, edit and delete customers from it. A background worker fetches the first customer
' list, the group choices and the saved grid layout. Its completed handler binds them and keeps
' the shared edit info that the Add button, the edit paths and the Manage Groups dialog all reuse
' and change. Filter changes and group edits rebuild the grid through _RefreshGrid, while single
' edits patch only their row. The form's size and position are saved per user on closing and
' applied again on load.
Imports System.ComponentModel
Imports BrateNo.Classes.Core
Imports BrateNo.Forms.MiscellaneousDialogs
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.POCO.InitializationInfo
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Base

Namespace BrateNo.Forms.Customers
Public Class CustomersList
    ''' <summary>
    ''' Shared by the load, refresh, delete and balance calls; it is built from the same connection
    ''' string as the services created inside the handlers.
    ''' </summary>
    Private ReadOnly _customerService As Services.CustomerService
    ''' <summary>
    ''' Used for the first load only: both of its handlers are removed again once that load
    ''' completes.
    ''' </summary>
    Private ReadOnly _dataLoadingBackgroundWorker As BackgroundWorker
    'the initialization info also needs to be used for the add event
    Private _editCustomerInitializationInfo As EditCustomerInitializationInfo
    'this should be set before the add and edit event if and only if the background worker is currently loading
    Private _isLoading As Boolean

#Region "Ctor"
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        _customerService = New Services.CustomerService(modMain.SqlConnectionString)
        _dataLoadingBackgroundWorker = New BackgroundWorker
        ToolStripGridSettings.Renderer = New BrateNoToolStripRenderer

        ' Add any initialization after the InitializeComponent() call.
        AddHandler _dataLoadingBackgroundWorker.DoWork, AddressOf _FormLoadingBackgroundWorker_DoWork
        AddHandler _dataLoadingBackgroundWorker.RunWorkerCompleted,
            AddressOf _FormLoadingBackgroundWorker_RunWorkerCompleted
        ' The grid and group combo are filled in RunWorkerCompleted, not in the constructor. Add
        ' waits there for the edit info the load brings.
        ButtonAddCustomer.Enabled = False
        ' The worker raises RunWorkerCompleted on the thread that called RunWorkerAsync, so the
        ' completed handler can touch controls directly.
        _dataLoadingBackgroundWorker.RunWorkerAsync()
    End Sub
#End Region 'Ctor

#Region "Control Events"
    Private Sub ButtonAddCustomer_Click(sender As Object, e As EventArgs) Handles ButtonAddCustomer.Click
        Dim newCustomer As New Common.POCO.Customer With {.PrintReturnLabels = True, .IsActive = True}
        ' The same shared info object is changed in place for every add and edit, so IsNew,
        ' Customer and CustomerBalance must all be set again before each dialog opens.
        _editCustomerInitializationInfo.IsNew = True
        _editCustomerInitializationInfo.Customer = newCustomer
        _editCustomerInitializationInfo.CustomerBalance = 0

        Dim editForm As New EditCustomer(_editCustomerInitializationInfo)
        Dim result = editForm.ShowDialog(Me)

        If result = DialogResult.OK Then
            ' Adds to the list the grid is bound to. The list is then sorted by name into a new
            ' list and bound again. For example, Adams and Zeller plus a new Baker gives Adams,
            ' Baker, Zeller.
            Dim gridViewDataSource = DirectCast(GridViewCustomers.DataSource, List(Of Common.POCO.Customer))
            gridViewDataSource.Add(newCustomer)
            GridControlCustomers.DataSource = gridViewDataSource.OrderBy(Function(item) item.Name).ToList

            'Find the row the customer was added to and set it as active
            Dim newRow = _FindRowHandleByRowObject(newCustomer)
            GridViewCustomers.FocusedRowHandle = newRow
        End If
    End Sub

    Private Sub ButtonManageGroups_Click(sender As Object, e As EventArgs) Handles ButtonManageGroups.Click
        Dim groupsForm As New frmGroups

        Dim result = groupsForm.ShowDialog(Me)
        If result = DialogResult.OK Then
            Dim groups = _customerService.GetGroupsForSelection(True, "All Customers")
            ' The list is cleared and refilled in place rather than swapped out, so the shared
            ' edit info that the edit dialog receives sees the new groups.
            _editCustomerInitializationInfo.GroupSelections.Clear()
            _editCustomerInitializationInfo.GroupSelections.AddRange(groups)
            ComboBoxGroups.DataSource = groups
            ' Reloads the customers because the selected group filter may refer to groups that
            ' were just changed.
            _RefreshGrid()
        End If
    End Sub

    Private Sub CheckBoxIncludeInactive_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CheckBoxIncludeInactive.CheckedChanged
        ' While the first load is binding controls, changes to the checkbox or combo must not
        ' start a second query.
        If Not _isLoading Then
            _RefreshGrid()
        End If
    End Sub

    Private Sub ComboBoxGroups_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles ComboBoxGroups.SelectedIndexChanged
        If Not _isLoading Then
            _RefreshGrid()
        End If
    End Sub

    Private Sub CustomersList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim utilityServices As New Services.UtilitiesService(modMain.SqlConnectionString)
        ' Each value is stored under its own per-user option key. The Load handler reads the four
        ' values back through CustomerService.
        utilityServices.SetOption(New OptionCriteria With {.OptionKey = "customer_grid_location_x", .OptionValue = Me.Location.X, .UserId = CurrentUser.UserID})
        utilityServices.SetOption(New OptionCriteria With {.OptionKey = "customer_grid_location_y", .OptionValue = Me.Location.Y, .UserId = CurrentUser.UserID})
        utilityServices.SetOption(New OptionCriteria With {.OptionKey = "customer_grid_size_width", .OptionValue = Me.Size.Width, .UserId = CurrentUser.UserID})
        utilityServices.SetOption(New OptionCriteria With {.OptionKey = "customer_grid_size_height", .OptionValue = Me.Size.Height, .UserId = CurrentUser.UserID})
    End Sub

    Private Sub CustomersList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim utilityService As New Services.CustomerService(modMain.SqlConnectionString)
        Dim sizeAndLocation = utilityService.GetCustomerListFormSettingsInitializationInfo(modMain.CurrentUser.UserID)

        ' Width and height are applied only as a pair, and so are X and Y, so a partly saved
        ' setting leaves that part of the designer default in place.
        If (sizeAndLocation.FormSizeWidth IsNot Nothing AndAlso sizeAndLocation.FormSizeHeight IsNot Nothing) Then
            Me.Size = New Size(sizeAndLocation.FormSizeWidth, sizeAndLocation.FormSizeHeight)
        End If
        If (sizeAndLocation.FormLocationYCoordinate IsNot Nothing AndAlso sizeAndLocation.FormLocationXCoordinate IsNot Nothing) Then
            Me.Location = New Point(sizeAndLocation.FormLocationXCoordinate, sizeAndLocation.FormLocationYCoordinate)
        End If
    End Sub

    Private Sub GridControlCustomers_ProcessGridKey(sender As Object, e As KeyEventArgs) _
        Handles GridControlCustomers.ProcessGridKey
        If (e.KeyCode = Keys.Tab) Then
            Dim view = TryCast(GridControlCustomers.FocusedView, ColumnView)
            If Not view Is Nothing Then
                ' Tab moves the focus one row down and wraps from the last row to the first. With
                ' 5 rows, handle 4 goes to 0. Setting Handled stops the grid's own Tab navigation
                ' between cells.
                If view.FocusedRowHandle = GridViewCustomers.RowCount - 1 Then
                    view.FocusedRowHandle = 0
                Else
                    view.FocusedRowHandle += 1
                End If
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub GridViewCustomers_DoubleClick(sender As Object, e As EventArgs) Handles GridViewCustomers.DoubleClick
        Dim gv = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ' MousePosition is in screen coordinates, and CalcHitInfo needs coordinates relative to
        ' the grid control.
        Dim pt = GridViewCustomers.GridControl.PointToClient(MousePosition)
        _HandleRowDoubleClick(gv, pt)
    End Sub

    Private Sub GridViewCustomers_KeyPress(sender As Object, e As KeyPressEventArgs) _
      Handles GridViewCustomers.KeyPress
        Dim keyIn = e.KeyChar
        Dim tmp As List(Of Common.POCO.Customer) = TryCast(GridControlCustomers.DataSource, List(Of Common.POCO.Customer))

        If Not tmp Is Nothing Then
            ' Jumps to the first customer in the bound list whose name starts with the typed
            ' character, ignoring case. Typing "b" selects the first name in list order that
            ' starts with B, which need not be the first one the view shows.
            Dim cust = tmp.FirstOrDefault(Function(item) item.Name.ToUpper.StartsWith(keyIn.ToString.ToUpper))

            If Not cust Is Nothing Then
                Dim handle = XtraGridHelper.FindRowHandleByRowObject(Me.GridViewCustomers, cust)
                Me.GridViewCustomers.ClearSelection()
                GridViewCustomers.SelectRow(handle)
                Me.GridViewCustomers.FocusedRowHandle = handle
                GridViewCustomers.MakeRowVisible(handle)
            End If
        End If
    End Sub

    Private Sub GridViewCustomers_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) _
        Handles GridViewCustomers.PopupMenuShowing
        XtraGridHelper.HideNonUsedContextMenuItems(e)
    End Sub

    Private Sub RepositoryItemButtonEditControls_ButtonPressed(sender As Object, e As ButtonPressedEventArgs) _
        Handles RepositoryItemButtonEditControls.ButtonPressed
        Dim focusedRowHandle = GridViewCustomers.FocusedRowHandle
        Dim selectedCustomer = TryCast(GridViewCustomers.GetRow(focusedRowHandle), Common.POCO.Customer)

        ' The button's Tag picks the action: 3 deletes and 2 edits. Any other tag does nothing.
        If CInt(e.Button.Tag) = 3 Then
            Dim tmp = String.Format("Are you sure you want to delete the customer {0}?", selectedCustomer.Name)
            Dim message = MessageBox.Show(Me, tmp, "Delete Customer", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If message = DialogResult.OK Then
                ' The service returns validation items when it refuses the delete. These are
                ' shown, and the row stays in the grid.
                Dim validationItems = _customerService.DeleteCustomer(selectedCustomer.CustomerId)
                If validationItems.Any Then
                    Dim displayValidationList As New DisplayValidationResultsForm(validationItems)
                    displayValidationList.ShowDialog(Me)
                Else
                    ' The grid row is removed only after the service reports no validation items.
                    GridViewCustomers.DeleteRow(focusedRowHandle)
                End If
            End If
        ElseIf CInt(e.Button.Tag) = 2 Then
            _EditRecord(selectedCustomer)
            ' Runs whatever the dialog returned. It copies the customer object's current values
            ' back into the focused row.
            _UpdateGridRowFromCustomer(selectedCustomer, focusedRowHandle)
        End If
    End Sub

    Private Sub RestoreGridViewToolStripMenuItem_Click(sender As Object, e As EventArgs) _
      Handles RestoreGridViewToolStripMenuItem.Click
        Dim result = MessageBox.Show(Me, "Would you like restore the default customers view?", "Restore default view",
            MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If result = DialogResult.Yes Then
            ' Applies the layout kept in the embedded resource. It then stores an empty value
            ' under the same option key that Save writes, and the completed handler falls back to
            ' BestFitColumns when it gets blank settings.
            XtraGridHelper.RestoreGridViewSettings(My.Resources.Resources.DefaultCustomerGridView, GridViewCustomers)
            Dim utilitiesService As New Services.UtilitiesService(modMain.SqlConnectionString)
            utilitiesService.SetOption(New OptionCriteria _
            With {.OptionKey = "customer_grid_view_settings", .UserId = CurrentUser.UserID, .OptionValue = String.Empty})
        End If
    End Sub

    Private Sub SaveGridViewToolStripMenuItem_Click(sender As Object, e As EventArgs) _
        Handles SaveGridViewToolStripMenuItem.Click
        Dim result = MessageBox.Show(Me, "Would you like to save your current view as your default view for customers?", "Save as default view",
            MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If result = DialogResult.Yes Then
            XtraGridHelper.SaveGridLayoutToOptions(GridViewCustomers, "customer_grid_view_settings")
        End If
    End Sub

#End Region 'Control Events

#Region "Background Worker Events"
    Private Sub _FormLoadingBackgroundWorker_RunWorkerCompleted(sender As Object,
                                                              e As RunWorkerCompletedEventArgs)
        ' Reading e.Result throws when the worker failed, so the Error check must come first.
        Dim initializationInfo As CustomerListInitializationInfo = If(e.Error Is Nothing, TryCast(e.Result, CustomerListInitializationInfo), Nothing)
        ' A failed DoWork arrives in e.Error and leaves no result: it is shown, and Add and Manage
        ' Groups stay off, as _editCustomerInitializationInfo is only assigned below.
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, "Customers", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ButtonManageGroups.Enabled = False
        End If
        If Not initializationInfo Is Nothing Then
            'save for adding/editing a customer
            _editCustomerInitializationInfo = initializationInfo.EditCustomerInitializationInfo
            ButtonAddCustomer.Enabled = True

            'Display the grid
            GridControlCustomers.DataSource = initializationInfo.Customers

            'sets the column settings for the grid 
            If Not String.IsNullOrWhiteSpace(initializationInfo.GridViewSettings) Then
                XtraGridHelper.RestoreGridViewSettings(initializationInfo.GridViewSettings, GridViewCustomers)
            Else
                GridViewCustomers.BestFitColumns()
            End If

            'show the group selections combo box
            ComboBoxGroups.DisplayMember = "DisplayText"
            ComboBoxGroups.ValueMember = "Value"
            ComboBoxGroups.DataSource = initializationInfo.GroupSelections

            ' Cleared only after the combo is bound, so the SelectedIndexChanged raised by binding
            ' does not trigger _RefreshGrid. If the result is not a
            ' CustomerListInitializationInfo, this line is not reached and the filters stay
            ' suppressed.
            _isLoading = False
        End If
        'Only want one time on the completion event
        RemoveHandler _dataLoadingBackgroundWorker.DoWork, AddressOf _FormLoadingBackgroundWorker_DoWork
        RemoveHandler _dataLoadingBackgroundWorker.RunWorkerCompleted,
            AddressOf _FormLoadingBackgroundWorker_RunWorkerCompleted
    End Sub

    ''' <summary>
    ''' Runs on a pool thread. It only calls the service and hands its result back through e.Result,
    ''' with no control access.
    ''' </summary>
    Private Sub _FormLoadingBackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs)
        Try
            ' Set here, before the query, so the filter handlers stay silent until the completed
            ' handler clears it.
            _isLoading = True
            Dim initializationInfo =
                _customerService.GetCustomerListInitializationInfo(CurrentUser.UserID)
            e.Result = initializationInfo
        Catch ex As Exception
            ' The exception is rethrown, so the completed handler receives it in e.Error and
            ' reports it. _isLoading is cleared so the filter handlers are no longer suppressed.
            RemoveHandler _dataLoadingBackgroundWorker.DoWork, AddressOf _FormLoadingBackgroundWorker_DoWork
            _isLoading = False
            Throw
        End Try
    End Sub
#End Region 'Background Worker Events

    Private Sub _EditRecord(selectedCustomer As Common.POCO.Customer)
        _editCustomerInitializationInfo.IsNew = False
        _editCustomerInitializationInfo.Customer = selectedCustomer
        ' The balance is fetched as of the moment the dialog opens, not stored with the customer
        ' row.
        _editCustomerInitializationInfo.CustomerBalance = _customerService.GetCustomerBalance(selectedCustomer.CustomerId, Now)

        Dim editForm As New EditCustomer(_editCustomerInitializationInfo)
        editForm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Scans data row handles 0 through DataRowCount - 1 in order and returns the first whose row
    ''' object equals the one given. Int32.MinValue is returned both for a null input and when there
    ''' is no match.
    ''' </summary>
    Private Function _FindRowHandleByRowObject(row As Common.POCO.Customer) As Integer
        If row Is Nothing Then
            Return Int32.MinValue
        Else
            For i As Integer = 0 To GridViewCustomers.DataRowCount - 1
                If row.Equals(GridViewCustomers.GetRow(i)) Then
                    Return i
                End If
            Next

            Return Int32.MinValue
        End If
    End Function


    Private Sub _HandleRowDoubleClick(gridView As DevExpress.XtraGrid.Views.Grid.GridView, cursorPosition As Point)
        Dim rowHandle As GridHitInfo = gridView.CalcHitInfo(cursorPosition)
        ' Only clicks on a row or one of its cells open the editor. Clicks on headers or empty
        ' space are ignored.
        If rowHandle.InRow OrElse rowHandle.InRowCell Then
            Dim rowHandleNumber = rowHandle.RowHandle
            ' TryCast turns handles that do not give a Customer into Nothing, so no dialog opens
            ' for them.
            Dim rowNumber = TryCast(GridViewCustomers.GetRow(rowHandleNumber), Common.POCO.Customer)
            If Not rowNumber Is Nothing Then
                _EditRecord(rowNumber)
                _UpdateGridRowFromCustomer(rowNumber, rowHandleNumber)
            End If
        End If
    End Sub

    Private Sub _RefreshGrid()
        Dim criteria As New CustomerCriteria With {
            .IncludeInactiveCustomers = Me.CheckBoxIncludeInactive.Checked,
            .CustomerGroupFilter = If(Not ComboBoxGroups.SelectedValue = -1, ComboBoxGroups.SelectedValue, Nothing)
        }

        Dim customers = _customerService.GetCustomers(criteria)
        ' The whole list is replaced with a fresh query result, so any earlier row focus or
        ' selection is not kept.
        GridControlCustomers.DataSource = customers
    End Sub

    Private Sub _UpdateGridRowFromCustomer(customer As Common.POCO.Customer, rowHandleToUpdate As Integer)
        ' Cells are written one at a time by column field name. Each name must match a column in
        ' the view's layout.
        GridViewCustomers.SetRowCellValue(rowHandleToUpdate, GridViewCustomers.Columns("Name"), customer.Name)
        GridViewCustomers.SetRowCellValue(rowHandleToUpdate, GridViewCustomers.Columns("AddressLine1"),
                                          customer.AddressLine1)
        GridViewCustomers.SetRowCellValue(rowHandleToUpdate, GridViewCustomers.Columns("AddressLine2"),
                                          customer.AddressLine2)
        GridViewCustomers.SetRowCellValue(rowHandleToUpdate, GridViewCustomers.Columns("City"), customer.City)
        GridViewCustomers.SetRowCellValue(rowHandleToUpdate, GridViewCustomers.Columns("State"), customer.State)
        GridViewCustomers.SetRowCellValue(rowHandleToUpdate, GridViewCustomers.Columns("Zip"), customer.Zip)
        GridViewCustomers.SetRowCellValue(rowHandleToUpdate, GridViewCustomers.Columns("Email"), customer.EMail)
        GridViewCustomers.SetRowCellValue(rowHandleToUpdate, GridViewCustomers.Columns("CustomerType"),
                                          customer.CustomerType)
        GridViewCustomers.SetRowCellValue(rowHandleToUpdate, GridViewCustomers.Columns("IsActive"), customer.IsActive)
        GridViewCustomers.SetRowCellValue(rowHandleToUpdate, GridViewCustomers.Columns("Phone"), customer.Phone)

        'if the customer is now inactive then it needs to be removed from the grid
        If Not (customer.IsActive OrElse CheckBoxIncludeInactive.Checked) Then
            GridViewCustomers.DeleteRow(rowHandleToUpdate)
        End If
    End Sub

End Class
End Namespace
