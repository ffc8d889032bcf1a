' Holds what is needed to copy an export profile: source id, new name, user and workstation.
Namespace BrateNo.Common.Arguments
    Public Class CopyExportProfileArgs
        Public Property NewProfileName As String
        Public Property ProfileIdToCopy As Integer
        Public Property UserId As Integer
        Public Property WorkstationName As String
    End Class
End Namespace
