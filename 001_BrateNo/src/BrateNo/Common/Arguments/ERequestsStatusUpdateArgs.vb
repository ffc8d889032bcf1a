' Carries the same token, URL and identifier fields as the payment arguments, but holds an
' OrderResponse instead of a change request.
Namespace BrateNo.Common.Arguments
  Public Class ERequestsStatusUpdateArgs

    Public Property AccessToken As String

    Public Property ERequestSubmissionBaseURL As String

    Public Property ERequestCustomerId As String

    ''' <summary>
    ''' Has no default, so an unset value stays 0.
    ''' </summary>
    Public Property TimesToRetryOnFail As Integer
    Public Property RecordingSystemIdentifier As String


    Public Property OrderResponse As POCO.Vitals.OrderResponse

  End Class
End Namespace
