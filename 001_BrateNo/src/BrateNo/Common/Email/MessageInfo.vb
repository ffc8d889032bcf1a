' Holds one email message: sender address and name, subject, body, and the To, CC and BCC
' recipients, each kept as a single string.
Namespace BrateNo.Common.Email
    Public Class MessageInfo
        Public Property BCCRecipientsString As String
        Public Property Body As String
        Public Property CCRecipientsString As String
        Public Property FromAddress As String
        Public Property FromName As String
        Public Property Subject As String
        Public Property ToRecipientsString As String
    End Class
End Namespace
