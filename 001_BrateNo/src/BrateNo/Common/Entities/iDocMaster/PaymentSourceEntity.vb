' Plain data record for one stored payment source belonging to an account, with type, masked
' number, expiry and verification details.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class PaymentSourceEntity
    Public Property Id As Integer

    Public Property AccountId As Integer

    Public Property Type As String

    Public Property MaskedNumber As String

    ''' <summary>
    ''' Held as a string rather than a date, so its format is whatever the caller stores.
    ''' </summary>
    Public Property Expiration As String

    Public Property Valid As Boolean?

    ''' <summary>
    ''' Brackets are required because Default is a reserved word in Visual Basic.
    ''' </summary>
    Public Property [Default] As Boolean?

    Public Property AuthNetPaymentProfileId As Integer?

    Public Property LastVerified As Date?
End Class
End Namespace
