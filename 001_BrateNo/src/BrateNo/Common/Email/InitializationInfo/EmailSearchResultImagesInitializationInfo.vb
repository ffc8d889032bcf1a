' Carries what a form needs to email search result images: the full and selected document id
' lists, flags for which of those choices are offered, default subject, body and disclaimer text,
' and mail server connection settings. The class is a plain property bag with no logic, so whoever
' fills it supplies every value.
Namespace BrateNo.Common.Email.InitializationInfo

    Public Class EmailSearchResultImagesInitializationInfo
        Public Property AllDocumentIds As List(Of Integer)
        Public Property AllowAllDocumentsOption As Boolean
        Public Property AllowSelectedDocumentsOption As Boolean
        Public Property DefaultEmailBody As String
        Public Property DefaultEmailSubject As String
        Public Property EmailDisclaimer As String
        Public Property EmailFromAddress As String
        Public Property EmailFromName As String
        Public Property EmailPassword As String
        Public Property EmailPort As Integer
        Public Property EmailRequiresAuthorization As Boolean
        Public Property EmailServer As String
        Public Property EmailsIncludeDisclaimer As Boolean
        Public Property EmailUsername As String
        Public Property EmailUsingSSL As Boolean
        Public Property FormState As String
        Public Property SelectedDocumentIds As List(Of Integer)
        Public Property SendEmailConfirmations As Boolean
        Public Property SupportSplitting As Boolean
    End Class

End Namespace
