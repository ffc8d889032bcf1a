' Draws a tab whose caption text and background brush are WPF dependency properties, so XAML can
' bind or style them. A mouse button press anywhere on the control raises TabClicked with no
' arguments, so the host tracks which tab is active.
Imports System.ComponentModel
Imports System.Windows.Controls
Imports System.Windows

Namespace BrateNo
Partial Public Class AngledTab
    Inherits UserControl

    Public Event TabClicked()

#Region "DependencyProperty(s)"

    Public Property Caption As String
        Get
            Return GetValue(CaptionProperty)
        End Get
        Set(ByVal value As String)
            SetValue(CaptionProperty, value)
        End Set
    End Property

    ''' <summary>
    ''' Registered without metadata, so Caption defaults to Nothing and no change callback runs when
    ''' it is set.
    ''' </summary>
    Public Shared ReadOnly CaptionProperty As DependencyProperty _
    = DependencyProperty.Register("Caption", GetType(String), GetType(AngledTab))

    Public Property TabBackground As Media.Brush
        Get
            Return GetValue(TabBackgroundProperty)
        End Get
        Set(ByVal value As Media.Brush)
            SetValue(TabBackgroundProperty, value)
        End Set
    End Property

    Public Shared ReadOnly TabBackgroundProperty As DependencyProperty _
    = DependencyProperty.Register("TabBackground", GetType(Media.Brush), GetType(AngledTab))

#End Region

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Handling MouseDown means a right or middle button press also counts as a click.
    ''' </summary>
    Private Sub AngledTab_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs) Handles Me.MouseDown
        RaiseEvent TabClicked()
    End Sub

End Class
End Namespace
