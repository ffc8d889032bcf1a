' Holds the book and page label texts for the related-information subreport.
Namespace AlbeTec.Reports.InitializationInfo
Public Class FeeAndReceptionRelatedInformationSubreportInitializationInfo
    Public Property BookLabel As String
    Public Property PageLabel As String
End Class
End Namespace
