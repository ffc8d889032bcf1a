' Wraps an inner check box named checkBox in a user control that exposes a bindable IsChecked
' dependency property and image properties for the checked and unchecked states. The check box's
' state is driven one way from IsChecked, and its Checked and Unchecked events are re-raised as
' parameterless events after the binding is re-created.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports System.Windows.Data
Imports System.Windows.Media

Namespace BrateNo
Public Class ImageToggleButton

    ''' <summary>
    ''' Registered without metadata, so the default is False and no change callback runs.
    ''' </summary>
    Public Shared ReadOnly IsCheckedProperty As DependencyProperty = DependencyProperty.Register("IsChecked", GetType(Boolean), GetType(ImageToggleButton))

    Public Event Checked()

    Public Event Unchecked()

    Public Property CheckedImage As ImageSource
    Public Property UncheckedImage As ImageSource

    Public Property IsChecked As Boolean
        Get
            Return CBool(GetValue(IsCheckedProperty))
        End Get
        Set(value As Boolean)
            Me._loadingDataContext = True
            SetValue(IsCheckedProperty, value)
            Me._loadingDataContext = False
        End Set
    End Property

    Private _loadingDataContext As Boolean = False

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The binding is re-created before listeners are notified, so handlers see the check box tied
    ''' to IsChecked again.
    ''' </summary>
    Private Sub checkBox_Checked(sender As Object, e As RoutedEventArgs) Handles checkBox.Checked
        ResetBinding()
        RaiseEvent Checked()
    End Sub

    Private Sub checkBox_Unchecked(sender As Object, e As RoutedEventArgs) Handles checkBox.Unchecked
        ResetBinding()
        RaiseEvent Unchecked()
    End Sub

    ''' <summary>
    ''' The binding is one way, so toggling the check box never writes back to IsChecked.
    ''' ElementName must match the control's name in the XAML, or the binding finds no source.
    ''' </summary>
    Private Sub ResetBinding()
        Dim binding As New Binding("IsChecked")
        binding.ElementName = "UserControl"
        binding.Mode = BindingMode.OneWay
        checkBox.SetBinding(ToggleButton.IsCheckedProperty, binding)
    End Sub
End Class
End Namespace
