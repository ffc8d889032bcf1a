''' <summary>
''' Dialog that closes with OK only once the County ID field holds a positive number.
''' </summary>
Public Class frmOptions

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Val(txtCountyID.Text) > 0 Then
            ' Val keeps only the leading number, so "42abc" is stored back as "42".
            txtCountyID.Text = Val(txtCountyID.Text)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            MessageBox.Show("You must enter a numeric County ID used by DALDADEX to identify your exported data.", "County ID Required", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCountyID.Focus()
        End If
    End Sub

End Class
