' Defines a content control whose Boolean Selected state lives in a WPF dependency property, so
' styles, triggers and bindings can read and change it.
Imports System.Windows.Controls
Imports System.Windows

Namespace BrateNo
Public Class eRecDocListItem : Inherits System.Windows.Controls.ContentControl

    Public Shared ReadOnly SelectedProperty As DependencyProperty = DependencyProperty.Register("Selected", GetType(Boolean), GetType(eRecDocListItem))
    Public Property Selected() As Boolean
        Get
            Return Me.GetValue(SelectedProperty)
        End Get
        Set(ByVal value As Boolean)
            Me.SetValue(SelectedProperty, value)
        End Set
    End Property

End Class

End Namespace
