' Carries data for county document services: the arguments for removing a document, and the result
' of a connection-info request with its errors.
Namespace BrateNo.Common.POCO.iDocCounty
Public Class RemoveDocumentArgs
    Inherits SyncServiceArgs
    Public Property DocumentNumber As String
    Public Property Department As String
    Public Property MelriBexDocumentId As Integer

    ''' <summary>
    ''' Strings start empty rather than Nothing, and MelriBexDocumentId stays 0 until set.
    ''' </summary>
    Public Sub New()
        DocumentNumber = String.Empty
        Me.Department = String.Empty
    End Sub
End Class
Public Class iDocConnectionInfoResponse
    Public Property MasterConnectionInfo As String
    Public Property CountyConnectionInfo As String
    Public Property Errors As List(Of String)
    Public Property WasSuccessful As Boolean

    Public Sub New()
        ' The list is created here so callers can add errors without checking for Nothing.
        Errors = New List(Of String)
        MasterConnectionInfo = String.Empty
        CountyConnectionInfo = String.Empty
        ' Starts False, so a response counts as failed until code marks it successful.
        WasSuccessful = False
    End Sub
End Class
End Namespace
