Imports System.Windows
Imports System.Windows.Forms.Integration

Namespace BrateNo
Public Class eRecordingDetachedViewerForm
    Private _closeNoNotify As Boolean = False
    Public Event UserClosingForm()
    Private Sub frmDetachedImage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.MyWindowSaver.Attach(Me)
    End Sub

    Private Sub frmDetachedImage_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Me.Close() also reports UserClosing, so only the flag tells a close requested by the
        ' owner apart from one by the user.
        If e.CloseReason = CloseReason.UserClosing And Not _closeNoNotify Then
            RaiseEvent UserClosingForm()
        End If
        Debug.WriteLine("Closing viewer")
    End Sub

    Public Sub CloseWithoutNotify()
        'This lets the owning form close it without the Form_Closing sub thinking it was user closed.
        _closeNoNotify = True
        ' The flag must be set before this call, because FormClosing runs during Close.
        Me.Close()
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
End Class

End Namespace
