' Implements a thumbnail toggle that acts like one member of a radio group. Checking its inner
' checkbox, directly or by clicking the page text, locks the control and reports a page number
' through a shared event. From then on, the checkbox's state follows the control's IsChecked
' property one way, so releasing it takes an IsChecked change from code, which fires the Unchecked
' handler and unlocks the control.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports System.Windows.Data
Imports System.Windows.Media
Imports System.Windows.Input
Namespace BrateNo
''' <summary>
''' Interaction logic for erecDetatchedThumbnailButton.xaml
''' </summary>
Partial Public Class erecDetatchedThumbnailButton
    Inherits UserControl

    ''' <summary>
    ''' Shared, so a handler added once hears checks from every instance and receives only the page
    ''' number, not the sender.
    ''' </summary>
    Public Shared Event Checked(pageNumber As Integer)
    Dim _loadingDataContext As Boolean = False

    ''' <summary>
    ''' The integer value to return (letterType, pgCount, docPrefix, Name, etc) when the button is selected
    ''' </summary>
    Public Property ImageNumber() As Integer
        Get
            Return GetValue(ImageNumberProperty)
        End Get
        Set(ByVal value As Integer)
            SetValue(ImageNumberProperty, value)
        End Set
    End Property
    Public Shared ReadOnly ImageNumberProperty As DependencyProperty = DependencyProperty.Register("ImageNumber", GetType(Integer), GetType(erecDetatchedThumbnailButton))

    Public Property CheckedImage As ImageSource
    Public Property UncheckedImage As ImageSource

    Public Property IsChecked() As Boolean
        Get
            Return GetValue(IsCheckedProperty)
        End Get
        Set(ByVal value As Boolean)
            _loadingDataContext = True
            SetValue(IsCheckedProperty, value)
            _loadingDataContext = False
        End Set
    End Property
    Public Shared ReadOnly IsCheckedProperty As DependencyProperty = DependencyProperty.Register("IsChecked", GetType(Boolean), GetType(erecDetatchedThumbnailButton))

    Public Sub New()
        Me.InitializeComponent()
    End Sub

    Private Sub checkBox_Checked(sender As Object, e As RoutedEventArgs) Handles checkBox.Checked
        Me.IsChecked = True
        ' Disabling blocks further clicks, so the user cannot uncheck a checked thumbnail.
        Me.IsEnabled = False
        Me.Cursor = Cursors.Arrow

        ' A click sets the checkbox's own value, which replaces a one-way binding; rebinding lets
        ' later IsChecked changes reach the checkbox again.
        ResetBinding()

        ' The page number comes from the checkbox's Tag, not from ImageNumber.
        RaiseEvent Checked(CType(checkBox.Tag, Integer))

    End Sub

    Private Sub ResetBinding()
        Dim isCheckedBinding As New System.Windows.Data.Binding("IsChecked")
        isCheckedBinding.ElementName = "UserControl"
        isCheckedBinding.Mode = BindingMode.OneWay
        checkBox.SetBinding(ToggleButton.IsCheckedProperty, isCheckedBinding)
    End Sub

    Private Sub checkBox_Unchecked(sender As Object, e As RoutedEventArgs) Handles checkBox.Unchecked
        Me.IsEnabled = True
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PageText_MouseDown(sender As Object, e As MouseButtonEventArgs) Handles PageText.MouseDown
        checkBox.IsChecked = Not checkBox.IsChecked
    End Sub

End Class
End Namespace
