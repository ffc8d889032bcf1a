' Groups the token, submission URL, customer and recording-system identifiers, a
' ChangeOrderRequest and an order status id for starting a payment.
Namespace BrateNo.Common.Arguments
  Public Class ERequestsInitiatePaymentArgs

    Public Property AccessToken As String

    Public Property ERequestSubmissionBaseURL As String

    Public Property ERequestCustomerId As String

    ''' <summary>
    ''' Unlike the ECertify argument classes, this has no default, so it stays 0 unless set.
    ''' </summary>
    Public Property TimesToRetryOnFail As Integer
    Public Property RecordingSystemIdentifier As String

    Public Property ChangeOrderRequest As POCO.Vitals.ChangeOrderRequest


    Public Property OrderStatusId As Integer



  End Class
End Namespace
