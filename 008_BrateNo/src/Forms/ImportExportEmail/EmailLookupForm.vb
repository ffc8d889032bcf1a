Namespace BrateNo.Forms.ImportExportEmail
''' <summary>
''' Picks one of the signed-in user's saved email addresses for the email forms' To, CC and BCC
''' boxes; SelectedAddress holds it after OK.
''' </summary>
Public Class EmailLookupForm
    Inherits Form

    ''' <summary>
    ''' Each address is shown by its DisplayText property, while SelectedAddress returns its
    ''' EmailAddress.
    ''' </summary>
    Friend WithEvents ListBoxAddresses As New ListBox With {.Dock = DockStyle.Fill, .DisplayMember = "DisplayText"}
    Friend WithEvents ButtonOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
    Friend WithEvents ButtonCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        ' Right-to-left flow puts Cancel, added first, at the right edge with OK to its left.
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 34}
        buttons.Controls.AddRange({ButtonCancel, ButtonOK})
        Controls.Add(ListBoxAddresses)
        Controls.Add(buttons)
        Text = "Email Addresses"
        ClientSize = New Size(320, 300)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        AcceptButton = ButtonOK
        CancelButton = ButtonCancel
        ' The addresses are loaded once, when the form is built, for the user signed in at that
        ' time.
        ListBoxAddresses.DataSource = New Services.UserService(SqlConnectionString).GetUserEmailAddressListing(CurrentUser.UserID)
    End Sub

    Public ReadOnly Property SelectedAddress As String
        Get
            Dim address = TryCast(ListBoxAddresses.SelectedItem, BrateNo.Common.POCO.EmailAddress)
            ' Gives an empty string when nothing is selected, so a caller can test for no choice.
            Return If(address Is Nothing, String.Empty, address.EmailAddress)
        End Get
    End Property

    Private Sub ListBoxAddresses_DoubleClick(sender As Object, e As EventArgs) Handles ListBoxAddresses.DoubleClick
        ' Setting DialogResult closes the modal dialog, so a double click accepts the address
        ' under the selection.
        DialogResult = DialogResult.OK
    End Sub
End Class
End Namespace
