' Carries one document API request to a background worker: the method to run, plus optional date
' range, document and file identifiers, and whether to include images.
Namespace BrateNo.Common.POCO.DocumentAPI
Public Class DocumentAPIBackgroundWorkerEventArgs
    Property ActionItem As Common.Enums.DocumentAPIMethods
    Property BeginDate As Date?
    Property DocumentId As Integer?
    Property DocumentNumber As String
    Property EndDate As Date?
    Property FileNumber As String
    Property InstrumentCode As String
    Property IncludeImages As Boolean
    Property Source As Integer
End Class
End Namespace
