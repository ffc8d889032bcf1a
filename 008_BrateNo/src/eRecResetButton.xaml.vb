' Raises ControlClicked when the reset button is clicked, passing on the original sender and event
' arguments unchanged.
Imports System.Windows

Namespace BrateNo

Partial Public Class eRecResetButton

    Public Event ControlClicked(ByVal sender As Object, ByVal e As RoutedEventArgs)

    Private Sub ResetButton_Click(sender As Object, e As RoutedEventArgs) Handles ResetButton.Click
        RaiseEvent ControlClicked(sender, e)
    End Sub

End Class

End Namespace
