Namespace BrateNo
    ''' <summary>
    ''' Lists the problems a check found before a save. Critical ones must be fixed: only when none
    ''' is critical can the user go on anyway (OK); Cancel goes back to the form.
    ''' </summary>
    Public Class frmWarnList

        Private _hasCritical As Boolean = False

        ''' <summary>
        ''' Adds a warning; a critical one stops the user from going on. index is the place in the
        ''' list, -1 for the end.
        ''' </summary>
        Public Sub AddWarning(ByVal text As String, ByVal critical As Boolean, ByVal index As Integer)
            Dim item As New ListViewItem(text) With {.ForeColor = If(critical, Color.DarkRed, SystemColors.WindowText)}
            If index < 0 OrElse index >= lvWarnings.Items.Count Then
                lvWarnings.Items.Add(item)
            Else
                lvWarnings.Items.Insert(index, item)
            End If
            _hasCritical = _hasCritical OrElse critical
        End Sub

        Private Sub frmWarnList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            btnContinue.Enabled = Not _hasCritical
            lblMessage.Text = If(_hasCritical,
                                 "Please correct the following before continuing:",
                                 "Please review the following. Click Continue to go on anyway.")
            colWarning.Width = lvWarnings.ClientSize.Width
        End Sub

    End Class
End Namespace
