' Code-behind for a prompt that offers a new or an original choice. btnNew raises UseNew and
' btnOriginal raises UseOld, and the host acts on whichever event it handles.
Namespace BrateNo
Public Class ValidationPrompt

    Event UseNew()
    Event UseOld()

#Region "new code"

    Private Sub ValidationPrompt_KeyDown(sender As Object, e As System.Windows.Input.KeyEventArgs) Handles Me.KeyDown
    End Sub

    ''' <summary>
    ''' Debug.WriteLine is compiled only when DEBUG is defined, so release builds log nothing on key
    ''' release.
    ''' </summary>
    Private Sub ValidationPrompt_KeyUp(sender As Object, e As System.Windows.Input.KeyEventArgs) Handles Me.KeyUp
        Debug.WriteLine("Up " + e.Key.ToString)
    End Sub
#End Region

    Private Sub btnNew_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles btnNew.Click
        RaiseEvent UseNew()
    End Sub

    Private Sub btnOriginal_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles btnOriginal.Click
        RaiseEvent UseOld()
    End Sub

End Class
End Namespace
