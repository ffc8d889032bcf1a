' Stand-in for Telerik's WPF controls (Telerik.Windows.Controls) as the VB code names them: the grid view is the
' framework's WPF DataGrid, and the date picker's display formats. WPF does not run here.

Namespace Telerik.Windows.Controls

    Public Class RadGridView
        Inherits System.Windows.Controls.DataGrid
    End Class

    Public Enum DateTimePickerFormat
        [Short]
        [Long]
    End Enum

End Namespace
