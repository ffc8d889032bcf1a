' Holds the options for a book vault export: include flags, a target path and whether to zip the
' result.
Namespace BrateNo.Common.Arguments
  Public Class ExportBookVaultArgs


    Public Property IncludeRestricted As Boolean
    Public Property CreateZip As Boolean
    Public Property ExportPath As String
    Public Property IncludeInactive As Boolean
    ''' <summary>
    ''' Because this is nullable, Nothing stays distinct from every real id, including 0.
    ''' </summary>
    Public Property BookVaultId As Integer?

  End Class
End Namespace
