' Sidebar control whose constructor loads its markup-defined content through InitializeComponent.
Imports System.Windows.Controls

Namespace BrateNo

Partial Public Class eRecSidebar

    Public Sub New()

        InitializeComponent()

    End Sub

End Class

End Namespace
