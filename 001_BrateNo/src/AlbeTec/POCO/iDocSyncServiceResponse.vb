' Result of a sync call, holding success, add and update flags, error messages, the removed image
' count and a retry flag.
Namespace AlbeTec.POCO
Public Class iDocSyncServiceResponse
    Public Property WasSuccessful As Boolean
    Public Property WasAdded As Boolean
    Public Property WasUpdated As Boolean
    Public Property Errors As List(Of String)
    Public Property ImagesRemoved As Integer
    Public Property RetryDocument As Boolean

    ''' <summary>
    ''' Both constructors create an empty Errors list, so callers can add to it without checking for
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        Errors = New List(Of String)
    End Sub
    Public Sub New(successful As Boolean)
        Errors = New List(Of String)
        WasSuccessful = successful
    End Sub
End Class
End Namespace
