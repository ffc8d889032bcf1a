' Holds three address values for document submission, all as text, including the port.
Namespace AlbeTec.DocumentAPI
Public Class DocumentPluginSubmissionInfo
    Public Property BrateNoServerAddress As String
    Public Property BrateNoServerPort As String
    Public Property DocumentWebAPIAddress As String
End Class
End Namespace
