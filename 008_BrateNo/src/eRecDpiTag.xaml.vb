' Defines a user control that shows a DPI caption and a size caption and flags whether the DPI is
' standard. All three values are WPF dependency properties, so XAML can bind to them and triggers
' can react to IsStandardDpi.
Imports System.ComponentModel
Imports System.Windows
Imports System.Windows.Controls

Namespace BrateNo
Public Class eRecDpiTag
    Inherits UserControl
    ''' <summary>
    ''' Registered without metadata, so each caption is Nothing until it is set or bound.
    ''' </summary>
    Public Shared ReadOnly DpiCaptionProperty As DependencyProperty = DependencyProperty.Register("DpiCaption", GetType(String), GetType(eRecDpiTag))
    Public Shared ReadOnly SizeCaptionProperty As DependencyProperty = DependencyProperty.Register("SizeCaption", GetType(String), GetType(eRecDpiTag))
    Public Shared ReadOnly IsStandardDpiProperty As DependencyProperty = DependencyProperty.Register("IsStandardDpi", GetType(Boolean), GetType(eRecDpiTag))

    Public Property DpiCaption() As String
        Get
            Return Me.GetValue(DpiCaptionProperty)
        End Get
        Set(ByVal value As String)
            Me.SetValue(DpiCaptionProperty, value)
        End Set
    End Property
    Public Property SizeCaption() As String
        Get
            Return Me.GetValue(SizeCaptionProperty)
        End Get
        Set(ByVal value As String)
            Me.SetValue(SizeCaptionProperty, value)
        End Set
    End Property
    Public Property IsStandardDpi() As Boolean
        Get
            ' GetValue returns Object; when the property is unset it holds False, which converts
            ' to the Boolean result.
            Return Me.GetValue(IsStandardDpiProperty)
        End Get
        Set(ByVal value As Boolean)
            Me.SetValue(IsStandardDpiProperty, value)
        End Set
    End Property
End Class

End Namespace
