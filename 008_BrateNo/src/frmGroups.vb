Namespace BrateNo
''' <summary>
''' Keeps the customer groups (Groups): add, rename and delete. Closes with OK when a group was
''' changed, so the customer list reloads its group filter.
''' </summary>
Public Class frmGroups

    ''' <summary>
    ''' Set by _Execute after any statement runs without throwing. btnClose turns it into the dialog
    ''' result, so OK means at least one add, rename or delete reached the database.
    ''' </summary>
    Private _changed As Boolean

    Private Sub frmGroups_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _LoadGroups()
    End Sub

    Private Sub _LoadGroups()
        lstGroups.DataSource = Group.GetGroups(False)
    End Sub

    ''' <summary>
    ''' Runs one statement on its own connection, then reloads the list. OleDb binds parameters by
    ''' position, so the values must follow the order of the ? marks in sql, and the "?" names are
    ''' ignored.
    ''' </summary>
    Private Sub _Execute(ByVal sql As String, ParamArray values As Object())
        Using cn As New OleDb.OleDbConnection(DBConStr), cmd As New OleDb.OleDbCommand(sql, cn)
            For Each value In values
                cmd.Parameters.AddWithValue("?", value)
            Next
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
        ' Reached only when ExecuteNonQuery returned. An exception leaves both _changed and the
        ' list as they were.
        _changed = True
        _LoadGroups()
    End Sub

    Private Sub lstGroups_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstGroups.SelectedIndexChanged
        If lstGroups.SelectedItem IsNot Nothing Then txtName.Text = CType(lstGroups.SelectedItem, Group).Name
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If txtName.Text.Trim = "" Then Return
        _Execute("INSERT INTO Groups (Name, Description) VALUES (?, ?)", txtName.Text.Trim, "")
        txtName.Text = ""
    End Sub

    Private Sub btnRename_Click(sender As Object, e As EventArgs) Handles btnRename.Click
        If lstGroups.SelectedItem Is Nothing OrElse txtName.Text.Trim = "" Then Return
        ' Rename needs a selected group and a non-blank name. The name is trimmed before it is
        ' stored.
        _Execute("UPDATE Groups SET Name = ? WHERE GroupID = ?", txtName.Text.Trim, CType(lstGroups.SelectedItem, Group).GroupID.Value)
    End Sub

    ''' <summary>
    ''' The group's customers leave it with it.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If lstGroups.SelectedItem Is Nothing Then Return
        Dim selected = CType(lstGroups.SelectedItem, Group)
        If MessageBox.Show("Delete the group " & selected.Name & "?", "Customer Groups", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        ' Memberships go first, so no CustomerGroups row is left naming a removed group. Each
        ' _Execute reloads the list, so the list is read twice here.
        _Execute("DELETE FROM CustomerGroups WHERE GroupID = ?", selected.GroupID.Value)
        _Execute("DELETE FROM Groups WHERE GroupID = ?", selected.GroupID.Value)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        DialogResult = If(_changed, DialogResult.OK, DialogResult.Cancel)
        Close()
    End Sub
End Class
End Namespace
