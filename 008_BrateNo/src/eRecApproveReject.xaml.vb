Imports System.Windows.Controls

Namespace BrateNo
''' <summary>
''' Interaction logic for eRecApproveReject.xaml
''' </summary>
Partial Public Class eRecApproveReject
    Inherits UserControl

    ''' <summary>
    ''' The buttons and texts come from the XAML; no handlers are attached here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
End Namespace
