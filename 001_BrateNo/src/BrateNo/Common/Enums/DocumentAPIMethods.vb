' Document API operations with explicit values 1 to 4, so reordering members keeps each number
' fixed.
Namespace BrateNo.Common.Enums
    Public Enum DocumentAPIMethods
        GetDocument = 1
        GetDocumentsByExternalId = 2
        GetDocuments = 3
        GetDocumentAttachment = 4
    End Enum
End Namespace
