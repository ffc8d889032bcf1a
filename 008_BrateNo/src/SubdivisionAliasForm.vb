' Lets a user list, add and delete the text aliases stored for one subdivision, chosen by
' SubdivisionId, which a caller must set before calling BindAliases. Add and delete each open a
' fresh ServerDataDC context, submit the change at once, then call BindAliases to reload the list
' from the database. BindAliases also clears the selection and disables the delete button, which
' the selection-changed handler re-enables.
Namespace BrateNo
Public Class SubdivisionAliasForm

    Public Property SubdivisionId As Integer


    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub AliasListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AliasListBox.SelectedIndexChanged

        ' Delete stays enabled only while an item is selected, so DeleteButton_Click has a value
        ' to remove.
        If AliasListBox.SelectedItem Is Nothing Then
            DeleteButton.Enabled = False
        Else
            DeleteButton.Enabled = True
        End If
    End Sub

    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        If IsFormValid() = False Then
            Exit Sub
        End If
        Dim ctx As New ServerDataDC
        ' The alias text is stored as typed, not trimmed; the trim only applies to the emptiness
        ' check in IsFormValid.
        Dim sa = New SubdivisionAlias() With {.SubdivisionID = SubdivisionId, .AliasText = SubdivisionAliasTextBox.Text}
        ctx.SubdivisionAlias.InsertOnSubmit(sa)
        ctx.SubmitChanges()
        SubdivisionAliasTextBox.Text = ""
        BindAliases()

    End Sub

    Private Sub DeleteButton_Click(sender As Object, e As EventArgs) Handles DeleteButton.Click
        If AliasListBox.SelectedItems IsNot Nothing AndAlso AliasListBox.SelectedItems.Count > 0 Then
            Dim ctx As New ServerDataDC
            ' The selected value is read as an alias ID and matched against AliasID.
            Dim selectedValue = CInt(AliasListBox.SelectedValue)
            Dim alias1 As SubdivisionAlias = (From sa In ctx.SubdivisionAlias Where sa.AliasID = selectedValue).FirstOrDefault
            ctx.SubdivisionAlias.DeleteOnSubmit(alias1)
            ctx.SubmitChanges()
            BindAliases()
        End If
    End Sub

    Public Sub BindAliases()
        Dim ctx As New ServerDataDC
        Dim aliases = From a In ctx.SubdivisionAlias Where a.SubdivisionID = SubdivisionId
        Me.AliasListBox.DataSource = aliases.ToList
        Me.AliasListBox.SelectedItems.Clear()
        Me.DeleteButton.Enabled = False

    End Sub

    Public Function IsFormValid() As Boolean
        Dim returnBool As Boolean = True
        Dim warnList As New frmWarnList

        If SubdivisionAliasTextBox.Text.Trim = "" Then
            warnList.AddWarning("Please enter an alias.", True, -1)
            returnBool = False
        End If

        ' A blank alias raises one warning; choosing OK in the warning dialog returns True,
        ' letting the add go ahead anyway.
        If returnBool = False Then
            Dim dr As DialogResult = warnList.ShowDialog(Me)
            If dr = Windows.Forms.DialogResult.OK Then
                returnBool = True
            End If
        End If

        Return returnBool
    End Function

End Class
End Namespace
