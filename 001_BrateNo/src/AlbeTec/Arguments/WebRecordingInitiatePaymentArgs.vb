' Gathers an access token, submission URL, customer and recording identifiers, retry count and
' amount for starting a web recording payment.
Namespace AlbeTec.Arguments
Public Class WebRecordingInitiatePaymentArgs
    Public Property AccessToken As String
    Public Property WebRecordingSubmissionBaseURL As String
    Public Property WebRecordingCustomerId As String
    Public Property TimesToRetryOnFail As Integer
    Public Property RecordingSystemIdentifier As String
    Public Property Amount As Decimal
End Class
End Namespace
