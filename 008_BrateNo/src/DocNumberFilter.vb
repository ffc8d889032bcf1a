' Holds the start and end of a document-number range as text.
Namespace BrateNo
Friend Class DocNumberFilter
    Public Property StartNumber As String

    Public Property EndNumber As String

End Class
End Namespace
