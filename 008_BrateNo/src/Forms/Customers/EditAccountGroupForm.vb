' Edits one account group's report name, description, sort order and its set of associated revenue
' accounts. The constructor snapshots the caller's group into a private copy, fills a checkable
' list with every revenue account from the account service, and loads the text fields. Accounts
' tied to another group are grayed and their ids are kept in a shared list, which the check
' handlers consult. OK writes the form back into the same group object the caller passed and saves
' it through the service. Cancel copies the snapshot back over that object.
#Region "Imports"

Imports BrateNo.Common.POCO
Imports BrateNo.Forms
Imports BrateNo.Common.Core
Imports BrateNo.Classes
Imports BrateNo.Forms.MiscellaneousDialogs

#End Region

Namespace BrateNo.Forms.Customers
Public Class EditAccountGroupForm

  Public Sub New(isNew As Boolean, accountGroup As AccountGroup)
    InitializeComponent()

    _accountGroup = accountGroup
    _originalAccountGroup = New AccountGroup
    _otherAssignedAccounts = New List(Of Integer)

    ' The snapshot is taken before any field is edited, so Cancel can restore the caller's object
    ' exactly.
    _CopyAccountGroup(_accountGroup, _originalAccountGroup)

    Dim service = New Services.AccountService(modMain.SqlConnectionString)
    _revenueAccounts = service.GetAccountGroupAssociatedAccountsList

    If isNew Then
      Text = "Add Account Group"
    Else
      Text = "Edit Account Group"
    End If

    ' Must run after _accountGroup is set, because it compares each account's owner with this
    ' group's id and fills _otherAssignedAccounts for the handlers.
    _LoadRevenueAccounts()
    _LoadFields()

  End Sub

#Region "Methods"

  ' Copy an AccountGroup to a target

  Private Sub _CopyAccountGroup(source As AccountGroup, target As AccountGroup)

    target.AccountGroupId = source.AccountGroupId
    target.ReportName = source.ReportName
    target.Description = source.Description
    target.SortOrder = source.SortOrder

    ' Fresh AccountLite objects are built so the snapshot and the edited group never share list
    ' items.
    target.AssociatedRevenueAccounts.Clear()
    For Each item In source.AssociatedRevenueAccounts
      Dim a = New AccountLite
      a.Name = item.Name
      a.AccountId = item.AccountId
      target.AssociatedRevenueAccounts.Add(a)
    Next

  End Sub

  ' Load account group data

  Private Sub _LoadFields()

    TextBoxReportName.Text = _accountGroup.ReportName
    TextBoxDescription.Text = _accountGroup.Description

    ' SortOrder is nullable, and the box stays empty when it has no value.
    If (_accountGroup.SortOrder.HasValue) Then
      TextEditSortOrder.Text = _accountGroup.SortOrder.Value
    End If

  End Sub

  ' Load revenue accounts

  Private Sub _LoadRevenueAccounts()

    For Each item In _revenueAccounts

      Dim lvi = New ListViewItem
      lvi.Text = item.AccountName
      lvi.Tag = item.AccountId

      ' Example: in group 5, an account owned by 7 is grayed and recorded, and one owned by 5
      ' starts checked. Unowned or owner-0 accounts are left free and unchecked. For a new group
      ' with id 0, no account starts checked.
      If (item.AssociatedObjectId.HasValue) AndAlso ((item.AssociatedObjectId.Value <> _accountGroup.AccountGroupId)) AndAlso (item.AssociatedObjectId <> 0) Then

        ' Account is assigned to another account group.  Don't allow it to be checked, unless account group is the same

        lvi.ForeColor = Color.Gray
        _otherAssignedAccounts.Add(item.AccountId)

      ElseIf (item.AssociatedObjectId.HasValue) AndAlso (item.AssociatedObjectId.Value = _accountGroup.AccountGroupId) AndAlso (_accountGroup.AccountGroupId <> 0) Then

        lvi.Checked = True

      End If

      ListViewRevenueAccounts.Items.Add(lvi)
      ' The account number becomes the second column, which the column-click sort can order by.
      lvi.SubItems.Add(item.AccountNumber)

    Next

  End Sub

  ' Update account group from form

  Private Sub _UpdateAccountGroupFromForm()

    _accountGroup.ReportName = TextBoxReportName.Text
    _accountGroup.Description = TextBoxDescription.Text

    ' Blank or non-numeric text leaves the existing SortOrder untouched.
    If (Not (String.IsNullOrWhiteSpace(TextEditSortOrder.Text))) AndAlso (IsNumeric(TextEditSortOrder.Text)) Then
      _accountGroup.SortOrder = CType(TextEditSortOrder.Text, Integer)
    End If

    ' The associations are rebuilt entirely from the checked rows, reading each account id back
    ' from the row's Tag.
    _accountGroup.AssociatedRevenueAccounts.Clear()
    For Each item As ListViewItem In ListViewRevenueAccounts.CheckedItems
      _accountGroup.AssociatedRevenueAccounts.Add(New AccountLite With {.AccountId = CInt(item.Tag), .Name = item.Text})
    Next

  End Sub

#End Region

#Region "Data"

  Private ReadOnly _accountGroup As AccountGroup
  Private ReadOnly _originalAccountGroup As AccountGroup
  Private ReadOnly _revenueAccounts As List(Of AssociatedAccount)
  Private ReadOnly _otherAssignedAccounts As List(Of Integer)

#End Region

#Region "Event Handlers"

  '' Cancel button click

  Private Sub ButtonCancel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCancel.Click

    _CopyAccountGroup(_originalAccountGroup, _accountGroup)

  End Sub

  '' Ok button click

  Private Sub ButtonOK_Click(sender As System.Object, e As System.EventArgs) Handles ButtonOK.Click

    ' Validate the account group

    _UpdateAccountGroupFromForm()

    Dim service = New Services.AccountService(modMain.SqlConnectionString)

    ' If this call returns no results, no second call is made and the dialog closes with OK.
    Dim r = service.SaveAccountGroup(_accountGroup, True)
    Dim threadResult As DialogResult = DialogResult.OK

    If (r.Any) Then
      ' Results are shown for confirmation, and only OK there triggers the second save with False.
      Dim f = New DisplayValidationResultsForm(r)
      threadResult = f.ShowDialog(Me)

      If (threadResult = Windows.Forms.DialogResult.OK) Then
        ' Save the account group

        service.SaveAccountGroup(_accountGroup, False)

      End If
    End If

    ' Saved, the dialog closes with OK; declined warnings keep it open for corrections.
    If (threadResult = Windows.Forms.DialogResult.OK) Then DialogResult = Windows.Forms.DialogResult.OK

  End Sub

  ' Form Load

  Private Sub EditAccountGroupForm_Load(sender As Object, e As System.EventArgs) Handles Me.Load

    ActiveControl = TextBoxReportName

  End Sub

  '' Check unassigned click

  Private Sub LinkCheckUnassigned_Click(sender As System.Object, e As System.EventArgs) Handles LinkCheckUnassigned.Click

    For Each lvi As ListViewItem In ListViewRevenueAccounts.Items

      ' Accounts owned by another group are skipped, so this never raises the reassignment prompt.
      ' Each account set here fires ItemCheck but passes straight through.
      If Not (_otherAssignedAccounts.Contains(CInt(lvi.Tag))) Then
        lvi.Checked = True
      End If

    Next

  End Sub

  '' Uncheck all click

  Private Sub LinkUncheckAll_Click(sender As System.Object, e As System.EventArgs) Handles LinkUncheckAll.Click

    For Each lvi As ListViewItem In ListViewRevenueAccounts.CheckedItems
      ' Each uncheck fires ItemCheck, which re-grays accounts that belong to another group.
      lvi.Checked = False
    Next

  End Sub

  '' List view item is changed

  Private Sub ListViewRevenueAccounts_ItemCheck(sender As Object, e As System.Windows.Forms.ItemCheckEventArgs) Handles ListViewRevenueAccounts.ItemCheck

    ' Only real unchecked-to-checked and checked-to-unchecked transitions are handled; other state
    ' changes pass through untouched.
    If (e.CurrentValue = CheckState.Unchecked) AndAlso (e.NewValue = CheckState.Checked) Then

      ' Account is being checked.  Check its status
      ' Can only check if unassigned, or if account group is the same

      Dim accountId As Integer = CType(ListViewRevenueAccounts.Items(e.Index).Tag, Integer)
      If (_otherAssignedAccounts.Any(Function(instrumentId) instrumentId = accountId)) Then

        Dim result = MessageBox.Show("This account is assigned to another Account Group.  Would you like to re-assign it to this one?",
                                     "Override Selection",
                                     MessageBoxButtons.YesNo,
                                     MessageBoxIcon.Question,
                                     MessageBoxDefaultButton.Button2)

        If (result = Windows.Forms.DialogResult.Yes) Then
          ' The id stays in _otherAssignedAccounts, so unchecking the row later grays it again and
          ' checking it prompts again.
          e.NewValue = CheckState.Checked
          ListViewRevenueAccounts.Items(e.Index).ForeColor = Color.Black
        Else
          ' Changing NewValue cancels the check before the list applies it.
          e.NewValue = CheckState.Unchecked
        End If
      End If
    ElseIf (e.CurrentValue = CheckState.Checked) AndAlso (e.NewValue = CheckState.Unchecked) Then
      ' Account is being removed.  If it was previously assigned to another account group, restore gray font
      Dim item = ListViewRevenueAccounts.Items(e.Index).Tag
      If (_otherAssignedAccounts.Contains(CInt(item))) Then
        ListViewRevenueAccounts.Items(e.Index).ForeColor = Color.Gray
      End If

    End If

  End Sub

  '' The report name text box is entered

  Private Sub TextBoxReportName_Enter(sender As Object, e As System.EventArgs) Handles TextBoxReportName.Enter

    ' Selection is deferred until the Enter event has finished, so the whole name is selected when
    ' the box is entered.
    BeginInvoke(Sub() DirectCast(sender, TextBox).SelectAll())

  End Sub

  '' The sort order field is entered

  Private Sub TextEditSortOrder_Enter(sender As Object, e As System.EventArgs) Handles TextEditSortOrder.Enter

    BeginInvoke(Sub() DirectCast(sender, DevExpress.XtraEditors.TextEdit).SelectAll())

  End Sub

  '' Revenue Accounts are sorted

  Private Sub ListViewRevenueAccounts_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListViewRevenueAccounts.ColumnClick

    Dim col = e.Column

    ' Example: the first click on column 1 sorts ascending, and a second click on it switches to
    ' descending.
    If (e.Column <> _sortColumn) Then
      _sortColumn = e.Column
      ListViewRevenueAccounts.Sorting = SortOrder.Ascending
    Else
      If (ListViewRevenueAccounts.Sorting = SortOrder.Ascending) Then
        ListViewRevenueAccounts.Sorting = SortOrder.Descending
      Else
        ListViewRevenueAccounts.Sorting = SortOrder.Ascending
      End If
    End If

    ListViewRevenueAccounts.Sort()
    ' The comparer takes the column and the direction chosen above.
    ListViewRevenueAccounts.ListViewItemSorter = New ListViewItemComparer(e.Column, ListViewRevenueAccounts.Sorting)

  End Sub

#End Region

#Region "Data"

  ''' <summary>
  ''' Starts at 0, so the first click on column 0 toggles the list's current Sorting instead of
  ''' forcing ascending.
  ''' </summary>
  Private _sortColumn As Integer

#End Region

End Class
End Namespace
