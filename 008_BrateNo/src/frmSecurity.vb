' Lists users and roles from the database and lets the user add, edit, clone and delete them. On
' load both list views are filled through SharedConnection, and each row's ID is stored in the
' item's Tag for the handlers that act on the selection. User dialogs (frmUser) and role dialogs
' (RoleSecurityForm) open modally, and the matching list is reloaded when a dialog returns OK.
' Deletes first run count queries to find associated rows. They then remove the main row and its
' dependent rows inside one transaction, on a connection each method opens from DBConStr and
' closes itself.
Imports System.Data.OleDb
Imports BrateNo.Forms.UsersAndSecurity

Namespace BrateNo
Public Class frmSecurity
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' Users are listed before roles; LoadUsers closes its reader in a Finally block before
    ''' LoadRoles opens another reader on the same SharedConnection.
    ''' </summary>
    Private Sub frmSecurity_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadUsers()
        LoadRoles()
    End Sub

    ''' <summary>
    ''' Clears and rebuilds the user list on every call. It is also called after any add, edit,
    ''' clone, delete or filter change.
    ''' </summary>
    Public Sub LoadUsers()
        Dim cmdReader As OleDbDataReader
        Dim lvwItem As ListViewItem
        Dim cmdToExecute As OleDbCommand
        Dim strSQL As String
        cmdToExecute = New OleDbCommand
        cmdToExecute.Connection = SharedConnection

        ' Both queries skip rows whose SystemUser is true but keep rows where it is NULL. Only the
        ' unchecked case also requires Active to be true.
        If chkShowInactiveUsers.Checked Then
            strSQL = "SELECT UserID, UserName, Active From Users WHERE (SystemUser IS NULL OR SystemUser != <TRUE />) ORDER BY UserName"
        Else
            strSQL = "SELECT UserID, UserName, Active From Users WHERE Active = <TRUE /> AND (SystemUser IS NULL OR SystemUser != <TRUE />) ORDER BY UserName"
        End If

        ' The user queries contain <TRUE /> markers, so the text goes through SQLCompat before it
        ' runs; the roles query at 73 has no marker and is used as written.
        cmdToExecute.CommandText = SQLCompat(strSQL)

        ' The reader is opened before the Try, so the Finally block only runs once there is a
        ' reader to close.
        cmdReader = cmdToExecute.ExecuteReader()

        Try
        ListViewUsers.BeginUpdate()
        ListViewUsers.Items.Clear()

        Do While cmdReader.Read()


            lvwItem = New ListViewItem()
            With lvwItem


                .Text = cmdReader("UserName")
                ' UserID goes into Tag; edit, clone and delete all read the selected user's ID
                ' from here.
                .Tag = cmdReader("UserID")
                ' Inactive users can only appear when inactive users are shown; they are grayed
                ' and use the "deleted" icon.
                If cmdReader("Active") = False Then
                    .ForeColor = Color.Gray
                    .ImageKey = "deleted"
                Else
                    .ImageKey = "user"
                End If
            End With 'lvwItem
            ListViewUsers.Items.Add(lvwItem)
        Loop

        Finally
        ListViewUsers.EndUpdate()
        cmdReader.Close()
        End Try

        ' The list was just cleared, so nothing is selected; the buttons stay off until
        ' SelectedIndexChanged turns them back on.
        ButtonEditUser.Enabled = False
        ButtonDeleteUser.Enabled = False
        ButtonCloneUser.Enabled = False
    End Sub

    ''' <summary>
    ''' Rebuilds the role list, storing RoleID in each item's Tag for editing and deleting.
    ''' </summary>
    Public Sub LoadRoles()
        Dim cmdReader As OleDbDataReader
        Dim lvwItem As ListViewItem
        Dim cmdToExecute As OleDbCommand
        Dim strSQL As String
        cmdToExecute = New OleDbCommand
        cmdToExecute.Connection = SharedConnection

        strSQL = "SELECT * From Roles ORDER BY RoleName"
        cmdToExecute.CommandText = strSQL

        cmdReader = cmdToExecute.ExecuteReader()

        lvwRoles.BeginUpdate()
        lvwRoles.Items.Clear()

        Do While cmdReader.Read()
            lvwItem = New ListViewItem()
            With lvwItem
                .Text = cmdReader("RoleName")
                .ImageKey = "group"
                .Tag = cmdReader("RoleID")
            End With
            lvwRoles.Items.Add(lvwItem)
        Loop

        lvwRoles.EndUpdate()
        cmdReader.Close()
    End Sub

    Private Sub btnAddUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddUser.Click
        Dim frmAddUser As frmUser
        frmAddUser = New frmUser
        ' The list is reloaded only on OK, so a cancelled dialog leaves the current list and
        ' selection alone.
        If frmAddUser.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LoadUsers()
        End If
    End Sub

    Private Sub lvwUsers_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewUsers.DoubleClick
        ' Double-click reuses the edit button's handler, so both follow the same selection check.
        Me.ButtonEditUser.PerformClick()
    End Sub

    Private Sub btnEditUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEditUser.Click
        If ListViewUsers.SelectedItems.Count > 0 Then
            Dim frmEditUse As frmUser
            frmEditUse = New frmUser
            ' False asks frmUser to edit this user; the clone handler at 386 passes True with the
            ' same Tag.
            frmEditUse.EditUser(ListViewUsers.SelectedItems(0).Tag, False)
            If frmEditUse.ShowDialog() = Windows.Forms.DialogResult.OK Then
                LoadUsers()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens the role editor for the first selected role; its result is not checked and the role
    ''' list is not reloaded afterwards.
    ''' </summary>
    Private Sub btnEditRole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditRole.Click
        Dim frmTemp As BrateNo.Forms.UsersAndSecurity.RoleSecurityForm
        If lvwRoles.SelectedItems.Count > 0 Then
            frmTemp = New BrateNo.Forms.UsersAndSecurity.RoleSecurityForm
            frmTemp.LoadRole(lvwRoles.SelectedItems(0).Tag)
            frmTemp.ShowDialog()
        End If
    End Sub

    Private Sub lvwRoles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwRoles.DoubleClick
        Me.btnEditRole.PerformClick()
    End Sub

    Private Sub btnAddRole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddRole.Click
        Dim frmTemp As BrateNo.Forms.UsersAndSecurity.RoleSecurityForm
        frmTemp = New BrateNo.Forms.UsersAndSecurity.RoleSecurityForm
        If frmTemp.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LoadRoles()
        End If
    End Sub

    ''' <summary>
    ''' Any change to the checkbox re-queries, because the filter is applied in SQL rather than on
    ''' the loaded items.
    ''' </summary>
    Private Sub chkShowInactiveUsers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowInactiveUsers.CheckedChanged
        LoadUsers()
    End Sub

    ''' <summary>
    ''' Acts only when exactly one user is selected. A user with associated rows cannot be deleted.
    ''' Otherwise the user must confirm in a Yes/No prompt whose default is No, and only then is the
    ''' user removed and the list reloaded.
    ''' </summary>
    Sub DeleteSelectedUser()
        Dim SelectedItem As ListViewItem
        Dim UserID As Integer
        Dim EventReturn As DialogResult
        If ListViewUsers.SelectedItems.Count = 1 Then
            SelectedItem = ListViewUsers.SelectedItems(0)
            ' Val turns the Tag value into a number for the integer UserID.
            UserID = Val(SelectedItem.Tag)

            If IsUserAssociated(UserID) Then
                MessageBox.Show("This user is associated with documents and/or receipts and cannot be deleted.", "Delete User", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                EventReturn = MessageBox.Show("Do you want to permanently delete this user?", "Delete User", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If EventReturn = Windows.Forms.DialogResult.Yes Then
                    DeleteUser(UserID)
                    LoadUsers()
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Runs four deletes on one transaction: the Users row, then the user's UserDept, UserRoles and
    ''' Options rows. If any statement fails, all four are rolled back and the exception is rethrown
    ''' to the caller. Because UserID is an Integer, the concatenated SQL contains only its digits.
    ''' </summary>
    Sub DeleteUser(ByVal UserID As Integer)
        Dim cmdToExecute As OleDbCommand
        Dim cnnOBJConn As OleDbConnection

        cnnOBJConn = New OleDbConnection
        cmdToExecute = New OleDbCommand

        cnnOBJConn.ConnectionString = DBConStr

        cnnOBJConn.Open()

        Dim trnTemp As OleDbTransaction
        Dim strTempSQL As String

        trnTemp = cnnOBJConn.BeginTransaction
        Try

        cmdToExecute.Connection = cnnOBJConn
        cmdToExecute.Transaction = trnTemp

        strTempSQL = "DELETE FROM Users WHERE UserID = " & UserID
        cmdToExecute.CommandText = strTempSQL
        cmdToExecute.ExecuteNonQuery()

        strTempSQL = "DELETE FROM UserDept WHERE UserID = " & UserID
        cmdToExecute.CommandText = strTempSQL
        cmdToExecute.ExecuteNonQuery()

        strTempSQL = "DELETE FROM UserRoles WHERE UserID = " & UserID
        cmdToExecute.CommandText = strTempSQL
        cmdToExecute.ExecuteNonQuery()

        strTempSQL = "DELETE FROM Options WHERE UserID = " & UserID
        cmdToExecute.CommandText = strTempSQL
        cmdToExecute.ExecuteNonQuery()

        trnTemp.Commit()
        Catch
            trnTemp.Rollback()
            Throw
        Finally
        ' The Finally block runs after a commit or a rollback, so the transaction, command and
        ' connection are released on both paths.
        trnTemp.Dispose()

        cmdToExecute.Dispose()
        cnnOBJConn.Close()
        cnnOBJConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Adds up three counts and returns True when the total is above zero. The counts are Documents
    ''' rows where the user is creator or last modifier, Receipts rows, and EventLog rows. For
    ''' example, 0 documents, 2 receipts and 0 log entries give a total of 2, so the result is True.
    ''' </summary>
    Function IsUserAssociated(ByVal UserID As Integer) As Boolean
        Dim cmdToExecute As OleDbCommand
        Dim cnnOBJConn As OleDbConnection
        Dim intDocCount, intRecCount As Integer

        cnnOBJConn = New OleDbConnection
        cmdToExecute = New OleDbCommand
        intDocCount = 0
        intRecCount = 0
        cnnOBJConn.ConnectionString = DBConStr
        cnnOBJConn.Open()

        Try
        cmdToExecute.Connection = cnnOBJConn

        Dim strTempSQL As String

        strTempSQL = "SELECT COUNT(*) AS DocCount FROM Documents WHERE CreatorID = " & UserID & " OR LastModID = " & UserID
        cmdToExecute.CommandText = strTempSQL
        ' Appending "" turns a null scalar into an empty string, which Val reads as 0, so a
        ' missing count adds nothing to the total.
        intDocCount = Val(cmdToExecute.ExecuteScalar & "")

        intRecCount = intRecCount + intDocCount

        strTempSQL = "SELECT COUNT(*) AS RecCount FROM Receipts WHERE UserID = " & UserID
        cmdToExecute.CommandText = strTempSQL
        ' intDocCount is reused as the holder for each count; intRecCount carries the running
        ' total.
        intDocCount = Val(cmdToExecute.ExecuteScalar & "")

        intRecCount = intRecCount + intDocCount

        strTempSQL = "SELECT COUNT(*) AS LogCount FROM EventLog WHERE UserID = " & UserID
        cmdToExecute.CommandText = strTempSQL
        intDocCount = Val(cmdToExecute.ExecuteScalar & "")

        intRecCount = intRecCount + intDocCount

        Finally
        cmdToExecute.Dispose()
        cnnOBJConn.Close()
        cnnOBJConn.Dispose()
        End Try

        If intRecCount > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub btnDeleteUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteUser.Click
        DeleteSelectedUser()
    End Sub

    ''' <summary>
    ''' Unlike deleting a user, associations do not block this. They only change the prompt, because
    ''' DeleteRole also removes the role's UserRoles rows.
    ''' </summary>
    Sub DeleteSelectedRole()
        Dim SelectedItem As ListViewItem
        Dim RoleID As Integer
        Dim EventReturn As DialogResult

        If lvwRoles.SelectedItems.Count = 1 Then
            SelectedItem = lvwRoles.SelectedItems(0)
            ' Appending "" lets a Nothing Tag become an empty string, which Val reads as 0.
            RoleID = Val(SelectedItem.Tag & "")
            Dim M As String

            If IsRoleAssociated(RoleID) Then
                M = "This role is associated with one or more users." & Environment.NewLine & _
                    Environment.NewLine & _
                    "Do you want to permanently delete this role and unassign those users from it?"
            Else
                M = "Do you want to permanently delete this role?"
            End If

            EventReturn = MessageBox.Show(M, "Delete Role", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            If EventReturn = Windows.Forms.DialogResult.Yes Then
                DeleteRole(RoleID)
                LoadRoles()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Deletes the Roles row, its UserRoles assignments and its RoleKeys rows in one transaction. A
    ''' failure in any of the three rolls all of them back and rethrows.
    ''' </summary>
    Sub DeleteRole(ByVal RoleID As Integer)
        Dim cmdToExecute As OleDbCommand
        Dim cnnOBJConn As OleDbConnection

        cnnOBJConn = New OleDbConnection
        cmdToExecute = New OleDbCommand

        cnnOBJConn.ConnectionString = DBConStr
        cnnOBJConn.Open()

        Dim trnTemp As OleDbTransaction
        Dim strTempSQL As String

        trnTemp = cnnOBJConn.BeginTransaction
        Try

        cmdToExecute.Connection = cnnOBJConn
        cmdToExecute.Transaction = trnTemp

        strTempSQL = "DELETE FROM Roles WHERE RoleID = " & RoleID
        cmdToExecute.CommandText = strTempSQL
        cmdToExecute.ExecuteNonQuery()

        strTempSQL = "DELETE FROM UserRoles WHERE RoleID = " & RoleID
        cmdToExecute.CommandText = strTempSQL
        cmdToExecute.ExecuteNonQuery()

        strTempSQL = "DELETE FROM RoleKeys WHERE RoleID = " & RoleID
        cmdToExecute.CommandText = strTempSQL
        cmdToExecute.ExecuteNonQuery()

        'Time to commit these changes
        trnTemp.Commit()
        Catch
            trnTemp.Rollback()
            Throw
        Finally
        trnTemp.Dispose()

        cmdToExecute.Dispose()
        cnnOBJConn.Close()
        cnnOBJConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Counts the UserRoles rows for the role. Any count above zero means at least one user holds
    ''' the role.
    ''' </summary>
    Function IsRoleAssociated(ByVal RoleID As Integer) As Boolean
        Dim cmdToExecute As OleDbCommand
        Dim cnnOBJConn As OleDbConnection
        Dim intUserCount As Integer

        cnnOBJConn = New OleDbConnection
        cmdToExecute = New OleDbCommand

        cnnOBJConn.ConnectionString = DBConStr
        cnnOBJConn.Open()

        cmdToExecute.Connection = cnnOBJConn


        Dim strTempSQL As String

        strTempSQL = "SELECT COUNT(*) AS UserCount FROM UserRoles WHERE RoleID = " & RoleID
        cmdToExecute.CommandText = strTempSQL
        intUserCount = Val(cmdToExecute.ExecuteScalar & "")

        cmdToExecute.Dispose()
        cnnOBJConn.Close()
        cnnOBJConn.Dispose()


        If intUserCount > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub btnDeleteRoll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteRoll.Click
        DeleteSelectedRole()
    End Sub

    ''' <summary>
    ''' The buttons turn on when one or more users are selected, but DeleteSelectedUser acts only
    ''' when exactly one is selected.
    ''' </summary>
    Private Sub ListViewUsers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewUsers.SelectedIndexChanged
        ButtonEditUser.Enabled = (ListViewUsers.SelectedItems.Count > 0)
        ButtonDeleteUser.Enabled = (ListViewUsers.SelectedItems.Count > 0)
        ButtonCloneUser.Enabled = (ListViewUsers.SelectedItems.Count > 0)
    End Sub

    Private Sub ButtonCloneUser_Click(sender As Object, e As System.EventArgs) Handles ButtonCloneUser.Click
        If ListViewUsers.SelectedItems.Count > 0 Then
            Dim frmTheUser As New frmUser
            ' True asks frmUser to start from the selected user's data as a clone; the list is
            ' reloaded only if the dialog returns OK.
            frmTheUser.EditUser(ListViewUsers.SelectedItems(0).Tag, True)
            If frmTheUser.ShowDialog() = Windows.Forms.DialogResult.OK Then
                LoadUsers()
            End If
        End If
    End Sub
End Class
End Namespace
