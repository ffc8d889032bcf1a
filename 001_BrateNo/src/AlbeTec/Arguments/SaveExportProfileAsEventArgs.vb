' Pairs a profile name with a WinForms DialogResult, which is why System.Windows.Forms is
' imported.
Imports System.Windows.Forms

Namespace AlbeTec.Arguments
Public Class SaveExportProfileAsEventArgs

#Region "Properties"
    Public Property ProfileName As String
    Public Property Result As DialogResult

#End Region

End Class
End Namespace
