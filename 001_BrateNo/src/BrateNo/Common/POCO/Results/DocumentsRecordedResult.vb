' Carries a document count with the begin and end dates that bound it.
Namespace BrateNo.Common.POCO.Results
Public Class DocumentsRecordedResult
    Public Property DocumentCount As Integer
    Public Property BeginDate As Date
    Public Property EndDate As Date

End Class
End Namespace
