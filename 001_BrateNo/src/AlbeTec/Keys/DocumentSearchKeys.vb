' Holds the key string docsearch_match_citysubdivision for subdivision-only document search.
Namespace BrateNo.Common.Keys
Public Class DocumentSearchKeys
    Public Const FindDocumentsOnlyIndexedToSubdivision = "docsearch_match_citysubdivision"
End Class
End Namespace
