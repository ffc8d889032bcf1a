' Turns a mouse press on the close button into a CloseRequested event, leaving the actual closing
' to its subscribers.
Imports System.Windows.Controls.Primitives
Imports System.Windows.Threading
Imports System.Windows.Input


Namespace BrateNo
Public Class GridColumnChooser

    Public Event CloseRequested()

    ''' <summary>
    ''' Handles MouseDown, not Click, so the event is raised as soon as the button is pressed.
    ''' </summary>
    Private Sub CloseButton_MouseDown(sender As Object, e As System.Windows.Input.MouseButtonEventArgs) Handles CloseButton.MouseDown
        RaiseEvent CloseRequested()
    End Sub

End Class
End Namespace
