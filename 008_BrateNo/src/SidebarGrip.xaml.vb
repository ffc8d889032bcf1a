Imports System.Windows.Controls
Imports System.Windows.Input

Namespace BrateNo
Partial Public Class SidebarGrip
	Inherits UserControl

    ' Declare the Click event.
    Public Event GripClicked()

    ''' <summary>
    ''' GripClicked is raised on any left-button release over the grip, even if the press began
    ''' elsewhere.
    ''' </summary>
    Public Sub New()
        ' Required to initialize variables
        InitializeComponent()
    End Sub

    Private Sub UserControl_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles UserControl.MouseLeftButtonUp
        ' Raise the Click Event
        RaiseEvent GripClicked()
    End Sub
End Class
End Namespace
