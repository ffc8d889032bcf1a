Imports System.Data.OleDb

Namespace BrateNo
''' <summary>
''' Adds a user (frmSecurity's Add), edits one (EditUser) or makes a new user like an existing one
''' (EditUser with clone: the roles, departments and active flag are taken, the name and password
''' are not). The user is kept in Users, his roles in UserRoles and his departments in UserDept; the
''' password is stored as its MD5 hash, as the login compares it.
''' </summary>
Public Class frmUser

    ''' <summary>The user being edited; 0 for a new user.</summary>
    Private _userId As Integer
    ''' <summary>The department the loaded user works in by default.</summary>
    Private _defaultDeptId As String = ""

    Public Sub New()
        InitializeComponent()
        CheckBoxActive.Checked = True
        _FillList(CheckedListBoxRoles, "SELECT RoleID, RoleName FROM Roles ORDER BY RoleName")
        _FillList(CheckedListBoxDepartments, "SELECT DeptID, DeptName FROM Departments WHERE Active = <TRUE /> ORDER BY DeptName")
    End Sub

    Private Sub _FillList(ByVal list As CheckedListBox, ByVal sql As String)
        Using cmd As New OleDbCommand(SQLCompat(sql), SharedConnection)
            Using rdr As OleDbDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    list.Items.Add(New NameValuePair(rdr(1).ToString(), rdr(0).ToString()))
                End While
            End Using
        End Using
        list.DisplayMember = "Name"
    End Sub

    ''' <summary>Ticks the list's items whose value the query returns for the user.</summary>
    Private Sub _CheckList(ByVal list As CheckedListBox, ByVal sql As String, ByVal userId As Integer)
        Dim values As New List(Of String)
        Using cmd As New OleDbCommand(sql, SharedConnection)
            cmd.Parameters.AddWithValue("@UserID", userId)
            Using rdr As OleDbDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    values.Add(rdr(0).ToString())
                End While
            End Using
        End Using
        For i As Integer = 0 To list.Items.Count - 1
            list.SetItemChecked(i, values.Contains(CType(list.Items(i), NameValuePair).Value))
        Next
    End Sub

    Public Sub EditUser(ByVal userId As Integer, ByVal clone As Boolean)
        _userId = If(clone, 0, userId)
        Using cmd As New OleDbCommand("SELECT UserName, FullName, Active FROM Users WHERE UserID = ?", SharedConnection)
            cmd.Parameters.AddWithValue("@UserID", userId)
            Using rdr As OleDbDataReader = cmd.ExecuteReader()
                If rdr.Read() Then
                    If Not clone Then
                        TextBoxUserName.Text = rdr("UserName") & ""
                        TextBoxFullName.Text = rdr("FullName") & ""
                    End If
                    CheckBoxActive.Checked = Not IsDBNull(rdr("Active")) AndAlso CBool(rdr("Active"))
                End If
            End Using
        End Using
        _CheckList(CheckedListBoxRoles, "SELECT RoleID FROM UserRoles WHERE UserID = ?", userId)
        _CheckList(CheckedListBoxDepartments, "SELECT DeptID FROM UserDept WHERE UserID = ?", userId)
        Using cmd As New OleDbCommand(SQLCompat("SELECT DeptID FROM UserDept WHERE UserID = ? AND [Default] = <TRUE />"), SharedConnection)
            cmd.Parameters.AddWithValue("@UserID", userId)
            _defaultDeptId = cmd.ExecuteScalar() & ""
        End Using
    End Sub

    ''' <summary>The name is required and taken by no other user; a new user needs a password, and
    ''' a password must match its confirmation. A blank password on an existing user keeps his
    ''' password.</summary>
    Private Function _IsValid() As Boolean
        Dim message As String = ""
        If TextBoxUserName.Text.Trim() = "" Then
            message = "Please enter a user name."
        ElseIf TextBoxPassword.Text <> TextBoxConfirmPassword.Text Then
            message = "The password and its confirmation do not match."
        ElseIf _userId = 0 AndAlso TextBoxPassword.Text = "" Then
            message = "Please enter a password for the new user."
        Else
            Using cmd As New OleDbCommand("SELECT COUNT(*) FROM Users WHERE UserName = ? AND UserID <> ?", SharedConnection)
                cmd.Parameters.AddWithValue("@UserName", TextBoxUserName.Text.Trim())
                cmd.Parameters.AddWithValue("@UserID", _userId)
                If CInt(cmd.ExecuteScalar()) > 0 Then message = "Another user already has this user name."
            End Using
        End If
        If message = "" Then Return True
        MessageBox.Show(message, "User", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return False
    End Function

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOK.Click
        If Not _IsValid() Then Return
        Using trans As OleDbTransaction = SharedConnection.BeginTransaction()
            Dim sql As String
            If _userId = 0 Then
                sql = "INSERT INTO Users (UserName, FullName, Active, Password) VALUES (?, ?, ?, ?); SELECT @@IDENTITY"
            ElseIf TextBoxPassword.Text = "" Then
                sql = "UPDATE Users SET UserName = ?, FullName = ?, Active = ? WHERE UserID = ?"
            Else
                sql = "UPDATE Users SET UserName = ?, FullName = ?, Active = ?, Password = ? WHERE UserID = ?"
            End If
            Using cmd As New OleDbCommand(sql, SharedConnection, trans)
                cmd.Parameters.AddWithValue("@UserName", TextBoxUserName.Text.Trim())
                cmd.Parameters.AddWithValue("@FullName", TextBoxFullName.Text.Trim())
                cmd.Parameters.AddWithValue("@Active", CheckBoxActive.Checked)
                If TextBoxPassword.Text <> "" Then cmd.Parameters.AddWithValue("@Password", GetMD5Hash(TextBoxPassword.Text))
                If _userId = 0 Then
                    _userId = CInt(cmd.ExecuteScalar())
                Else
                    cmd.Parameters.AddWithValue("@UserID", _userId)
                    cmd.ExecuteNonQuery()
                End If
            End Using

            For Each sql In {"DELETE FROM UserRoles WHERE UserID = ?", "DELETE FROM UserDept WHERE UserID = ?"}
                Using cmd As New OleDbCommand(sql, SharedConnection, trans)
                    cmd.Parameters.AddWithValue("@UserID", _userId)
                    cmd.ExecuteNonQuery()
                End Using
            Next
            For Each role As NameValuePair In CheckedListBoxRoles.CheckedItems
                Using cmd As New OleDbCommand("INSERT INTO UserRoles (UserID, RoleID) VALUES (?, ?)", SharedConnection, trans)
                    cmd.Parameters.AddWithValue("@UserID", _userId)
                    cmd.Parameters.AddWithValue("@RoleID", CInt(role.Value))
                    cmd.ExecuteNonQuery()
                End Using
            Next
            ' The user's default department stays his default while it is ticked; otherwise the
            ' first ticked department becomes it.
            Dim departments = CheckedListBoxDepartments.CheckedItems.Cast(Of NameValuePair)().ToList()
            Dim defaultDepartment = If(departments.FirstOrDefault(Function(d) d.Value = _defaultDeptId), departments.FirstOrDefault())
            For Each department As NameValuePair In departments
                Using cmd As New OleDbCommand("INSERT INTO UserDept (UserID, DeptID, [Default]) VALUES (?, ?, ?)", SharedConnection, trans)
                    cmd.Parameters.AddWithValue("@UserID", _userId)
                    cmd.Parameters.AddWithValue("@DeptID", CInt(department.Value))
                    cmd.Parameters.AddWithValue("@Default", department Is defaultDepartment)
                    cmd.ExecuteNonQuery()
                End Using
            Next
            trans.Commit()
        End Using
        DialogResult = DialogResult.OK
        Close()
    End Sub

End Class
End Namespace
