' Pairs a list of document IDs with export options and user details.
Namespace BrateNo.Common.Arguments

Public Class RecycleDocumentArgs

    ''' <summary>
    ''' ExportArgs and DocumentIds start non-Nothing after construction.
    ''' </summary>
    Public Property ExportArgs As ExportDocumentArgs = New ExportDocumentArgs
    Public Property DocumentIds As New List(Of Int32)
    Public Property MachineName As String
    Public Property UserId As Int32
    Public Property Username As String
    Public Property LogEvent As Boolean

End Class

End Namespace
