' Outcome of a web recording payment submission: success flag and message.
Namespace BrateNo.Common.POCO.Results

    Public Class SubmitWebRecordingPaymentResult
        Public Property IsSuccessful As Boolean
        Public Property Message As String

    End Class
End Namespace
