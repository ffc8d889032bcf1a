' Returns the WinForms control holding keyboard focus by mapping the user32 GetFocus window handle
' to a Control.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms


Namespace BrateNo
Public Class ControlFocus

    ''' <summary>
    ''' Find Control with focus
    ''' </summary>
    ''' <remarks></remarks>
    <DllImport("user32.dll", SetLastError:=True)> _
    Private Shared Function GetFocus() As IntPtr
    End Function

    Public Shared Function GetFocusedControl() As Control
        Dim focusedControl As Control = Nothing
        Dim focusedHandle As IntPtr = GetFocus()

        ' A zero handle means no focused window, so Nothing is returned.
        If focusedHandle <> IntPtr.Zero Then
            focusedControl = Control.FromHandle(focusedHandle)
        End If

        Return focusedControl
    End Function

End Class
End Namespace
