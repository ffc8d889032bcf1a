' Holds the options for a historical index export: include flags, a target path, a zip flag and an
' optional index id.
Namespace BrateNo.Common.Arguments
  Public Class ExportHistoricalIndexArgs


    Public Property IncludeRestricted As Boolean
    Public Property IncludeRemoved As Boolean
    Public Property CreateZip As Boolean
    Public Property ExportPath As String
    ''' <summary>
    ''' Because this is nullable, an unset id stays Nothing rather than 0.
    ''' </summary>
    Public Property HistoricalIndexId As Integer?


  End Class
End Namespace
