' Hands the form to MyWindowSaver on load, and raises UserClosingForm when the user closes it,
' unless the close began through CloseWithoutNotify.
Option Explicit On
Option Strict Off

Namespace BrateNo
Partial Public Class frmDetachedImage
    Inherits BrateNoFormTemplate

    Private _closeNoNotify As Boolean = False
    Public Delegate Sub UserClosingFormEventHandler()
    Public Event UserClosingForm As UserClosingFormEventHandler
    Private Sub frmDetachedImage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyWindowSaver.Attach(Me)
    End Sub

    Private Sub frmDetachedImage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Calling Me.Close() from code also reports UserClosing, so the flag is what keeps those
        ' closes silent.
        If e.CloseReason = Windows.Forms.CloseReason.UserClosing And Not _closeNoNotify Then
            RaiseEvent UserClosingForm()
        End If
        Debug.WriteLine("Closing viewer")

    End Sub

    Public Sub CloseWithoutNotify()
        ' Must be set before Close so FormClosing sees it; nothing clears it afterwards.
        _closeNoNotify = True
        Me.Close()
    End Sub

End Class
End Namespace
