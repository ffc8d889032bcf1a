' Reports order status to a web recording service and starts payments on it over HTTP. The URLs
' are absolute, built from the caller's base URL, and no client base address is set. Both calls
' attach a bearer token and block on the send. If the first reply is 503, they retry up to
' TimesToRetryOnFail times, rebuilding the request on each pass and waiting 1, 2, 4 seconds and
' onward. Each call makes and disposes its own HttpClient.
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text
Imports BrateNo.Common.Arguments

Namespace BrateNo.Common.Core
Public Module WebRecordingHelper

#Region "Methods"

    ''' <summary>
    ''' Sends the status as a GET whose path carries the recording system, customer and status. The
    ''' final response is not returned, so the caller sees only an exception thrown from the send.
    ''' </summary>
    Public Sub UpdateStatusInWebRecording(args As WebRecordingStatusUpdateArgs)
        Dim postUri = String.Format("{0}/Status/{1}/{2}/{3}", args.WebRecordingSubmissionBaseURL, args.RecordingSystemIdentifier, args.WebRecordingCustomerId, args.WebRecordingStatus)
        Dim client As New HttpClient()
        Dim request As New HttpRequestMessage(HttpMethod.Get, postUri)
        Dim response As HttpResponseMessage

        ' The client and the request are disposed when these blocks end, whether the call returns
        ' normally or throws.
        Using client
        Using request
            request.Headers.Authorization = New AuthenticationHeaderValue("Bearer", args.AccessToken)
            request.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("*/*"))
            request.Headers.TryAddWithoutValidation("Content-Type", "application/json")

            Dim responseTask = client.SendAsync(request)
            response = responseTask.Result

            Dim retryDelay As Integer
            ' With TimesToRetryOnFail = 2 and a lasting 503: wait 1000 ms, retry, wait 2000 ms,
            ' retry, wait 4000 ms, then stop after three requests.
            If response.StatusCode = Net.HttpStatusCode.ServiceUnavailable AndAlso args.TimesToRetryOnFail > 0 Then
                Dim retryCount As Integer = 0
                retryDelay = 1000
                System.Threading.Thread.Sleep(retryDelay)
                retryDelay = retryDelay * 2
                Do While response.StatusCode = Net.HttpStatusCode.ServiceUnavailable AndAlso retryCount < args.TimesToRetryOnFail
                    ' A fresh request is built on each pass because a sent HttpRequestMessage
                    ' cannot be sent again.
                    Using subsequentRequest = New HttpRequestMessage(HttpMethod.Get, postUri)
                        subsequentRequest.Headers.Authorization = New AuthenticationHeaderValue("Bearer", args.AccessToken)
                        subsequentRequest.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("*/*"))
                        subsequentRequest.Headers.TryAddWithoutValidation("Content-Type", "application/json")
                        responseTask = client.SendAsync(subsequentRequest)
                        response = responseTask.Result

                        If response.StatusCode = Net.HttpStatusCode.ServiceUnavailable Then
                            System.Threading.Thread.Sleep(retryDelay)
                            retryDelay = retryDelay * 2
                        End If
                    End Using
                    retryCount += 1
                Loop
            End If
        End Using
        End Using
    End Sub

    ''' <summary>
    ''' POSTs the text of Amount.ToString as the whole body, labeled JSON, and returns the final
    ''' response after any 503 retries.
    ''' </summary>
    Public Function SubmitPaymentToWebRecording(args As WebRecordingInitiatePaymentArgs) As HttpResponseMessage
        Dim response As HttpResponseMessage
        Dim client As New HttpClient()
        Dim postUri = String.Format("{0}/InitiatePayment/{1}/{2}", args.WebRecordingSubmissionBaseURL, args.RecordingSystemIdentifier, args.WebRecordingCustomerId)
        Dim request As New HttpRequestMessage(HttpMethod.Post, postUri)

        Using client
        Using request
            request.Headers.Authorization = New AuthenticationHeaderValue("Bearer", args.AccessToken)
            request.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("*/*"))
            request.Headers.TryAddWithoutValidation("Content-Type", "application/application")

            Dim content As New StringContent(args.Amount.ToString, Encoding.UTF8, "application/json")
            request.Content = content
            Dim responseTask = client.SendAsync(request)
            response = responseTask.Result

            Dim retryDelay As Integer
            If response.StatusCode = Net.HttpStatusCode.ServiceUnavailable AndAlso args.TimesToRetryOnFail > 0 Then
                Dim retryCount As Integer = 0
                retryDelay = 1000
                System.Threading.Thread.Sleep(retryDelay)
                retryDelay = retryDelay * 2
                Do While response.StatusCode = Net.HttpStatusCode.ServiceUnavailable AndAlso retryCount < args.TimesToRetryOnFail
                    Using subsequentRequest = New HttpRequestMessage(HttpMethod.Post, postUri)
                        subsequentRequest.Headers.Authorization = New AuthenticationHeaderValue("Bearer", args.AccessToken)
                        subsequentRequest.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("*/*"))
                        subsequentRequest.Headers.TryAddWithoutValidation("Content-Type", "text/plain")
                        subsequentRequest.Content = New StringContent(args.Amount.ToString, Encoding.UTF8, "application/json")
                        responseTask = client.SendAsync(subsequentRequest)
                        response = responseTask.Result

                        If response.StatusCode = Net.HttpStatusCode.ServiceUnavailable Then
                            System.Threading.Thread.Sleep(retryDelay)
                            retryDelay = retryDelay * 2
                        End If
                    End Using
                    ' The count rises on every pass, so the loop adds at most TimesToRetryOnFail
                    ' requests.
                    retryCount += 1
                Loop
            End If
        End Using
        End Using
        ' The response is returned after the client is disposed. Its body is readable because the
        ' default SendAsync completion option has already buffered it.
        Return response
    End Function

#End Region

End Module
End Namespace
