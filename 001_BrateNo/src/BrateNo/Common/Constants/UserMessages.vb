' Holds the title and body text to show a user when sending email fails.
Namespace BrateNo.Common.Constants
    Public Module UserMessages
        Public Const EMAIL_ERROR_TITLE_NON_RECEIPTING As String = "Email Error"
        Public Const EMAIL_ERROR_MESSAGE_NON_RECEIPTING As String = "Failure sending mail. Please check your email settings and try again. If you are unsure what these settings should be, please contact your local IT email administrator or MelriBex Support for assistance."
    End Module
End Namespace
