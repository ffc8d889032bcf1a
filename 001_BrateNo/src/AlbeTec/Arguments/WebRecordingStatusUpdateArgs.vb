' Carries a web recording status as a raw integer, along with token, submission URL, customer and
' recording identifiers, and retry count.
Namespace AlbeTec.Arguments
Public Class WebRecordingStatusUpdateArgs
    Public Property AccessToken As String
    Public Property WebRecordingSubmissionBaseURL As String
    Public Property WebRecordingCustomerId As String
    Public Property TimesToRetryOnFail As Integer
    Public Property RecordingSystemIdentifier As String
    Public Property WebRecordingStatus As Integer
End Class
End Namespace
