' Client-side SOAP calls to a document service, where each remote operation returns either a
' string (full text, workflow path) or a byte array (TIFF or PDF images). Every operation is
' exposed in four shapes that all feed the inherited SoapHttpClientProtocol machinery. The
' blocking method calls Invoke and unwraps the first result. The Begin/End pair splits the same
' request around an IAsyncResult. The Async overloads start it through InvokeAsync with a cached
' completion delegate, and a private On…Completed handler turns the framework's
' InvokeCompletedEventArgs into the operation's own event arguments and raises its Completed
' event. Overloads that share a .NET name are told apart on the wire only by the message-name
' string passed to Invoke, which matches the MessageName in their attribute.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BrateNo.RenvaNor
    
    Partial Public Class EaIntegrationProxy
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Runs when an asynchronous getDocumentsRelated1 call finishes. InvokeAsync hands it an
        ''' InvokeCompletedEventArgs typed as Object, which is why the cast below is needed; any
        ''' other argument type would throw InvalidCastException.
        ''' </summary>
        Private Sub OngetDocumentsRelated1OperationCompleted(ByVal arg As Object)
            ' The event's backing delegate is tested first, so when nobody has subscribed the
            ' results are neither wrapped nor raised and are simply dropped.
            If (Not (Me.getDocumentsRelated1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged. A failed or
                ' cancelled call still raises the event, so handlers must check Error and
                ' Cancelled before reading the result.
                RaiseEvent getDocumentsRelated1Completed(Me, New getDocumentsRelated1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' RPC-style SOAP with an empty SOAPAction and urn:Document as both the request and
        ''' response namespace. The return element is expected under the name result, so changing
        ''' any of these strings stops the messages matching the service's.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getFullTextDocuments(ByVal in1 As String, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Invoke blocks until the response arrives and throws on a SOAP fault or transport
            ' error. The string selects the message to send; with no MessageName set on this
            ' overload, it is the method's own name.
            Dim results() As Object = Me.Invoke("getFullTextDocuments", New Object() {in1, in2})
            ' The return value sits at index 0 of the results array, and the explicit CType is
            ' what turns it from Object into String.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends the same two-parameter message without blocking. The returned IAsyncResult has to
        ''' be handed to EndgetFullTextDocuments later to obtain the text, and the callback, if
        ''' given, runs when the request completes, typically not on the caller's thread.
        ''' </summary>
        Public Function BegingetFullTextDocuments(ByVal in1 As String, ByVal in2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getFullTextDocuments", New Object() {in1, in2}, callback, asyncState)
        End Function
        
        Public Function EndgetFullTextDocuments(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke waits if the request has not finished and rethrows any exception the call
            ' hit, so faults surface here rather than in the Begin method.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Overload without user state. With Nothing as the state, the completed event offers
        ''' nothing to tell overlapping calls apart.
        ''' </summary>
        Public Overloads Sub getFullTextDocumentsAsync(ByVal in1 As String, ByVal in2 As String)
            Me.getFullTextDocumentsAsync(in1, in2, Nothing)
        End Sub
        
        Public Overloads Sub getFullTextDocumentsAsync(ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
            ' The completion delegate is built on first use and kept in the field, so later calls
            ' reuse one delegate instead of creating a new one each time.
            If (Me.getFullTextDocumentsOperationCompleted Is Nothing) Then
                Me.getFullTextDocumentsOperationCompleted = AddressOf Me.OngetFullTextDocumentsOperationCompleted
            End If
            ' InvokeAsync returns at once, and the completion handler is later posted through the
            ' synchronization context current at this call (for example a UI thread). userState
            ' comes back in the event args and is also the key CancelAsync uses to find the call.
            Me.InvokeAsync("getFullTextDocuments", New Object() {in1, in2}, Me.getFullTextDocumentsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion side of getFullTextDocumentsAsync, reached only through the delegate cached
        ''' above.
        ''' </summary>
        Private Sub OngetFullTextDocumentsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getFullTextDocumentsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The specific event-args type wraps the raw results array; the string reply is
                ' still the first entry of invokeArgs.Results.
                RaiseEvent getFullTextDocumentsCompleted(Me, New getFullTextDocumentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three-string overload of getFullTextDocuments. MessageName getFullTextDocuments1 gives
        ''' it a distinct wire name, and its Begin, End and Async members carry the same suffix both
        ''' in their names and in the string they pass.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getFullTextDocuments1")>  _
        Public Function getFullTextDocuments(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Calling getFullTextDocuments(a, b, c) therefore sends getFullTextDocuments1 with
            ' three parameters, whereas the two-argument call sends getFullTextDocuments. The
            ' array order in1, in2, in3 is the order of the RPC parameters.
            Dim results() As Object = Me.Invoke("getFullTextDocuments1", New Object() {in1, in2, in3})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Uses the suffixed message name, so it pairs with EndgetFullTextDocuments1 and not with
        ''' the two-argument EndgetFullTextDocuments.
        ''' </summary>
        Public Function BegingetFullTextDocuments1(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getFullTextDocuments1", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        Public Function EndgetFullTextDocuments1(ByVal asyncResult As System.IAsyncResult) As String
            ' The reply is a string, just as for the two-argument form; only the request shape
            ' differs.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getFullTextDocuments1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
            Me.getFullTextDocuments1Async(in1, in2, in3, Nothing)
        End Sub
        
        Public Overloads Sub getFullTextDocuments1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            ' Each operation keeps its own completion field, so this path only raises
            ' getFullTextDocuments1Completed and never the two-argument overload's event.
            If (Me.getFullTextDocuments1OperationCompleted Is Nothing) Then
                Me.getFullTextDocuments1OperationCompleted = AddressOf Me.OngetFullTextDocuments1OperationCompleted
            End If
            Me.InvokeAsync("getFullTextDocuments1", New Object() {in1, in2, in3}, Me.getFullTextDocuments1OperationCompleted, userState)
        End Sub
        
        Private Sub OngetFullTextDocuments1OperationCompleted(ByVal arg As Object)
            If (Not (Me.getFullTextDocuments1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Same pass-through of result, error, cancellation and state as the other
                ' handlers, wrapped in this operation's own args type.
                RaiseEvent getFullTextDocuments1Completed(Me, New getFullTextDocuments1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' DataType base64Binary makes the serializer decode the base64 text of the result element
        ''' into raw bytes, so callers get the image data without further decoding. This four-string
        ''' form keeps the plain message name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getMultipleImageTiff(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String) As <System.Xml.Serialization.SoapElementAttribute("result", DataType:="base64Binary")> Byte()
            ' The four strings go out in order as in1 to in4 under the unsuffixed message
            ' getMultipleImageTiff.
            Dim results() As Object = Me.Invoke("getMultipleImageTiff", New Object() {in1, in2, in3, in4})
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Four strings plus callback and state. It starts the same message as the blocking
        ''' four-argument overload.
        ''' </summary>
        Public Function BegingetMultipleImageTiff(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getMultipleImageTiff", New Object() {in1, in2, in3, in4}, callback, asyncState)
        End Function
        
        Public Function EndgetMultipleImageTiff(ByVal asyncResult As System.IAsyncResult) As Byte()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Casting to Byte() mirrors the blocking form; a result of another type would throw
            ' InvalidCastException here rather than in the caller.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub getMultipleImageTiffAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String)
            Me.getMultipleImageTiffAsync(in1, in2, in3, in4, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the four-argument TIFF request; its completion reaches
        ''' getMultipleImageTiffCompleted through the handler cached below.
        ''' </summary>
        Public Overloads Sub getMultipleImageTiffAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal userState As Object)
            If (Me.getMultipleImageTiffOperationCompleted Is Nothing) Then
                ' Cached on first call and reused afterwards, like every other operation's
                ' completion delegate.
                Me.getMultipleImageTiffOperationCompleted = AddressOf Me.OngetMultipleImageTiffOperationCompleted
            End If
            Me.InvokeAsync("getMultipleImageTiff", New Object() {in1, in2, in3, in4}, Me.getMultipleImageTiffOperationCompleted, userState)
        End Sub
        
        Private Sub OngetMultipleImageTiffOperationCompleted(ByVal arg As Object)
            If (Not (Me.getMultipleImageTiffCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The byte array stays inside invokeArgs.Results; the event args only carry it
                ' along with the error, cancellation flag and caller state.
                RaiseEvent getMultipleImageTiffCompleted(Me, New getMultipleImageTiffCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The suffix numbers do not follow the argument counts. Two strings map to
        ''' getMultipleImageTiff1, five to getMultipleImageTiff2, three to getMultipleImageTiff3 and
        ''' four to the unsuffixed name, so each signature must stay paired with its string when
        ''' overloads are edited.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getMultipleImageTiff1")>  _
        Public Function getMultipleImageTiff(ByVal in1 As String, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("result", DataType:="base64Binary")> Byte()
            ' getMultipleImageTiff("a", "b") resolves at compile time to this overload and so
            ' sends message getMultipleImageTiff1 with two parameters.
            Dim results() As Object = Me.Invoke("getMultipleImageTiff1", New Object() {in1, in2})
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Named with suffix 1 to match the message; it takes the two strings of the matching
        ''' blocking overload.
        ''' </summary>
        Public Function BegingetMultipleImageTiff1(ByVal in1 As String, ByVal in2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getMultipleImageTiff1", New Object() {in1, in2}, callback, asyncState)
        End Function
        
        Public Function EndgetMultipleImageTiff1(ByVal asyncResult As System.IAsyncResult) As Byte()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub getMultipleImageTiff1Async(ByVal in1 As String, ByVal in2 As String)
            Me.getMultipleImageTiff1Async(in1, in2, Nothing)
        End Sub
        
        Public Overloads Sub getMultipleImageTiff1Async(ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
            ' This field belongs to the two-argument TIFF operation alone, so its completions
            ' never reach the four-argument operation's event.
            If (Me.getMultipleImageTiff1OperationCompleted Is Nothing) Then
                Me.getMultipleImageTiff1OperationCompleted = AddressOf Me.OngetMultipleImageTiff1OperationCompleted
            End If
            Me.InvokeAsync("getMultipleImageTiff1", New Object() {in1, in2}, Me.getMultipleImageTiff1OperationCompleted, userState)
        End Sub
        
        Private Sub OngetMultipleImageTiff1OperationCompleted(ByVal arg As Object)
            If (Not (Me.getMultipleImageTiff1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getMultipleImageTiff1Completed(Me, New getMultipleImageTiff1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The attributes appear in the reverse order from the other overloads, which has no
        ''' effect; MessageName getMultipleImageTiff2 pairs with this five-string signature.
        ''' </summary>
        <System.Web.Services.WebMethodAttribute(MessageName:="getMultipleImageTiff2"),  _
         System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getMultipleImageTiff(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal in5 As String) As <System.Xml.Serialization.SoapElementAttribute("result", DataType:="base64Binary")> Byte()
            ' A call with five arguments lands here and sends getMultipleImageTiff2 with in1 to
            ' in5 in that order.
            Dim results() As Object = Me.Invoke("getMultipleImageTiff2", New Object() {in1, in2, in3, in4, in5})
            Return CType(results(0),Byte())
        End Function
        
        Public Function BegingetMultipleImageTiff2(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal in5 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getMultipleImageTiff2", New Object() {in1, in2, in3, in4, in5}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a BegingetMultipleImageTiff2 call and returns its decoded bytes.
        ''' </summary>
        Public Function EndgetMultipleImageTiff2(ByVal asyncResult As System.IAsyncResult) As Byte()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub getMultipleImageTiff2Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal in5 As String)
            Me.getMultipleImageTiff2Async(in1, in2, in3, in4, in5, Nothing)
        End Sub
        
        Public Overloads Sub getMultipleImageTiff2Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal in5 As String, ByVal userState As Object)
            ' Lazily binds the five-argument TIFF completion handler, once per proxy instance.
            If (Me.getMultipleImageTiff2OperationCompleted Is Nothing) Then
                Me.getMultipleImageTiff2OperationCompleted = AddressOf Me.OngetMultipleImageTiff2OperationCompleted
            End If
            Me.InvokeAsync("getMultipleImageTiff2", New Object() {in1, in2, in3, in4, in5}, Me.getMultipleImageTiff2OperationCompleted, userState)
        End Sub
        
        Private Sub OngetMultipleImageTiff2OperationCompleted(ByVal arg As Object)
            If (Not (Me.getMultipleImageTiff2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised with the same four values the framework produced, so Error must be
                ' checked before the bytes are used.
                RaiseEvent getMultipleImageTiff2Completed(Me, New getMultipleImageTiff2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three-string TIFF overload, sent as getMultipleImageTiff3.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getMultipleImageTiff3")>  _
        Public Function getMultipleImageTiff(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result", DataType:="base64Binary")> Byte()
            ' For example, getMultipleImageTiff(a, b, c) sends getMultipleImageTiff3 with three
            ' parameters, not the four-parameter unsuffixed message.
            Dim results() As Object = Me.Invoke("getMultipleImageTiff3", New Object() {in1, in2, in3})
            Return CType(results(0),Byte())
        End Function
        
        Public Function BegingetMultipleImageTiff3(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getMultipleImageTiff3", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        Public Function EndgetMultipleImageTiff3(ByVal asyncResult As System.IAsyncResult) As Byte()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub getMultipleImageTiff3Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
            Me.getMultipleImageTiff3Async(in1, in2, in3, Nothing)
        End Sub
        
        Public Overloads Sub getMultipleImageTiff3Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            ' Caches the three-argument TIFF completion delegate on first use.
            If (Me.getMultipleImageTiff3OperationCompleted Is Nothing) Then
                Me.getMultipleImageTiff3OperationCompleted = AddressOf Me.OngetMultipleImageTiff3OperationCompleted
            End If
            Me.InvokeAsync("getMultipleImageTiff3", New Object() {in1, in2, in3}, Me.getMultipleImageTiff3OperationCompleted, userState)
        End Sub
        
        Private Sub OngetMultipleImageTiff3OperationCompleted(ByVal arg As Object)
            If (Not (Me.getMultipleImageTiff3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getMultipleImageTiff3Completed(Me, New getMultipleImageTiff3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The PDF operations follow the TIFF scheme with a different pairing: three strings map to
        ''' getMultipleImagesPDF, four to getMultipleImagesPDF1, two to getMultipleImagesPDF2 and
        ''' five to getMultipleImagesPDF3. The result is again base64 decoded into bytes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getMultipleImagesPDF(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result", DataType:="base64Binary")> Byte()
            ' The three strings are sent under the unsuffixed PDF message name.
            Dim results() As Object = Me.Invoke("getMultipleImagesPDF", New Object() {in1, in2, in3})
            Return CType(results(0),Byte())
        End Function
        
        Public Function BegingetMultipleImagesPDF(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getMultipleImagesPDF", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the PDF bytes of a BegingetMultipleImagesPDF call and rethrows any fault it hit.
        ''' </summary>
        Public Function EndgetMultipleImagesPDF(ByVal asyncResult As System.IAsyncResult) As Byte()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub getMultipleImagesPDFAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
            Me.getMultipleImagesPDFAsync(in1, in2, in3, Nothing)
        End Sub
        
        Public Overloads Sub getMultipleImagesPDFAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            ' Binds the three-argument PDF completion handler on first use and keeps it.
            If (Me.getMultipleImagesPDFOperationCompleted Is Nothing) Then
                Me.getMultipleImagesPDFOperationCompleted = AddressOf Me.OngetMultipleImagesPDFOperationCompleted
            End If
            Me.InvokeAsync("getMultipleImagesPDF", New Object() {in1, in2, in3}, Me.getMultipleImagesPDFOperationCompleted, userState)
        End Sub
        
        Private Sub OngetMultipleImagesPDFOperationCompleted(ByVal arg As Object)
            If (Not (Me.getMultipleImagesPDFCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands the raw results to getMultipleImagesPDFCompletedEventArgs, which exposes
                ' them to subscribers of the three-argument PDF event.
                RaiseEvent getMultipleImagesPDFCompleted(Me, New getMultipleImagesPDFCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four-string PDF overload, sent as getMultipleImagesPDF1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getMultipleImagesPDF1")>  _
        Public Function getMultipleImagesPDF(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String) As <System.Xml.Serialization.SoapElementAttribute("result", DataType:="base64Binary")> Byte()
            ' For example, getMultipleImagesPDF(a, b, c, d) sends getMultipleImagesPDF1 with four
            ' parameters in the given order.
            Dim results() As Object = Me.Invoke("getMultipleImagesPDF1", New Object() {in1, in2, in3, in4})
            Return CType(results(0),Byte())
        End Function
        
        Public Function BegingetMultipleImagesPDF1(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getMultipleImagesPDF1", New Object() {in1, in2, in3, in4}, callback, asyncState)
        End Function
        
        Public Function EndgetMultipleImagesPDF1(ByVal asyncResult As System.IAsyncResult) As Byte()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub getMultipleImagesPDF1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String)
            Me.getMultipleImagesPDF1Async(in1, in2, in3, in4, Nothing)
        End Sub
        
        Public Overloads Sub getMultipleImagesPDF1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal userState As Object)
            ' Own completion field for the four-argument PDF operation, separate from the
            ' three-argument one.
            If (Me.getMultipleImagesPDF1OperationCompleted Is Nothing) Then
                Me.getMultipleImagesPDF1OperationCompleted = AddressOf Me.OngetMultipleImagesPDF1OperationCompleted
            End If
            Me.InvokeAsync("getMultipleImagesPDF1", New Object() {in1, in2, in3, in4}, Me.getMultipleImagesPDF1OperationCompleted, userState)
        End Sub
        
        Private Sub OngetMultipleImagesPDF1OperationCompleted(ByVal arg As Object)
            If (Not (Me.getMultipleImagesPDF1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getMultipleImagesPDF1Completed(Me, New getMultipleImagesPDF1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two-string PDF overload, sent as getMultipleImagesPDF2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getMultipleImagesPDF2")>  _
        Public Function getMultipleImagesPDF(ByVal in1 As String, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("result", DataType:="base64Binary")> Byte()
            ' getMultipleImagesPDF(a, b) resolves to this overload, so the message carries suffix
            ' 2 even though it has the fewest parameters.
            Dim results() As Object = Me.Invoke("getMultipleImagesPDF2", New Object() {in1, in2})
            Return CType(results(0),Byte())
        End Function
        
        Public Function BegingetMultipleImagesPDF2(ByVal in1 As String, ByVal in2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getMultipleImagesPDF2", New Object() {in1, in2}, callback, asyncState)
        End Function
        
        Public Function EndgetMultipleImagesPDF2(ByVal asyncResult As System.IAsyncResult) As Byte()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub getMultipleImagesPDF2Async(ByVal in1 As String, ByVal in2 As String)
            Me.getMultipleImagesPDF2Async(in1, in2, Nothing)
        End Sub
        
        Public Overloads Sub getMultipleImagesPDF2Async(ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
            ' Caches the completion delegate for the two-argument PDF operation.
            If (Me.getMultipleImagesPDF2OperationCompleted Is Nothing) Then
                Me.getMultipleImagesPDF2OperationCompleted = AddressOf Me.OngetMultipleImagesPDF2OperationCompleted
            End If
            Me.InvokeAsync("getMultipleImagesPDF2", New Object() {in1, in2}, Me.getMultipleImagesPDF2OperationCompleted, userState)
        End Sub
        
        Private Sub OngetMultipleImagesPDF2OperationCompleted(ByVal arg As Object)
            If (Not (Me.getMultipleImagesPDF2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getMultipleImagesPDF2Completed(Me, New getMultipleImagesPDF2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Five-string PDF overload, sent as getMultipleImagesPDF3.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getMultipleImagesPDF3")>  _
        Public Function getMultipleImagesPDF(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal in5 As String) As <System.Xml.Serialization.SoapElementAttribute("result", DataType:="base64Binary")> Byte()
            ' Five parameters go out in order in1 to in5; the reply is decoded into bytes like the
            ' other PDF forms.
            Dim results() As Object = Me.Invoke("getMultipleImagesPDF3", New Object() {in1, in2, in3, in4, in5})
            Return CType(results(0),Byte())
        End Function
        
        Public Function BegingetMultipleImagesPDF3(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal in5 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getMultipleImagesPDF3", New Object() {in1, in2, in3, in4, in5}, callback, asyncState)
        End Function
        
        Public Function EndgetMultipleImagesPDF3(ByVal asyncResult As System.IAsyncResult) As Byte()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub getMultipleImagesPDF3Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal in5 As String)
            Me.getMultipleImagesPDF3Async(in1, in2, in3, in4, in5, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the five-argument PDF request and, once it finishes, raises
        ''' getMultipleImagesPDF3Completed through the handler bound below.
        ''' </summary>
        Public Overloads Sub getMultipleImagesPDF3Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal in5 As String, ByVal userState As Object)
            If (Me.getMultipleImagesPDF3OperationCompleted Is Nothing) Then
                Me.getMultipleImagesPDF3OperationCompleted = AddressOf Me.OngetMultipleImagesPDF3OperationCompleted
            End If
            Me.InvokeAsync("getMultipleImagesPDF3", New Object() {in1, in2, in3, in4, in5}, Me.getMultipleImagesPDF3OperationCompleted, userState)
        End Sub
        
        Private Sub OngetMultipleImagesPDF3OperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the completed result is discarded here.
            If (Not (Me.getMultipleImagesPDF3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getMultipleImagesPDF3Completed(Me, New getMultipleImagesPDF3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' String-returning operation like getFullTextDocuments, with two parameters and no
        ''' overloads, so the plain message name is used throughout.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getWorkflowPath(ByVal in1 As String, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Blocks until the reply arrives and throws on a fault; the path string is the first
            ' result entry.
            Dim results() As Object = Me.Invoke("getWorkflowPath", New Object() {in1, in2})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of getWorkflowPath; EndgetWorkflowPath turns the IAsyncResult back
        ''' into the string.
        ''' </summary>
        Public Function BegingetWorkflowPath(ByVal in1 As String, ByVal in2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getWorkflowPath", New Object() {in1, in2}, callback, asyncState)
        End Function
        
        Public Function EndgetWorkflowPath(ByVal asyncResult As System.IAsyncResult) As String
            ' Waits for completion if needed and rethrows the call's exception, if any.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getWorkflowPathAsync(ByVal in1 As String, ByVal in2 As String)
            Me.getWorkflowPathAsync(in1, in2, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based variant. The result reaches the caller only through the completion handler
        ''' bound below, posted on the context captured at this call.
        ''' </summary>
        Public Overloads Sub getWorkflowPathAsync(ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
            If (Me.getWorkflowPathOperationCompleted Is Nothing) Then
                ' Binds OngetWorkflowPathOperationCompleted once and stores it for reuse on later
                ' calls.
                Me.getWorkflowPathOperationCompleted = AddressOf Me.OngetWorkflowPathOperationCompleted
            End If
            ' Sends getWorkflowPath with in1 and in2 and returns immediately; userState comes back
            ' with the completion.
            Me.InvokeAsync("getWorkflowPath", New Object() {in1, in2}, Me.getWorkflowPathOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
