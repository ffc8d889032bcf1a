' Sidebar header user control whose Text property stores its value and copies it into the
' XAML-defined HeaderLabel on every set.
Imports System.Windows.Controls

Namespace BrateNo
Partial Public Class SidebarHeaderControl
    Inherits UserControl

    Private _Text As String

    Public Property Text As String
        Get
            Return _Text
        End Get
        Set(value As String)

            _Text = value

            HeaderLabel.Text = _Text

        End Set
    End Property


    Public Sub New()
        ' Required to initialize variables
        InitializeComponent()
    End Sub

End Class
End Namespace
