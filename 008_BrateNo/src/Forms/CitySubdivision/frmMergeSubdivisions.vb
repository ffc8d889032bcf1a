Namespace BrateNo.Forms.CitySubdivision
''' <summary>
''' Merges subdivisions into one: the legals, aliases and units of each subdivision ticked move to
''' the one kept, and the ticked ones are removed. With bCitySubs only the subdivisions of the city
''' iCitySubs are offered, otherwise all of them. Closes with OK when a merge was made.
''' </summary>
Public Class frmMergeSubdivisions
    Inherits Form

    ''' <summary>
    ''' bCitySubs and iCitySubs must be set before the form is shown, because Load reads them to
    ''' build its query.
    ''' </summary>
    Public bCitySubs As Boolean
    Public iCitySubs As Integer

    ''' <summary>
    ''' CheckOnClick ticks an item with one click instead of select-then-click.
    ''' </summary>
    Private ReadOnly lstMerge As New CheckedListBox With {.Name = "lstMerge", .Location = New Point(12, 28), .Size = New Size(300, 214), .CheckOnClick = True}
    ''' <summary>
    ''' DropDownList lets the subdivision kept be only one of those loaded.
    ''' </summary>
    Private ReadOnly cboKeep As New ComboBox With {.Name = "cboKeep", .Location = New Point(12, 268), .Size = New Size(300, 21), .DropDownStyle = ComboBoxStyle.DropDownList}
    Private WithEvents btnMerge As New Button With {.Name = "btnMerge", .Text = "Merge", .Location = New Point(156, 300), .Size = New Size(75, 23)}
    ''' <summary>
    ''' Its DialogResult closes the dialog with Cancel, with no handler needed.
    ''' </summary>
    Private WithEvents btnCancel As New Button With {.Name = "btnCancel", .Text = "Cancel", .Location = New Point(237, 300), .Size = New Size(75, 23), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Merge Subdivisions"
        ClientSize = New Size(324, 335)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        CancelButton = btnCancel
        Controls.AddRange(New Control() {New Label With {.Text = "Subdivisions to merge:", .Location = New Point(12, 9), .AutoSize = True}, lstMerge,
                                         New Label With {.Text = "Merge into:", .Location = New Point(12, 250), .AutoSize = True}, cboKeep, btnMerge, btnCancel})
    End Sub

    Private Sub frmMergeSubdivisions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim subdivisions As New DataTable
        ' The CityID filter and its parameter are added together; OleDb matches "?" parameters by
        ' position.
        Using cn As New OleDb.OleDbConnection(DBConStr), cmd As New OleDb.OleDbCommand("SELECT SubdivisionID, SubdivisionName FROM Subdivisions" & If(bCitySubs, " WHERE CityID = ?", "") & " ORDER BY SubdivisionName", cn)
            If bCitySubs Then cmd.Parameters.AddWithValue("?", iCitySubs)
            Using adapter As New OleDb.OleDbDataAdapter(cmd)
                adapter.Fill(subdivisions)
            End Using
        End Using
        lstMerge.DisplayMember = "SubdivisionName"
        lstMerge.ValueMember = "SubdivisionID"
        lstMerge.DataSource = subdivisions
        cboKeep.DisplayMember = "SubdivisionName"
        cboKeep.ValueMember = "SubdivisionID"
        ' The combo gets a copy of the table, so picking the one to keep does not move the list's
        ' current row, which shared binding to one table would do.
        cboKeep.DataSource = subdivisions.Copy()
    End Sub

    Private Sub btnMerge_Click(sender As Object, e As EventArgs) Handles btnMerge.Click
        ' An empty list leaves nothing selected, and the click then does nothing.
        If cboKeep.SelectedValue Is Nothing Then Return
        Dim keep As Integer = CInt(cboKeep.SelectedValue)
        ' The kept subdivision is dropped from those ticked, so ticking it too never deletes it:
        ' ticking 3, 5 and 7 and keeping 5 merges 3 and 7.
        Dim merged = lstMerge.CheckedItems.Cast(Of DataRowView).Select(Function(r) CInt(r("SubdivisionID"))).Where(Function(id) id <> keep).ToList()
        If merged.Count = 0 Then
            MessageBox.Show("Please tick the subdivisions to merge into " & cboKeep.Text & ".", "Merge Subdivisions", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Using cn As New OleDb.OleDbConnection(DBConStr)
            cn.Open()
            Dim transaction = cn.BeginTransaction()
            For Each subdivisionId In merged
                ' Table names are fixed literals; the keep ID is added first and the old ID
                ' second, matching the SET and WHERE placeholders.
                For Each table In {"Legals", "SubdivisionAliases", "SubdivisionUnits"}
                    Using cmd As New OleDb.OleDbCommand("UPDATE " & table & " SET SubdivisionID = ? WHERE SubdivisionID = ?", cn, transaction)
                        cmd.Parameters.AddWithValue("?", keep)
                        cmd.Parameters.AddWithValue("?", subdivisionId)
                        cmd.ExecuteNonQuery()
                    End Using
                Next
                ' A subdivision is deleted only after its legals, aliases and units point to the
                ' kept one.
                Using cmd As New OleDb.OleDbCommand("DELETE FROM Subdivisions WHERE SubdivisionID = ?", cn, transaction)
                    cmd.Parameters.AddWithValue("?", subdivisionId)
                    cmd.ExecuteNonQuery()
                End Using
            Next
            ' All updates and deletes run in one transaction and become final together here.
            transaction.Commit()
        End Using
        ' OK is returned only after the commit, so the caller can reload subdivisions on OK.
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
End Namespace
