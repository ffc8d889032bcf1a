' Describes one SVQRemovalItem plus any associated items, with export options and the acting user
' and application.
Imports BrateNo.Common.POCO

Namespace BrateNo.Common.Arguments

Public Class RecycleSVQArgs

    Public Property ExportArgs As ExportDocumentArgs = New ExportDocumentArgs
    ''' <summary>
    ''' RemovalItem has no initializer, so it starts as Nothing.
    ''' </summary>
    Public Property RemovalItem As SVQRemovalItem
    Public Property ApplicationId As String
    Public Property MachineName As String
    Public Property UserId As Int32
    Public Property Username As String
    Public Property LogEvent As Boolean

    Public Property AssociatedSVQs As New List(Of SVQRemovalItem)

End Class

End Namespace
