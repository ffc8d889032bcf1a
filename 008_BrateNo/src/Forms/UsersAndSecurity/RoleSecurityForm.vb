Imports System.Data.OleDb

Namespace BrateNo.Forms.UsersAndSecurity
''' <summary>
''' Adds a role (frmSecurity's Add) or edits one (LoadRole): its name, description and the rights
''' (Keys) it grants, kept in Roles and RoleKeys. A user holds the rights of every role he is in.
''' </summary>
Public Class RoleSecurityForm

    ''' <summary>The role being edited; 0 for a new role.</summary>
    Private _roleId As Integer

    ''' <summary>
    ''' Fills the rights list from Keys, ordered by name, with KeyName as the display text and
    ''' KeyID, as a string, as the value. The reader runs on SharedConnection without opening it, so
    ''' that connection must already be open.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Using cmd As New OleDbCommand("SELECT KeyID, KeyName FROM Keys ORDER BY KeyName", SharedConnection)
            Using rdr As OleDbDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    CheckedListBoxRights.Items.Add(New NameValuePair(rdr("KeyName").ToString(), rdr("KeyID").ToString()))
                End While
            End Using
        End Using
        CheckedListBoxRights.DisplayMember = "Name"
    End Sub

    ''' <summary>
    ''' A RoleID with no Roles row leaves the name and description boxes as they were. The role's
    ''' rights are then read as KeyID strings.
    ''' </summary>
    Public Sub LoadRole(ByVal roleId As Integer)
        _roleId = roleId
        Using cmd As New OleDbCommand("SELECT RoleName, Description FROM Roles WHERE RoleID = ?", SharedConnection)
            cmd.Parameters.AddWithValue("@RoleID", roleId)
            Using rdr As OleDbDataReader = cmd.ExecuteReader()
                If rdr.Read() Then
                    ' Appending "" turns a DBNull column into an empty string before it reaches
                    ' the text box.
                    TextBoxName.Text = rdr("RoleName") & ""
                    TextBoxDescription.Text = rdr("Description") & ""
                End If
            End Using
        End Using
        Dim keys As New List(Of String)
        Using cmd As New OleDbCommand("SELECT KeyID FROM RoleKeys WHERE RoleID = ?", SharedConnection)
            cmd.Parameters.AddWithValue("@RoleID", roleId)
            Using rdr As OleDbDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    keys.Add(rdr("KeyID").ToString())
                End While
            End Using
        End Using
        ' Every item is set either checked or unchecked, so rights from an earlier load do not
        ' linger. Ids are compared as strings ignoring case: a right with KeyID 7 is checked when
        ' RoleKeys holds 7 for this role.
        For i As Integer = 0 To CheckedListBoxRights.Items.Count - 1
            CheckedListBoxRights.SetItemChecked(i, keys.Contains(CType(CheckedListBoxRights.Items(i), NameValuePair).Value, StringComparer.OrdinalIgnoreCase))
        Next
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOK.Click
        ' A name that is blank after trimming stops the save before any database work.
        If TextBoxName.Text.Trim() = "" Then
            MessageBox.Show("Please enter a name for the role.", "Role", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ' The role row and its rights are written in one transaction, so either all of them are
        ' committed or none are.
        Using trans As OleDbTransaction = SharedConnection.BeginTransaction()
            If _roleId = 0 Then
                Using cmd As New OleDbCommand("INSERT INTO Roles (RoleName, Description) VALUES (?, ?); SELECT @@IDENTITY", SharedConnection, trans)
                    cmd.Parameters.AddWithValue("@RoleName", TextBoxName.Text.Trim())
                    cmd.Parameters.AddWithValue("@Description", TextBoxDescription.Text.Trim())
                    ' The scalar from the batch is stored as the new RoleID. The RoleKeys rows
                    ' below use it, and a later OK click updates this role instead of inserting
                    ' another.
                    _roleId = CInt(cmd.ExecuteScalar())
                End Using
            Else
                ' OleDb binds parameters by position, not by name, so the AddWithValue calls must
                ' follow the order of the ? marks.
                Using cmd As New OleDbCommand("UPDATE Roles SET RoleName = ?, Description = ? WHERE RoleID = ?", SharedConnection, trans)
                    cmd.Parameters.AddWithValue("@RoleName", TextBoxName.Text.Trim())
                    cmd.Parameters.AddWithValue("@Description", TextBoxDescription.Text.Trim())
                    cmd.Parameters.AddWithValue("@RoleID", _roleId)
                    cmd.ExecuteNonQuery()
                End Using
            End If
            ' The old rights are deleted before the checked ones are inserted, so unchecked rights
            ' disappear and no right is stored twice.
            Using cmd As New OleDbCommand("DELETE FROM RoleKeys WHERE RoleID = ?", SharedConnection, trans)
                cmd.Parameters.AddWithValue("@RoleID", _roleId)
                cmd.ExecuteNonQuery()
            End Using
            For Each right As NameValuePair In CheckedListBoxRights.CheckedItems
                Using cmd As New OleDbCommand("INSERT INTO RoleKeys (RoleID, KeyID) VALUES (?, ?)", SharedConnection, trans)
                    cmd.Parameters.AddWithValue("@RoleID", _roleId)
                    cmd.Parameters.AddWithValue("@KeyID", right.Value)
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
