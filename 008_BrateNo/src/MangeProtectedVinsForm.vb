' Shows the protected VIN records from the repository in a list view and lets the user add or edit
' them through ProtectedVinEditForm dialogs. The Load handler makes sure the data connection
' exists before the first LoadData call, because LoadData queries through repo. The same repo
' instance is handed to each edit dialog, and the list is reloaded only when a dialog returns OK.
' Clicking a column header swaps the list view's sorter, and the list view's Tag remembers the
' last sorted column so that a second click on it reverses the order.
Imports CSA.Titles.Data
Imports CSA.Titles

Namespace BrateNo
Public Class MangeProtectedVinsForm
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' The one repository instance shared with every edit dialog this form opens.
    ''' </summary>
    Private repo As New Repository()

    Private Sub TitleEditLookup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection is set up only once, from the server and database in modMain's current
        ' connection info.
        If Not DataManager.ConnectionInitialized Then
            DataManager.InitializeConnection(modMain.CurrentConnectionInfo.Server, modMain.CurrentConnectionInfo.Database)
        End If
        LoadData()
    End Sub

    ''' <summary>Lists the protected VINs, the expired ones only while Show Expired is checked.</summary>
    Private Sub LoadData()
        ProtectedVinListView.Items.Clear()
        ' GetAll receives the checkbox state, so expired entries are fetched only while it is
        ' checked.
        For Each protectedVin As CSA.Titles.Domain.ProtectedVin In repo.ProtectedVinProvider.GetAll(ShowExpiredCheckBox.Checked)
            Dim item As New ListViewItem(protectedVin.VIN)
            ' A missing date shows as an empty cell rather than being read through Value.
            item.SubItems.Add(If(protectedVin.StartDate.HasValue, protectedVin.StartDate.Value.ToShortDateString(), ""))
            item.SubItems.Add(If(protectedVin.ExpirationDate.HasValue, protectedVin.ExpirationDate.Value.ToShortDateString(), ""))
            item.SubItems.Add(protectedVin.Reason)
            ' The domain object is kept in Tag so OpenSelectedLookup can hand it straight to the
            ' edit dialog.
            item.Tag = protectedVin
            ProtectedVinListView.Items.Add(item)
        Next
        ' Clearing the items also clears the selection, so Edit stays disabled until
        ' SelectedIndexChanged sees a selected row.
        btnEdit.Enabled = False
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Using pvEdit As New ProtectedVinEditForm()

        pvEdit.CurrentMode = ProtectedVinEditForm.FormMode.[New]
        pvEdit.MyRepo = repo
        pvEdit.ShowDialog()
        ' A cancelled dialog leaves the list untouched; only OK triggers a reload.
        If pvEdit.DialogResult = DialogResult.OK Then
            LoadData()
            Return
        End If
        End Using
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        OpenSelectedLookup()
    End Sub


    Public Sub OpenSelectedLookup()
        ' Guards the double-click and Edit paths when no row is selected.
        If ProtectedVinListView.SelectedItems.Count = 0 Then
            Return
        End If

        Using pvEdit As New ProtectedVinEditForm()


        ' Only the first selected row is edited, even if several are selected.
        Dim pv As CSA.Titles.Domain.ProtectedVin = DirectCast(ProtectedVinListView.SelectedItems(0).Tag, CSA.Titles.Domain.ProtectedVin)


        pvEdit.MyRepo = repo
        ' The repo, the record and the mode are all set before ShowDialog, so the dialog has them
        ' when it opens.
        pvEdit.CurrentProtectedVin = pv
        pvEdit.CurrentMode = ProtectedVinEditForm.FormMode.Edit
        pvEdit.ShowDialog()
        If pvEdit.DialogResult = DialogResult.OK Then
            LoadData()
        End If
        End Using
    End Sub

    Private Sub ProtectedVinListView_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ProtectedVinListView.ColumnClick
        ' Defaults to ascending, so clicking a different column always starts an ascending sort.
        Dim bSortAscending As Boolean = True
        ProtectedVinListView.SuspendLayout()

        ' Make sure this listview already is sorted by this column.
        If CInt(Val(ProtectedVinListView.Tag)) = e.Column Then
            ' Just reverse the sort order.
            If ProtectedVinListView.Columns(e.Column).Text = "Start" Or ProtectedVinListView.Columns(e.Column).Text = "Expiration" Then
                ' The current sorter's type records the last direction. For example, clicking
                ' Start twice sets ListViewItemComparerDate and then ListViewItemComparerDateDesc.
                ' A third click fails this TypeOf test, so the sort goes back to ascending.
                If TypeOf ProtectedVinListView.ListViewItemSorter Is ListViewItemComparerDate Then
                    bSortAscending = False
                End If
            Else
                If TypeOf ProtectedVinListView.ListViewItemSorter Is CustomListViewItemComparer Then
                    bSortAscending = False 'because descending listview does not sort properly.
                End If
            End If
        End If

        ' Display new sorting column.
        Dim columnHeader As System.Windows.Forms.ColumnHeader
        For Each columnHeader In ProtectedVinListView.Columns
            columnHeader.ImageKey = ""
        Next

        If bSortAscending = True Then
            ' Date comparers are chosen by the header text "Start" or "Expiration", so renaming
            ' either header would send it to the text comparers.
            If ProtectedVinListView.Columns(e.Column).Text = "Start" Or ProtectedVinListView.Columns(e.Column).Text = "Expiration" Then
                ProtectedVinListView.ListViewItemSorter = New ListViewItemComparerDate(e.Column)
            Else
                ProtectedVinListView.ListViewItemSorter = New CustomListViewItemComparer(e.Column)
            End If

            ' Only the sorted column gets an arrow key; the loop above cleared every other header.
            ProtectedVinListView.Columns(e.Column).ImageKey = "up"
        Else
            If ProtectedVinListView.Columns(e.Column).Text = "Start" Or ProtectedVinListView.Columns(e.Column).Text = "Expiration" Then
                ProtectedVinListView.ListViewItemSorter = New ListViewItemComparerDateDesc(e.Column)
            Else
                ProtectedVinListView.ListViewItemSorter = New ListViewItemComparerDesc(e.Column)
            End If

            ProtectedVinListView.Columns(e.Column).ImageKey = "down"
        End If

        ' Stores the column index that the next click compares against.
        ProtectedVinListView.Tag = e.Column
        ProtectedVinListView.Sort()
        ' Pairs with the SuspendLayout call at the top of the handler.
        ProtectedVinListView.ResumeLayout()
    End Sub

    Private Sub lvwLookups_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProtectedVinListView.DoubleClick
        OpenSelectedLookup()
    End Sub

    Private Sub ProtectedVinListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProtectedVinListView.SelectedIndexChanged
        If ProtectedVinListView.SelectedItems.Count > 0 Then
            ' Edit becomes available as soon as any row is selected.
            btnEdit.Enabled = True
        End If
    End Sub

    Private Sub ShowExpiredCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowExpiredCheckBox.CheckedChanged
        ' Toggling the checkbox re-queries so that the expired filter takes effect immediately.
        LoadData()
    End Sub
End Class
End Namespace
