' Pairs a profile name with a Windows Forms DialogResult.
Imports System.Windows.Forms

Namespace BrateNo.Common.Arguments
Public Class SaveExportProfileAsEventArgs

    Public Property ProfileName As String

    Public Property Result As DialogResult

End Class
End Namespace
