' A dialog that collects a title type and title number; the caller reads TitleType and TitleNumber
' once DialogResult is OK. OK closes the form only when a type is selected and the number is not
' blank; otherwise it shows ValidationLabel and stays open.
Imports CSA.Titles.Domain

Namespace BrateNo
Public Class SelectTitleOptionsForm

    Public ReadOnly Property TitleType() As TitleTypes
        Get
            ' Any other combo text, including an empty one, falls back to Regular.
            Select Case TitleTypeComboBox.Text
                Case "Regular"
                    Return TitleTypes.Regular
                Case "Watercraft"
                    Return TitleTypes.Watercraft
                Case Else
                    Return TitleTypes.Regular
            End Select
        End Get
    End Property

    Public ReadOnly Property TitleNumber() As String
        Get
            Return TitleNumberTextBox.Text
        End Get
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' A whitespace-only number counts as blank, but TitleNumber still returns the untrimmed
        ' text.
        If TitleTypeComboBox.SelectedIndex > -1 And Not TitleNumberTextBox.Text.Trim = "" Then
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ValidationLabel.Visible = True
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
End Namespace
