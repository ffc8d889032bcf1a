' A WPF user control that turns presses on its process and comment buttons into parameterless
' ProcessPackage and ViewComments events for its host. The host can also bind the warning panel to
' a package binding.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media.Animation


Namespace BrateNo
Partial Public Class eRecPackageInfo
    Inherits UserControl

    Public Delegate Sub ProcessPackageEventHandler()

    Public Event ProcessPackage As ProcessPackageEventHandler
    Public Delegate Sub ViewCommentsEventHandler()
    Public Event ViewComments As ViewCommentsEventHandler

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Accept_Event(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
    End Sub

    ''' <summary>
    ''' Handles MouseDown rather than Click, so ProcessPackage is raised when the button is pressed,
    ''' before release.
    ''' </summary>
    Private Sub ProcessButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs) Handles ProcessButton.MouseDown
        RaiseEvent ProcessPackage()
    End Sub

    ''' <summary>
    ''' Only the warning panel gets this data context. The rest of the control keeps its own.
    ''' </summary>
    Public Sub SetWarningPanelDataContext(ByVal context As eRecording.UI.PackageBinding)
        WarningPanel.DataContext = context
    End Sub

    Private Sub CommentButton_Click(sender As Object, e As RoutedEventArgs) Handles CommentButton.Click
        RaiseEvent ViewComments()
    End Sub


End Class

End Namespace
