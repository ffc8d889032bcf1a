' A WPF user control that exposes Caption and IsChecked as dependency properties, so XAML can bind
' and style them. It also passes the inner checkBox's Checked and Unchecked events on as a single
' CheckedChanged event. That event has no arguments, so listeners must read the new state
' themselves.
Imports System.Windows
Imports System.Windows.Controls

Namespace BrateNo
''' <summary>
''' Interaction logic for eRecActionButton.xaml
''' </summary>
Partial Public Class eRecActionButton
    Inherits UserControl

    Public Event CheckedChanged()

    Public Property Caption() As String
        Get
            ' GetValue returns Object, and it is converted to String implicitly on return.
            Return GetValue(CaptionProperty)
        End Get
        Set(ByVal value As String)
            SetValue(CaptionProperty, value)
        End Set
    End Property

    ''' <summary>
    ''' Registered without metadata, so an unset Caption is Nothing.
    ''' </summary>
    Public Shared ReadOnly CaptionProperty As DependencyProperty = DependencyProperty.Register("Caption", GetType(String), GetType(eRecActionButton))


    Public Property IsChecked() As Boolean
        Get
            Return GetValue(IsCheckedProperty)
        End Get
        Set(ByVal value As Boolean)
            SetValue(IsCheckedProperty, value)
        End Set
    End Property

    ''' <summary>
    ''' Registered without metadata, so an unset IsChecked is False.
    ''' </summary>
    Public Shared ReadOnly IsCheckedProperty As DependencyProperty = DependencyProperty.Register("IsChecked", GetType(Boolean), GetType(eRecActionButton))


    Public Sub New()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Checking and unchecking both raise CheckedChanged, so one subscription covers either change.
    ''' </summary>
    Private Sub checkBox_Checked(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles checkBox.Checked
        RaiseEvent CheckedChanged()
    End Sub

    Private Sub checkBox_Unchecked(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles checkBox.Unchecked
        RaiseEvent CheckedChanged()
    End Sub
End Class
End Namespace
