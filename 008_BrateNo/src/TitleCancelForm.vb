' Dialog that asks for a cancel date and time and returns it through SelectedCancelDateTime once
' the caller sees an OK result. Set FormTitle before showing the form, because Load copies it to
' the caption and validation messages use it as their title.
Namespace BrateNo
Public Class TitleCancelForm
    Inherits BratenoFormTemplate

    Private _selectedDate As DateTime
    Property FormTitle As String
    ReadOnly Property SelectedCancelDateTime As DateTime
        Get
            Return _selectedDate
        End Get
    End Property


    Private Sub OKButton_Click(sender As System.Object, e As System.EventArgs) Handles OKButton.Click
        ' Joins the picker's date text and the typed time with a space and parses them using the
        ' current culture; on failure the dialog stays open.
        If Not DateTime.TryParse(CancelDatePicker.Text & " " & CancelTimeText.Text, _selectedDate) Then
            MessageBox.Show("Please enter a valid cancel date and time", FormTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            DialogResult = Windows.Forms.DialogResult.OK
            Close()
        End If
    End Sub

    Private Sub CancelButton_Click(sender As System.Object, e As System.EventArgs) Handles CancelButton.Click
        ' No DialogResult is set here, so closing a modal form reports Cancel.
        Close()
    End Sub

    Private Sub TitleCancelForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Pre-fills the current time so the user only edits it when needed.
        CancelTimeText.Text = Now.ToShortTimeString
        Me.Text = FormTitle
    End Sub
End Class
End Namespace
