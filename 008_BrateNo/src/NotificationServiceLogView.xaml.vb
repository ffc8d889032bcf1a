' Shows the shared notification log and lets the user refresh it. The pointer turns to a hand over
' the controls these handlers are attached to and back to an arrow when it leaves them.
Imports System.Collections.Concurrent
Imports System.Windows.Threading
Imports System.ServiceModel
Imports BrateNo.BrateNoNotificationEngine
Imports System.Windows.Media.Animation
Imports BrateNo.ViewModel

Namespace BrateNo
Public Class NotificationServiceLogView
    Private Sub refreshLog()
        Dim logViewModel As ViewModel.NotificationServiceLogViewModel = CType(DataContext, ViewModel.NotificationServiceLogViewModel)
        LogListContainer.Children.Clear()
        ' A new control is built from a list snapshot of the shared log, so entries added later
        ' appear only after the next refresh.
        LogListContainer.Children.Add(New NotificationLogControl(NotificationServiceLogViewModel.Log.ToList))
    End Sub

    Private Sub moreLabel_MouseLeftButtonDown(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        refreshLog()
    End Sub

    Private Sub control_MouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Me.Cursor = Windows.Input.Cursors.Arrow
    End Sub

    Private Sub control_MouseEnter(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Me.Cursor = Windows.Input.Cursors.Hand
    End Sub

End Class
End Namespace
