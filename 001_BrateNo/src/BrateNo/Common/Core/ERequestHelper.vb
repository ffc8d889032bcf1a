' Sends order requests to a remote order service over HTTP and returns the raw response to the
' caller. The four requests are status updates, payment initiation, identity-attachment lookups
' and e-certification. Each function builds a relative path from a constant plus values from its
' argument object, resolves it against the caller's base address, attaches a bearer token, and
' blocks on the send task. If the first reply is 503 Service Unavailable, a retry loop starts; it
' rebuilds the request on each pass and waits 1, 2, 4 seconds and so on between tries. Calls share
' no state, and each one creates and disposes its own HttpClient.
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.POCO.Vitals
Imports Newtonsoft.Json
Imports BrateNo.Common.Core.Extensions.XmlSerializerExtensions

Namespace BrateNo.Common.Core
Public Module ERequestHelper

#Region "Constants"

    ''' <summary>
    ''' These paths are relative to the base address. Relative resolution replaces the base
    ''' address's last path segment, so that segment is kept only if the base address ends with a
    ''' slash.
    ''' </summary>
    Private Const get_identity_attachments_url_path As String = "order\GetS3UrlIdentityAttachmentsByOrderId"
    Private Const initiate_payment_url_path As String = "order\InitiatePayment"
    Private Const update_status_url_path As String = "order\UpdateOrder"
    Private Const initiate_eCertification_url_path As String = "order\InitiateECertification"

#End Region

#Region "Methods"

    ''' <summary>
    ''' PUTs the order response to the update path, keyed by recording system identifier and
    ''' customer id. Returns the last response received, whether it succeeded or not.
    ''' </summary>
    Public Function UpdateStatusInVitals(args As ERequestsStatusUpdateArgs) As HttpResponseMessage
        Dim response As HttpResponseMessage
        Dim client As New HttpClient()

        Dim postUri = String.Format("{0}/{1}/{2}", update_status_url_path, args.RecordingSystemIdentifier, args.ERequestCustomerId)
        client.BaseAddress = New Uri(args.ERequestSubmissionBaseURL)
        Dim request As New HttpRequestMessage(HttpMethod.Put, postUri)
        ' The body is the order response's XML text wrapped in single quotes, sent as UTF-8 with a
        ' JSON media type. Each retry rebuilds the same body.
        Dim content As New StringContent($"'{args.OrderResponse.ToXml()}'", Encoding.UTF8, "application/json")
        request.Content = content

        ' The returned response is still readable after the client is disposed here, because
        ' SendAsync with its default completion option buffers the whole body before the task
        ' completes.
        Using client
        Using request
            request.Headers.Authorization = New AuthenticationHeaderValue("Bearer", args.AccessToken)
            request.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("*/*"))
            request.Headers.TryAddWithoutValidation("Content-Type", "application/application")

            ' .Result blocks the calling thread until the reply arrives. A network failure
            ' surfaces here as an AggregateException, not as a status code.
            Dim responseTask = client.SendAsync(request)
            response = responseTask.Result

            Dim retryDelay As Integer
            ' Retries start only when the first reply is 503 and the caller allows at least one
            ' retry. A zero or negative TimesToRetryOnFail returns the first reply as it is.
            If response.StatusCode = Net.HttpStatusCode.ServiceUnavailable AndAlso args.TimesToRetryOnFail > 0 Then
                Dim retryCount As Integer = 0
                ' The wait is 1000 ms before the first retry and doubles after each retry that
                ' still gets 503. With TimesToRetryOnFail = 3 and the service down throughout, the
                ' waits are 1000, 2000, 4000 and 8000 ms, with four requests in all. The last wait
                ' happens even though no request follows it.
                retryDelay = 1000
                System.Threading.Thread.Sleep(retryDelay)
                retryDelay = retryDelay * 2
                Do While response.StatusCode = Net.HttpStatusCode.ServiceUnavailable AndAlso retryCount < args.TimesToRetryOnFail
                    ' A new message is built on each pass because an HttpRequestMessage cannot be
                    ' sent twice. Its headers and body repeat those of the first request.
                    Using subsequentRequest = New HttpRequestMessage(HttpMethod.Put, postUri)
                        subsequentRequest.Content = New StringContent($"'{args.OrderResponse.ToXml()}'", Encoding.UTF8, "application/json")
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
                    ' The counter rises on every pass, so the loop adds at most TimesToRetryOnFail
                    ' requests.
                    retryCount += 1
                Loop
            End If
        End Using
        End Using
        Return response
    End Function
    ''' <summary>
    ''' POSTs the change-order request, serialized to JSON by Json.NET, to the payment path keyed by
    ''' recording system, customer and order status. Entry into retries, the delays and the retry
    ''' cap match the status update.
    ''' </summary>
    Public Function SubmitPaymentToVitals(args As ERequestsInitiatePaymentArgs) As HttpResponseMessage
        Dim response As HttpResponseMessage
        Dim client As New HttpClient()

        Dim postUri = String.Format("{0}/{1}/{2}/{3}", initiate_payment_url_path, args.RecordingSystemIdentifier, args.ERequestCustomerId, args.OrderStatusId)
        client.BaseAddress = New Uri(args.ERequestSubmissionBaseURL)
        Dim request As New HttpRequestMessage(HttpMethod.Post, postUri)

        Using client
        Using request
            request.Headers.Authorization = New AuthenticationHeaderValue("Bearer", args.AccessToken)
            request.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("*/*"))
            request.Headers.TryAddWithoutValidation("Content-Type", "application/application")

            Dim content As New StringContent(JsonConvert.SerializeObject(args.ChangeOrderRequest), Encoding.UTF8, "application/json")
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
                        subsequentRequest.Content = New StringContent(JsonConvert.SerializeObject(args.ChangeOrderRequest), Encoding.UTF8, "application/json")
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
        Return response
    End Function

    ''' <summary>
    ''' GETs the identity attachments for an order number and tenant, with no body. The caller reads
    ''' the returned response for the result.
    ''' </summary>
    Public Function GetIdentityAttachments(args As GetERequestIdentityAttachmentsArgs) As HttpResponseMessage
        Dim response As HttpResponseMessage
        Dim client As New HttpClient()

        Dim getUri = String.Format("{0}/{1}/{2}", get_identity_attachments_url_path, args.OrderNumber, args.Tenant)
        client.BaseAddress = New Uri(args.BaseAddress)
        Dim request As New HttpRequestMessage(HttpMethod.Get, getUri)

        Using client
        Using request
            request.Headers.Authorization = New AuthenticationHeaderValue("Bearer", args.AccessToken)
            request.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("*/*"))
            request.Headers.TryAddWithoutValidation("Content-Type", "application/json")

            Dim responseTask = client.SendAsync(request)
            response = responseTask.Result

            Dim retryDelay As Integer
            If response.StatusCode = Net.HttpStatusCode.ServiceUnavailable AndAlso args.TimesToRetryOnFail > 0 Then
                Dim retryCount As Integer = 0
                retryDelay = 1000
                System.Threading.Thread.Sleep(retryDelay)
                retryDelay = retryDelay * 2
                ' Once retrying has begun, this loop continues on any status other than 200 OK,
                ' not only on 503, but it waits only after a 503. For example, a 404 that follows
                ' the first 503 brings immediate retries until the count runs out.
                Do While response.StatusCode <> Net.HttpStatusCode.OK AndAlso retryCount < args.TimesToRetryOnFail
                    Using subsequentRequest = New HttpRequestMessage(HttpMethod.Get, getUri)
                        subsequentRequest.Headers.Authorization = New AuthenticationHeaderValue("Bearer", args.AccessToken)
                        subsequentRequest.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("*/*"))
                        subsequentRequest.Headers.TryAddWithoutValidation("Content-Type", "text/json")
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
        Return response
    End Function

    ''' <summary>
    ''' PUTs with no body to the e-certification path built from the order request id, document id
    ''' and customer id.
    ''' </summary>
    Public Function InitiateECertification(args As InitiateECertificationArgs) As HttpResponseMessage
        Dim response As HttpResponseMessage
        Dim client As New HttpClient()

        Dim postUri = String.Format("{0}/{1}/{2}/{3}", initiate_eCertification_url_path, args.VitalsOrderRequestId, args.DocumentId, args.VitalsCustomerId)
        client.BaseAddress = New Uri(args.BaseAddress)
        Dim request As New HttpRequestMessage(HttpMethod.Put, postUri)

        Using client
        Using request
            request.Headers.Authorization = New AuthenticationHeaderValue("Bearer", args.AccessToken)
            request.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("*/*"))
            request.Headers.TryAddWithoutValidation("Content-Type", "application/json")

            Dim responseTask = client.SendAsync(request)
            response = responseTask.Result

            Dim retryDelay As Integer
            If response.StatusCode = Net.HttpStatusCode.ServiceUnavailable AndAlso args.TimesToRetryOnFail > 0 Then
                Dim retryCount As Integer = 0
                retryDelay = 1000
                System.Threading.Thread.Sleep(retryDelay)
                retryDelay = retryDelay * 2
                ' This has the same retry shape as the attachment lookup: entry needs a 503, and
                ' the loop then continues on any reply other than 200.
                Do While response.StatusCode <> Net.HttpStatusCode.OK AndAlso retryCount < args.TimesToRetryOnFail
                    Using subsequentRequest = New HttpRequestMessage(HttpMethod.Put, postUri)
                        subsequentRequest.Headers.Authorization = New AuthenticationHeaderValue("Bearer", args.AccessToken)
                        subsequentRequest.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("*/*"))
                        subsequentRequest.Headers.TryAddWithoutValidation("Content-Type", "text/json")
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
        Return response
    End Function
#End Region

End Module
End Namespace
