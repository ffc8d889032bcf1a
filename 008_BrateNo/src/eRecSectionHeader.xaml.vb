' Registers Caption as a WPF dependency property so it can take part in binding and styling. The
' Caption CLR property reads and writes that registered value through GetValue and SetValue.
Imports System.Windows

Namespace BrateNo

Partial Public Class eRecSectionHeader

    Public Shared ReadOnly CaptionProperty As DependencyProperty = _
        DependencyProperty.Register("Caption", GetType(String), GetType(eRecSectionHeader))

    Public Property Caption As String
        Get
            Return CStr(GetValue(CaptionProperty))
        End Get
        Set(ByVal value As String)
            SetValue(CaptionProperty, value)
        End Set
    End Property

    Public Sub New()

        InitializeComponent()

    End Sub

End Class

End Namespace
