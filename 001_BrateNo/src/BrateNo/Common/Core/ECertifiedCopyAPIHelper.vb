' Sends blocking HTTP calls to a remote certification service: it requests presigned upload URLs,
' starts a certification, and fetches or deletes a file by certified copy number. Each function
' builds its own HttpClient with the caller's base address and bearer token, posts or gets a path
' that is relative to that address, and waits on SendAsync through .Result. All four functions
' share one retry scheme, which is entered only when the first reply is 503 and TimesToRetryOnFail
' is above zero. No state is kept between calls; the raw response goes back to the caller to
' inspect.
Imports System.Net
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text
Imports BrateNo.Common.Arguments
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Namespace BrateNo.Common.Core

    Public Module ECertifiedCopyAPIHelper

        ''' <summary>
        ''' Relative path segments appended to each call's base address; if the base address lacks a
        ''' trailing slash, Uri resolution replaces its last segment instead of appending.
        ''' </summary>
        Public Const get_stamp_upload_url_path As String = "GetStampUploadUrl"
        Public Const get_document_upload_url_path As String = "GetPresignedUploadUrl"
        Public Const initiate_ecertify_url_path As String = "initiateEcertification"
        Public Const get_by_ccn_url_path As String = "GetFileByCCN"
        Public Const delete_by_ccn_url_path As String = "DeleteByCCN"

        ''' <summary>
        ''' Returns the service's reply to a presigned-URL request, choosing the stamp or document
        ''' endpoint from which argument object is set.
        ''' </summary>
        Public Function GetS3UploadURL(args As ECertifyGetS3PresignedURLArgs) As System.Net.Http.HttpResponseMessage

            Dim response As System.Net.Http.HttpResponseMessage
            Dim client As HttpClient = New HttpClient()

            client.BaseAddress = New Uri(args.GetPresignedURLBaseAddress)

            ' Stamp args take precedence; when they are Nothing the document path is used even if
            ' the document args are also Nothing, in which case the request goes out with no body.
            Dim request_url As String = If(args.GetStampPresignedURLArgs IsNot Nothing, get_stamp_upload_url_path, get_document_upload_url_path)

            Dim request As HttpRequestMessage = New HttpRequestMessage(HttpMethod.Post, request_url)
            Dim payload As StringContent = Nothing

            Using client
            Using request


                ' The body's media type comes from the StringContent constructor, not from the
                ' header lines here.
                request.Headers.Authorization = New AuthenticationHeaderValue("Bearer", args.AccessToken)
                request.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("*/*"))
                request.Headers.TryAddWithoutValidation("Content-Type", "application/json")

                ' Kept outside the If so every retry can rebuild an identical body from the same
                ' JSON object.
                Dim jo_ As JObject = Nothing


                If args.GetStampPresignedURLArgs IsNot Nothing Then
                    jo_ = JObject.FromObject(args.GetStampPresignedURLArgs)
                    payload = New StringContent(JsonConvert.SerializeObject(jo_), Encoding.UTF8, "application/json")
                ElseIf args.GetDocumentPresignedURLArgs IsNot Nothing Then
                    jo_ = JObject.FromObject(args.GetDocumentPresignedURLArgs)
                    payload = New StringContent(JsonConvert.SerializeObject(jo_), Encoding.UTF8, "application/json")
                End If

                request.Content = payload

                ' Blocking on Result ties up the calling thread, and a transport failure surfaces
                ' as an AggregateException rather than a status code.
                Dim res_task = client.SendAsync(request)
                response = res_task.Result

                ' Retries start only after a 503 on the first try; any other failing status is
                ' returned at once.
                If response.StatusCode = HttpStatusCode.ServiceUnavailable AndAlso args.TimesToRetryOnFail > 0 Then

                    Dim tries As Integer = 0
                    ' Delays double from 1 second. With TimesToRetryOnFail = 3 and every reply
                    ' 503, the code sleeps 1000 ms, retries, then sleeps 2000, 4000 and 8000 ms
                    ' after each retry. That makes four requests and about 15 seconds of waiting
                    ' in total.
                    Dim retry_in_miliseconds = 1000
                    Threading.Thread.Sleep(retry_in_miliseconds)
                    retry_in_miliseconds = retry_in_miliseconds * 2

                    ' tries counts resends, so the total number of requests is at most
                    ' TimesToRetryOnFail + 1; the loop stops early on the first non-503 reply.
                    While (response.StatusCode = HttpStatusCode.ServiceUnavailable AndAlso tries < args.TimesToRetryOnFail)

                        ' A fresh HttpRequestMessage is built each time because one message
                        ' instance cannot be sent twice.
                        Using new_request = New HttpRequestMessage(HttpMethod.Post, request_url)
                            new_request.Headers.Authorization = New AuthenticationHeaderValue("Bearer", args.AccessToken)
                            new_request.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("*/*"))
                            new_request.Headers.TryAddWithoutValidation("Content-Type", "text/json")
                            ' A new StringContent is needed per attempt since content belongs to
                            ' and is disposed with its request.
                            new_request.Content = If(jo_ Is Nothing, Nothing, New StringContent(JsonConvert.SerializeObject(jo_), Encoding.UTF8, "application/json"))
                            res_task = client.SendAsync(new_request)
                            response = res_task.Result

                            ' The sleep happens only when another attempt may follow; its length
                            ' is the doubled value left by the previous step.
                            If response.StatusCode = HttpStatusCode.ServiceUnavailable Then
                                Threading.Thread.Sleep(retry_in_miliseconds)
                                retry_in_miliseconds = retry_in_miliseconds * 2
                            End If

                        End Using

                        tries += 1
                    End While

                End If

            End Using

            End Using

            ' The response outlives the disposed client and request; its body was already
            ' buffered, because SendAsync reads the full content by default.
            Return response

        End Function

        ''' <summary>
        ''' Posts the initiation payload to start certification and returns the reply, using the
        ''' same 503 retry and backoff as the upload-URL call.
        ''' </summary>
        Public Function MakeCertifiedCopyRequest(args As ECertifyMakeCertifiedCopyRequestArgs) As System.Net.Http.HttpResponseMessage

            Dim response As System.Net.Http.HttpResponseMessage = New HttpResponseMessage
            Dim client As HttpClient = New HttpClient()

            client.BaseAddress = New Uri(args.BaseAddress)

            Dim request As HttpRequestMessage = New HttpRequestMessage(HttpMethod.Post, initiate_ecertify_url_path)
            Dim payload As StringContent = Nothing

            Using client
            Using request


                request.Headers.Authorization = New AuthenticationHeaderValue("Bearer", args.AccessToken)
                request.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("*/*"))
                request.Headers.TryAddWithoutValidation("Content-Type", "application/json")


                Dim jo_ As JObject = Nothing

                ' With no initiation args the POST goes out with an empty body rather than failing
                ' here.
                If args.ECertifyInitiateECertificationArgs IsNot Nothing Then
                    jo_ = JObject.FromObject(args.ECertifyInitiateECertificationArgs)
                    payload = New StringContent(JsonConvert.SerializeObject(jo_), Encoding.UTF8, "application/json")
                End If

                request.Content = payload

                Dim res_task = client.SendAsync(request)
                response = res_task.Result

                ' Same entry rule as above: only a first-try 503 with a positive retry count
                ' starts the backoff loop.
                If response.StatusCode = HttpStatusCode.ServiceUnavailable AndAlso args.TimesToRetryOnFail > 0 Then

                    Dim tries As Integer = 0
                    Dim retry_in_miliseconds = 1000
                    Threading.Thread.Sleep(retry_in_miliseconds)
                    retry_in_miliseconds = retry_in_miliseconds * 2

                    While (response.StatusCode = HttpStatusCode.ServiceUnavailable AndAlso tries < args.TimesToRetryOnFail)

                        Using new_request = New HttpRequestMessage(HttpMethod.Post, initiate_ecertify_url_path)
                            new_request.Headers.Authorization = New AuthenticationHeaderValue("Bearer", args.AccessToken)
                            new_request.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("*/*"))
                            new_request.Headers.TryAddWithoutValidation("Content-Type", "text/json")
                            ' The body is rebuilt from jo_ for each attempt, so each resend
                            ' carries the same JSON as the first send.
                            new_request.Content = If(jo_ Is Nothing, Nothing, New StringContent(JsonConvert.SerializeObject(jo_), Encoding.UTF8, "application/json"))
                            res_task = client.SendAsync(new_request)
                            response = res_task.Result

                            If response.StatusCode = HttpStatusCode.ServiceUnavailable Then
                                Threading.Thread.Sleep(retry_in_miliseconds)
                                retry_in_miliseconds = retry_in_miliseconds * 2
                            End If

                        End Using

                        tries += 1
                    End While

                End If
            End Using

            End Using

            Return response

        End Function

        ''' <summary>
        ''' Fetches a file by its certified copy number with a GET and returns the reply unchanged.
        ''' </summary>
        Public Function GetByCertifiedCopyNumber(args As ECertifyGetCertifiedCopyByNumberArgs) As System.Net.Http.HttpResponseMessage

            Dim response As System.Net.Http.HttpResponseMessage
            Dim client As HttpClient = New HttpClient()
            ' For a number "ABC", the request path becomes "GetFileByCCN/ABC", resolved against
            ' BaseAddress.
            Dim url As String = String.Format("{0}/{1}", get_by_ccn_url_path, args.CertifiedCopyNumber)
            client.BaseAddress = New Uri(args.BaseAddress)

            Dim request As HttpRequestMessage = New HttpRequestMessage(HttpMethod.Get, url)

            Using client
            Using request


                request.Headers.Authorization = New AuthenticationHeaderValue("Bearer", args.AccessToken)
                request.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("*/*"))
                request.Headers.TryAddWithoutValidation("Content-Type", "application/json")


                Dim res_task = client.SendAsync(request)
                response = res_task.Result

                ' Entry still requires a first-try 503, but the loop below keeps going on any
                ' status other than OK.
                If response.StatusCode = HttpStatusCode.ServiceUnavailable AndAlso args.TimesToRetryOnFail > 0 Then

                    Dim tries As Integer = 0
                    Dim retry_in_miliseconds = 1000
                    Threading.Thread.Sleep(retry_in_miliseconds)
                    retry_in_miliseconds = retry_in_miliseconds * 2

                    ' Once inside the loop, a 404 or 500 reply also triggers another attempt, but
                    ' without a sleep; only 503 waits and doubles the delay.
                    While (response.StatusCode <> HttpStatusCode.OK AndAlso tries < args.TimesToRetryOnFail)

                        Using new_request = New HttpRequestMessage(HttpMethod.Get, url)
                            new_request.Headers.Authorization = New AuthenticationHeaderValue("Bearer", args.AccessToken)
                            new_request.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("*/*"))
                            new_request.Headers.TryAddWithoutValidation("Content-Type", "text/json")
                            res_task = client.SendAsync(new_request)
                            response = res_task.Result

                            If response.StatusCode = HttpStatusCode.ServiceUnavailable Then
                                Threading.Thread.Sleep(retry_in_miliseconds)
                                retry_in_miliseconds = retry_in_miliseconds * 2
                            End If

                        End Using
                        ' The counter rises on every attempt whatever the status, so the loop
                        ' stops after at most TimesToRetryOnFail resends.
                        tries += 1
                    End While

                End If

            End Using

            End Using

            Return response

        End Function

        ''' <summary>
        ''' Takes the same argument type as the fetch call and targets the delete path, for example
        ''' "DeleteByCCN/ABC" for number "ABC".
        ''' </summary>
        Public Function RemoveCertifiedCopyFromS3(args As ECertifyGetCertifiedCopyByNumberArgs) As System.Net.Http.HttpResponseMessage

            Dim response As System.Net.Http.HttpResponseMessage
            Dim client As HttpClient = New HttpClient()
            Dim url As String = String.Format("{0}/{1}", delete_by_ccn_url_path, args.CertifiedCopyNumber)
            client.BaseAddress = New Uri(args.BaseAddress)

            ' The delete endpoint is called with GET and no body; the service decides the effect
            ' from the path alone.
            Dim request As HttpRequestMessage = New HttpRequestMessage(HttpMethod.Get, url)

            Using client
            Using request


                request.Headers.Authorization = New AuthenticationHeaderValue("Bearer", args.AccessToken)
                request.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("*/*"))
                request.Headers.TryAddWithoutValidation("Content-Type", "application/json")


                Dim res_task = client.SendAsync(request)
                response = res_task.Result

                ' The retry path is the same as in the fetch call: a first-try 503 enters it, then
                ' any non-OK status repeats it.
                If response.StatusCode = HttpStatusCode.ServiceUnavailable AndAlso args.TimesToRetryOnFail > 0 Then

                    Dim tries As Integer = 0
                    Dim retry_in_miliseconds = 1000
                    Threading.Thread.Sleep(retry_in_miliseconds)
                    retry_in_miliseconds = retry_in_miliseconds * 2

                    While (response.StatusCode <> HttpStatusCode.OK AndAlso tries < args.TimesToRetryOnFail)

                        Using new_request = New HttpRequestMessage(HttpMethod.Get, url)
                            new_request.Headers.Authorization = New AuthenticationHeaderValue("Bearer", args.AccessToken)
                            new_request.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("*/*"))
                            new_request.Headers.TryAddWithoutValidation("Content-Type", "text/json")
                            res_task = client.SendAsync(new_request)
                            response = res_task.Result

                            ' Only 503 delays the next attempt; other non-OK replies are resent
                            ' immediately until tries reaches the limit.
                            If response.StatusCode = HttpStatusCode.ServiceUnavailable Then
                                Threading.Thread.Sleep(retry_in_miliseconds)
                                retry_in_miliseconds = retry_in_miliseconds * 2
                            End If

                        End Using
                        tries += 1
                    End While

                End If

            End Using

            End Using

            ' The caller must check the status code; nothing here throws on a failed delete.
            Return response

        End Function

    End Module

End Namespace
