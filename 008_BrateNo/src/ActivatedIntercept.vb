' Attaches a NativeWindow to an existing window handle given at construction.
Namespace BrateNo
    Public Class ActivatedIntercept
        Inherits NativeWindow

        Public Sub New(windowsHandle As IntPtr)
            Me.AssignHandle(windowsHandle)
        End Sub

    End Class
End Namespace
