Imports CSA.Titles.Extensions
Imports CSA.Titles.Data.Extensions
Imports System.Data.Linq
Imports System.Data.Linq.SqlClient
Imports CSA.Titles
Imports CSA.Titles.Data

Namespace BrateNo
''' <summary>
''' Dialog that lets the caller go ahead with an action on a protected VIN, either directly when
''' HasPermissions is set or after another user with the right role logs in; the caller sets the
''' four properties before showing it and reads DialogResult afterwards.
''' </summary>
Public Class AllowProtectedVinChangeForm
    Public Property HasPermissions As Boolean
    Public Property Action As String
    Public Property VIN As String
    Public Property TitleNumber As String

    Private Sub AllowProtectedVinChangeForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When _cancel is True, exactly one close attempt is blocked; it is then reset, so the
        ' next close goes through.
        e.Cancel = _cancel
        _cancel = False
    End Sub

    Private Sub AllowProtectedVinChangeForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' An empty TitleNumber leaves the number out of the caption, for example "Allow Edit for
        ' Title".
        Text = "Allow " & Action & " for Title" & If(TitleNumber = "", "", " #" & TitleNumber)

        VinProtectedLabel.Text = "The VIN: " & VIN & " is flagged as protected."

        Dim repository As New CSA.Titles.Data.Repository()
        Dim reasonText = "Reason: " & repository.ProtectedVinProvider.GetReason(VIN)

        ' The length includes the 8-character "Reason: " prefix, so the label shows 150 characters
        ' plus "... (more)", and the tooltip holds the whole text.
        If (reasonText.Length > 150) Then
            ReasonLabel.Text = reasonText.Substring(0, 150) & "... (more)"


            Dim toolTip As New ToolTip()
            toolTip.AutoPopDelay = 5000
            toolTip.InitialDelay = 750
            toolTip.ReshowDelay = 500
            toolTip.ShowAlways = True
            Dim ct = 0
            Dim toolTipText = ""

            For Each c In reasonText.ToCharArray()
                ct += 1
                ' Once at least 50 characters have been added since the last break, the next space
                ' becomes a newline plus three spaces of indent; other characters are always kept.
                If ct < 50 Or Not c = " " Then
                    toolTipText &= c
                Else
                    toolTipText &= Environment.NewLine & "   "
                    ct = 0
                End If
            Next

            toolTip.SetToolTip(ReasonLabel, toolTipText)

        Else
            ReasonLabel.Text = reasonText
        End If

        ' A user with permissions does not need the login panel, so it is hidden and the form
        ' shrinks from 257 to 170 pixels high.
        If HasPermissions Then
            WarningLabel.Text = "** You have permissions to make this change. **"
            AuthorizedPanel.Visible = False
            Me.Size = New Size(310, 170)
        Else
            WarningLabel.Text = "* This action requires approval from an authorized user."
            AuthorizedPanel.Visible = True
            Me.Size = New Size(310, 257)
        End If



    End Sub

    Private Sub AttemptLogin()
        If HasPermissions Then
            _cancel = False
            DialogResult = Windows.Forms.DialogResult.OK

        Else
            ' The typed password is hashed to compare with the stored value; the plain text is
            ' only checked when both it and the stored password are empty.
            Dim inputPassword = modMain.GetMD5Hash(PasswordTextBox.Text)
            Dim inputUsername = UsernameTextBox.Text

            Using sda As New ServerDataDC
                ' And binds tighter than OrElse, so an active user matches on either both
                ' passwords being empty or the stored password equalling the hash.
                Dim user = (From u In sda.Users
                           Where u.UserName = inputUsername AndAlso u.Active = True AndAlso
                           (u.Password = "" And PasswordTextBox.Text = "" OrElse
                           u.Password = inputPassword)).FirstOrDefault

                If user Is Nothing Then
                    WarningLabel.Text = "* Incorrect Login."
                    Beep()
                    Return
                End If


                ' Access is granted if any role of this user carries the key
                ' "titles_verify_protected_vin".
                Dim hasAccess = (From ur In sda.UserRoles Join rk In sda.RoleKeys On ur.RoleID Equals rk.RoleID
                        Where ur.UserID = CType(user.UserID, Integer?) And
                        rk.KeyID = "titles_verify_protected_vin").Any

                If hasAccess Then
                    DialogResult = Windows.Forms.DialogResult.OK
                    _cancel = False
                Else
                    WarningLabel.Text = "* Insufficient Privileges."
                    Beep()
                    ' On a failed check, _cancel stops the dialog from closing, so another login
                    ' can be tried.
                    _cancel = True
                End If

            End Using
        End If



    End Sub

    ''' <summary>
    ''' Pressing Enter in the password box does the same as clicking OK.
    ''' </summary>
    Private Sub PasswordTextBox_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles PasswordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            AttemptLogin()
        End If
    End Sub

    Dim _cancel As Boolean
    Private _originalCapsOn As Boolean? = Nothing
    ''' <summary>
    ''' Entering calls SetCaps with True and leaving calls it with False, and both calls pass the
    ''' same _originalCapsOn field.
    ''' </summary>
    Private Sub txtPassword_Enter(sender As Object, e As System.EventArgs) Handles PasswordTextBox.Enter
        modMain.SetCaps(True, _originalCapsOn)
    End Sub

    Private Sub txtPassword_Leave(sender As Object, e As System.EventArgs) Handles PasswordTextBox.Leave
        modMain.SetCaps(False, _originalCapsOn)
    End Sub

    Private Sub OkButton_Click(sender As System.Object, e As System.EventArgs) Handles OkButton.Click
        AttemptLogin()
    End Sub
End Class
End Namespace
