' Reports whether an item was excluded from purge, the reasons, and an XML document string.
Namespace AlbeTec.POCO.Results
    Public Class SVQRemovalResults
        Public Property ExcludedFromPurge As Boolean
        Public Property ExclusionReasons As String
        Public Property CreatedXmlDocument As String
    End Class
End Namespace
