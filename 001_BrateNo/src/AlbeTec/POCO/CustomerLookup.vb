' Holds a customer's name, email address and optional last-used date.
Namespace AlbeTec.POCO
    Public Class CustomerLookup
        Public Property Name As String
        Public Property EmailAddress As String
        Public Property LastUsedDate As Date?
    End Class
End Namespace
