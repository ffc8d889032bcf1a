' Client-side SOAP RPC proxy for a document service in the urn:Document namespace. It fetches
' documents, attachments and PDF image bytes, and uploads documents. Each remote operation comes
' in three calling styles, all built on the SoapHttpClientProtocol base: a blocking function
' through Invoke, a Begin/End pair through BeginInvoke and EndInvoke, and an event-based ...Async
' method through InvokeAsync. The Async style's completion passes through a private
' On...OperationCompleted handler, which raises a typed ...Completed event. Overloads that share a
' public name are told apart by the MessageName in WebMethodAttribute, and the string each method
' passes to Invoke must equal that MessageName.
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
        ''' Blocking overload for three strings and a Boolean, sent as message "getDocument1". The
        ''' base class finds the operation metadata by MessageName, so renaming either the attribute
        ''' value or the Invoke literal alone breaks the call. Overload choice follows argument
        ''' types: getDocument("a", "b", "c", True) binds here, while getDocument("a", "b", True,
        ''' True) binds to the getDocument2 overload.
        ''' </summary>
        <System.Web.Services.WebMethodAttribute(MessageName:="getDocument1"),  _
         System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocument(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Boolean) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Invoke serializes the array positionally as RPC parameters in1..in4 and blocks until
            ' the response arrives. A SOAP fault from the service surfaces here as a
            ' SoapException.
            Dim results() As Object = Me.Invoke("getDocument1", New Object() {in1, in2, in3, in4})
            ' Element 0 of the returned array is the deserialized "result" element; a nil result
            ' converts to Nothing rather than failing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts getDocument1 and returns at once. The callback fires when the exchange finishes,
        ''' and the returned IAsyncResult must later be handed to EndgetDocument1 to obtain the
        ''' string.
        ''' </summary>
        Public Function BegingetDocument1(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getDocument1", New Object() {in1, in2, in3, in4}, callback, asyncState)
        End Function
        
        Public Function EndgetDocument1(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke waits if the call is still running, and it rethrows any transport or SOAP
            ' failure here, not in the Begin call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so the completed event reports no state and CancelAsync
        ''' cannot single out this call.
        ''' </summary>
        Public Overloads Sub getDocument1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Boolean)
            Me.getDocument1Async(in1, in2, in3, in4, Nothing)
        End Sub
        
        Public Overloads Sub getDocument1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Boolean, ByVal userState As Object)
            ' The callback delegate is created on the first Async call and reused by every later
            ' getDocument1Async call on this instance.
            If (Me.getDocument1OperationCompleted Is Nothing) Then
                Me.getDocument1OperationCompleted = AddressOf Me.OngetDocument1OperationCompleted
            End If
            ' InvokeAsync returns immediately. On completion it calls the cached delegate through
            ' the synchronization context that was current when the call started, such as a UI
            ' thread. A non-Nothing userState identifies this call for CancelAsync.
            Me.InvokeAsync("getDocument1", New Object() {in1, in2, in3, in4}, Me.getDocument1OperationCompleted, userState)
        End Sub
        
        Private Sub OngetDocument1OperationCompleted(ByVal arg As Object)
            ' getDocument1CompletedEvent is the backing field Visual Basic generates for the
            ' getDocument1Completed event. When no handler is attached it is Nothing, and the
            ' outcome is discarded.
            If (Not (Me.getDocument1CompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs boxed as Object, so
                ' the cast restores the concrete type.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged into the typed
                ' arguments, so a failed call still raises the event, with Error set.
                RaiseEvent getDocument1Completed(Me, New getDocument1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Overload whose third argument is a Boolean instead of a String, sent as message
        ''' "getDocument2". Because in3 differs in type from getDocument1, the arguments cannot be
        ''' swapped between these overloads without the compiler choosing the other operation.
        ''' </summary>
        <System.Web.Services.WebMethodAttribute(MessageName:="getDocument2"),  _
         System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocument(ByVal in1 As String, ByVal in2 As String, ByVal in3 As Boolean, ByVal in4 As Boolean) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Same positional serialization as the other getDocument overloads; the array order
            ' must match the in1..in4 parameter order.
            Dim results() As Object = Me.Invoke("getDocument2", New Object() {in1, in2, in3, in4})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Begin half of the getDocument2 pair. The four arguments are captured now; the network
        ''' exchange continues after this returns.
        ''' </summary>
        Public Function BegingetDocument2(ByVal in1 As String, ByVal in2 As String, ByVal in3 As Boolean, ByVal in4 As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getDocument2", New Object() {in1, in2, in3, in4}, callback, asyncState)
        End Function
        
        Public Function EndgetDocument2(ByVal asyncResult As System.IAsyncResult) As String
            ' Must receive the IAsyncResult produced by BegingetDocument2; the result array again
            ' carries the return value at index 0.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Shortcut for callers that do not need to tell concurrent getDocument2 calls apart.
        ''' </summary>
        Public Overloads Sub getDocument2Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As Boolean, ByVal in4 As Boolean)
            Me.getDocument2Async(in1, in2, in3, in4, Nothing)
        End Sub
        
        Public Overloads Sub getDocument2Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As Boolean, ByVal in4 As Boolean, ByVal userState As Object)
            ' Lazy one-time creation keeps a single delegate per operation instead of allocating
            ' one on every call.
            If (Me.getDocument2OperationCompleted Is Nothing) Then
                Me.getDocument2OperationCompleted = AddressOf Me.OngetDocument2OperationCompleted
            End If
            ' The message name here must agree with the one in the attribute and the Begin method,
            ' or the base class cannot resolve the operation.
            Me.InvokeAsync("getDocument2", New Object() {in1, in2, in3, in4}, Me.getDocument2OperationCompleted, userState)
        End Sub
        
        Private Sub OngetDocument2OperationCompleted(ByVal arg As Object)
            ' Raising only when handlers exist avoids building event arguments nobody will read.
            If (Not (Me.getDocument2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed getDocument2CompletedEventArgs wraps the raw object array, so
                ' subscribers read the string through it rather than indexing Results themselves.
                RaiseEvent getDocument2Completed(Me, New getDocument2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Five-argument overload adding a second trailing Boolean, sent as message "getDocument3".
        ''' Its arity alone separates it from getDocument1, with which it shares the first four
        ''' parameter types.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getDocument3")>  _
        Public Function getDocument(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Boolean, ByVal in5 As Boolean) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' in5 is the fifth positional RPC parameter; adding or reordering array entries shifts
            ' every parameter the service receives.
            Dim results() As Object = Me.Invoke("getDocument3", New Object() {in1, in2, in3, in4, in5})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts getDocument3 without blocking; pair it with EndgetDocument3.
        ''' </summary>
        Public Function BegingetDocument3(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Boolean, ByVal in5 As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getDocument3", New Object() {in1, in2, in3, in4, in5}, callback, asyncState)
        End Function
        
        Public Function EndgetDocument3(ByVal asyncResult As System.IAsyncResult) As String
            ' Blocks until getDocument3 completes if needed, then returns its result string or
            ' throws the stored failure.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Delegates to the full overload with a Nothing user state.
        ''' </summary>
        Public Overloads Sub getDocument3Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Boolean, ByVal in5 As Boolean)
            Me.getDocument3Async(in1, in2, in3, in4, in5, Nothing)
        End Sub
        
        Public Overloads Sub getDocument3Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Boolean, ByVal in5 As Boolean, ByVal userState As Object)
            ' Shared delegate for all getDocument3Async calls on this proxy instance.
            If (Me.getDocument3OperationCompleted Is Nothing) Then
                Me.getDocument3OperationCompleted = AddressOf Me.OngetDocument3OperationCompleted
            End If
            ' Each outstanding call with a non-Nothing userState should use a distinct state
            ' object, since the base class tracks pending calls by it.
            Me.InvokeAsync("getDocument3", New Object() {in1, in2, in3, in4, in5}, Me.getDocument3OperationCompleted, userState)
        End Sub
        
        Private Sub OngetDocument3OperationCompleted(ByVal arg As Object)
            ' Checks for subscribers through the event's generated backing field before doing any
            ' work.
            If (Not (Me.getDocument3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards cancellation and error information as well as results, so handlers
                ' should test Error and Cancelled before using the value.
                RaiseEvent getDocument3Completed(Me, New getDocument3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This overload carries no WebMethodAttribute, so its MessageName defaults to the method
        ''' name "getAttachment", which is the literal passed to Invoke. The two-string overload
        ''' needs the distinct name "getAttachment1".
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getAttachment(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Three strings go out as in1..in3; the service's string reply comes back in the
            ' "result" element.
            Dim results() As Object = Me.Invoke("getAttachment", New Object() {in1, in2, in3})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of getAttachment; the returned handle is the only way to fetch its
        ''' result later.
        ''' </summary>
        Public Function BegingetAttachment(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getAttachment", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        Public Function EndgetAttachment(ByVal asyncResult As System.IAsyncResult) As String
            ' Retrieves the getAttachment reply, rethrowing any error raised during the call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload without user state.
        ''' </summary>
        Public Overloads Sub getAttachmentAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
            Me.getAttachmentAsync(in1, in2, in3, Nothing)
        End Sub
        
        Public Overloads Sub getAttachmentAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            ' Creates the completion delegate only once, then reuses it for later getAttachment
            ' calls.
            If (Me.getAttachmentOperationCompleted Is Nothing) Then
                Me.getAttachmentOperationCompleted = AddressOf Me.OngetAttachmentOperationCompleted
            End If
            ' Completion runs OngetAttachmentOperationCompleted with the base class's
            ' InvokeCompletedEventArgs.
            Me.InvokeAsync("getAttachment", New Object() {in1, in2, in3}, Me.getAttachmentOperationCompleted, userState)
        End Sub
        
        Private Sub OngetAttachmentOperationCompleted(ByVal arg As Object)
            ' With no getAttachmentCompleted subscribers, the finished call produces no
            ' notification.
            If (Not (Me.getAttachmentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw completion data in getAttachmentCompletedEventArgs before raising
                ' the event.
                RaiseEvent getAttachmentCompleted(Me, New getAttachmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two-string overload of getAttachment, sent as message "getAttachment1".
        ''' getAttachment("a", "b") binds here, and getAttachment("a", "b", "c") binds to the
        ''' three-string form.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getAttachment1")>  _
        Public Function getAttachment(ByVal in1 As String, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Only two parameters are serialized, so the service sees in1 and in2 and no in3.
            Dim results() As Object = Me.Invoke("getAttachment1", New Object() {in1, in2})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Begin half of the getAttachment1 pair.
        ''' </summary>
        Public Function BegingetAttachment1(ByVal in1 As String, ByVal in2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getAttachment1", New Object() {in1, in2}, callback, asyncState)
        End Function
        
        Public Function EndgetAttachment1(ByVal asyncResult As System.IAsyncResult) As String
            ' Ends a getAttachment1 call; an IAsyncResult from another operation's Begin method
            ' would not match this operation.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state to the full overload.
        ''' </summary>
        Public Overloads Sub getAttachment1Async(ByVal in1 As String, ByVal in2 As String)
            Me.getAttachment1Async(in1, in2, Nothing)
        End Sub
        
        Public Overloads Sub getAttachment1Async(ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
            ' Lazily initialized delegate shared by all getAttachment1Async calls.
            If (Me.getAttachment1OperationCompleted Is Nothing) Then
                Me.getAttachment1OperationCompleted = AddressOf Me.OngetAttachment1OperationCompleted
            End If
            ' Non-blocking start; the result arrives only through the getAttachment1Completed
            ' event.
            Me.InvokeAsync("getAttachment1", New Object() {in1, in2}, Me.getAttachment1OperationCompleted, userState)
        End Sub
        
        Private Sub OngetAttachment1OperationCompleted(ByVal arg As Object)
            ' The event's generated backing field is Nothing until a handler is added.
            If (Not (Me.getAttachment1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Exposes the completion data to subscribers as getAttachment1CompletedEventArgs.
                RaiseEvent getAttachment1Completed(Me, New getAttachment1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns binary content. The "result" element is declared base64Binary, so the serializer
        ''' decodes the Base64 text from the response into a Byte array. in2 is an Integer, which is
        ''' what separates this overload, sent as "getImagePDF", from the four-argument form.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getImagePDF(ByVal in1 As String, ByVal in2 As Integer, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result", DataType:="base64Binary")> Byte()
            ' The Integer argument is boxed into the parameter array and serialized as an RPC
            ' integer parameter.
            Dim results() As Object = Me.Invoke("getImagePDF", New Object() {in1, in2, in3})
            ' The cast is to Byte() rather than String because the return element is typed as
            ' binary; a nil result gives Nothing.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Starts getImagePDF without waiting for the potentially large binary response.
        ''' </summary>
        Public Function BegingetImagePDF(ByVal in1 As String, ByVal in2 As Integer, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getImagePDF", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        Public Function EndgetImagePDF(ByVal asyncResult As System.IAsyncResult) As Byte()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Returns the decoded bytes for the getImagePDF call started by BegingetImagePDF.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Convenience overload with no user state.
        ''' </summary>
        Public Overloads Sub getImagePDFAsync(ByVal in1 As String, ByVal in2 As Integer, ByVal in3 As String)
            Me.getImagePDFAsync(in1, in2, in3, Nothing)
        End Sub
        
        Public Overloads Sub getImagePDFAsync(ByVal in1 As String, ByVal in2 As Integer, ByVal in3 As String, ByVal userState As Object)
            ' One delegate per instance, created on first use.
            If (Me.getImagePDFOperationCompleted Is Nothing) Then
                Me.getImagePDFOperationCompleted = AddressOf Me.OngetImagePDFOperationCompleted
            End If
            ' The completion callback later receives the decoded byte array inside the
            ' InvokeCompletedEventArgs results.
            Me.InvokeAsync("getImagePDF", New Object() {in1, in2, in3}, Me.getImagePDFOperationCompleted, userState)
        End Sub
        
        Private Sub OngetImagePDFOperationCompleted(ByVal arg As Object)
            ' Skips raising when no handler listens to getImagePDFCompleted.
            If (Not (Me.getImagePDFCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw results to getImagePDFCompletedEventArgs, which exposes the byte
                ' array.
                RaiseEvent getImagePDFCompleted(Me, New getImagePDFCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four-argument PDF overload with three strings and a trailing Integer, sent as message
        ''' "getImagePDF1". getImagePDF("a", 1, "c") binds to getImagePDF, and getImagePDF("a", "b",
        ''' "c", 1) binds here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getImagePDF1")>  _
        Public Function getImagePDF(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Integer) As <System.Xml.Serialization.SoapElementAttribute("result", DataType:="base64Binary")> Byte()
            ' Parameter order differs from getImagePDF: the Integer is last here, as in4.
            Dim results() As Object = Me.Invoke("getImagePDF1", New Object() {in1, in2, in3, in4})
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Begin half for getImagePDF1; the binary result is collected by EndgetImagePDF1.
        ''' </summary>
        Public Function BegingetImagePDF1(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getImagePDF1", New Object() {in1, in2, in3, in4}, callback, asyncState)
        End Function
        
        Public Function EndgetImagePDF1(ByVal asyncResult As System.IAsyncResult) As Byte()
            ' Waits for and returns the Base64-decoded payload, or rethrows a failure of the call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Forwards to the full overload with a Nothing user state.
        ''' </summary>
        Public Overloads Sub getImagePDF1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Integer)
            Me.getImagePDF1Async(in1, in2, in3, in4, Nothing)
        End Sub
        
        Public Overloads Sub getImagePDF1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Integer, ByVal userState As Object)
            ' Created once, then reused for later getImagePDF1Async calls.
            If (Me.getImagePDF1OperationCompleted Is Nothing) Then
                Me.getImagePDF1OperationCompleted = AddressOf Me.OngetImagePDF1OperationCompleted
            End If
            ' Returns immediately; the bytes arrive through the getImagePDF1Completed event.
            Me.InvokeAsync("getImagePDF1", New Object() {in1, in2, in3, in4}, Me.getImagePDF1OperationCompleted, userState)
        End Sub
        
        Private Sub OngetImagePDF1OperationCompleted(ByVal arg As Object)
            ' No subscribers means the result bytes are discarded.
            If (Not (Me.getImagePDF1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the completion data in the typed event arguments for getImagePDF1.
                RaiseEvent getImagePDF1Completed(Me, New getImagePDF1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Upload operation sent as "putDocuments", without a MessageName, so the method name is
        ''' used. It is the only putDocuments overload with a Boolean second argument:
        ''' putDocuments("a", True, "c") binds here, while putDocuments("a", "b", "c") binds to the
        ''' putDocuments3 form.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function putDocuments(ByVal in1 As String, ByVal in2 As Boolean, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' The service's reply to the upload comes back as a string in the "result" element.
            Dim results() As Object = Me.Invoke("putDocuments", New Object() {in1, in2, in3})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the putDocuments upload without blocking the caller.
        ''' </summary>
        Public Function BeginputDocuments(ByVal in1 As String, ByVal in2 As Boolean, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("putDocuments", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        Public Function EndputDocuments(ByVal asyncResult As System.IAsyncResult) As String
            ' Completes the upload and returns the service's string reply, or rethrows any error
            ' raised by the call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload with no user state.
        ''' </summary>
        Public Overloads Sub putDocumentsAsync(ByVal in1 As String, ByVal in2 As Boolean, ByVal in3 As String)
            Me.putDocumentsAsync(in1, in2, in3, Nothing)
        End Sub
        
        Public Overloads Sub putDocumentsAsync(ByVal in1 As String, ByVal in2 As Boolean, ByVal in3 As String, ByVal userState As Object)
            ' Lazily created delegate shared by all putDocumentsAsync calls on this instance.
            If (Me.putDocumentsOperationCompleted Is Nothing) Then
                Me.putDocumentsOperationCompleted = AddressOf Me.OnputDocumentsOperationCompleted
            End If
            ' Non-blocking upload; completion is reported through putDocumentsCompleted.
            Me.InvokeAsync("putDocuments", New Object() {in1, in2, in3}, Me.putDocumentsOperationCompleted, userState)
        End Sub
        
        Private Sub OnputDocumentsOperationCompleted(ByVal arg As Object)
            ' Raises nothing if no handler has subscribed.
            If (Not (Me.putDocumentsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards results, error, cancellation flag and state in typed form.
                RaiseEvent putDocumentsCompleted(Me, New putDocumentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four-argument overload of three strings and a Boolean, sent as message "putDocuments1".
        ''' It shares arity with putDocuments2 and differs only in the type of in4.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="putDocuments1")>  _
        Public Function putDocuments(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Boolean) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' in4 is serialized as a Boolean RPC parameter for this operation.
            Dim results() As Object = Me.Invoke("putDocuments1", New Object() {in1, in2, in3, in4})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Begin half of the putDocuments1 pair.
        ''' </summary>
        Public Function BeginputDocuments1(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("putDocuments1", New Object() {in1, in2, in3, in4}, callback, asyncState)
        End Function
        
        Public Function EndputDocuments1(ByVal asyncResult As System.IAsyncResult) As String
            ' Ends a putDocuments1 call started by BeginputDocuments1.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as user state.
        ''' </summary>
        Public Overloads Sub putDocuments1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Boolean)
            Me.putDocuments1Async(in1, in2, in3, in4, Nothing)
        End Sub
        
        Public Overloads Sub putDocuments1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Boolean, ByVal userState As Object)
            ' Delegate built on first use, then reused.
            If (Me.putDocuments1OperationCompleted Is Nothing) Then
                Me.putDocuments1OperationCompleted = AddressOf Me.OnputDocuments1OperationCompleted
            End If
            ' Queues the putDocuments1 request and returns immediately.
            Me.InvokeAsync("putDocuments1", New Object() {in1, in2, in3, in4}, Me.putDocuments1OperationCompleted, userState)
        End Sub
        
        Private Sub OnputDocuments1OperationCompleted(ByVal arg As Object)
            ' Checks the generated backing field of putDocuments1Completed before raising.
            If (Not (Me.putDocuments1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises putDocuments1Completed with the wrapped completion data.
                RaiseEvent putDocuments1Completed(Me, New putDocuments1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' All-string four-argument overload, sent as message "putDocuments2". putDocuments("a",
        ''' "b", "c", "d") binds here, and putDocuments("a", "b", "c", True) binds to putDocuments1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="putDocuments2")>  _
        Public Function putDocuments(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Four string parameters go out as in1..in4.
            Dim results() As Object = Me.Invoke("putDocuments2", New Object() {in1, in2, in3, in4})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts putDocuments2 asynchronously; the reply is read through EndputDocuments2.
        ''' </summary>
        Public Function BeginputDocuments2(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("putDocuments2", New Object() {in1, in2, in3, in4}, callback, asyncState)
        End Function
        
        Public Function EndputDocuments2(ByVal asyncResult As System.IAsyncResult) As String
            ' Waits if needed and returns the putDocuments2 reply string.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload with no user state.
        ''' </summary>
        Public Overloads Sub putDocuments2Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String)
            Me.putDocuments2Async(in1, in2, in3, in4, Nothing)
        End Sub
        
        Public Overloads Sub putDocuments2Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal userState As Object)
            ' One delegate per instance for putDocuments2 completions.
            If (Me.putDocuments2OperationCompleted Is Nothing) Then
                Me.putDocuments2OperationCompleted = AddressOf Me.OnputDocuments2OperationCompleted
            End If
            ' Asynchronous start; the result is delivered through putDocuments2Completed.
            Me.InvokeAsync("putDocuments2", New Object() {in1, in2, in3, in4}, Me.putDocuments2OperationCompleted, userState)
        End Sub
        
        Private Sub OnputDocuments2OperationCompleted(ByVal arg As Object)
            ' Skips raising when no handler is attached.
            If (Not (Me.putDocuments2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw completion data for putDocuments2 subscribers.
                RaiseEvent putDocuments2Completed(Me, New putDocuments2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three-string overload, sent as message "putDocuments3". It has the same arity as the
        ''' original putDocuments and differs in the second parameter being a String instead of a
        ''' Boolean.
        ''' </summary>
        <System.Web.Services.WebMethodAttribute(MessageName:="putDocuments3"),  _
         System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function putDocuments(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Serializes in1..in3 as strings for the putDocuments3 operation.
            Dim results() As Object = Me.Invoke("putDocuments3", New Object() {in1, in2, in3})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Begin half of the putDocuments3 pair.
        ''' </summary>
        Public Function BeginputDocuments3(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("putDocuments3", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        Public Function EndputDocuments3(ByVal asyncResult As System.IAsyncResult) As String
            ' Completes putDocuments3 and returns its reply, or rethrows the stored failure.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards to the full overload with Nothing as user state.
        ''' </summary>
        Public Overloads Sub putDocuments3Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
            Me.putDocuments3Async(in1, in2, in3, Nothing)
        End Sub
        
        Public Overloads Sub putDocuments3Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            ' Created once per instance, then reused for later putDocuments3Async calls.
            If (Me.putDocuments3OperationCompleted Is Nothing) Then
                Me.putDocuments3OperationCompleted = AddressOf Me.OnputDocuments3OperationCompleted
            End If
            ' Returns immediately; completion comes through putDocuments3Completed.
            Me.InvokeAsync("putDocuments3", New Object() {in1, in2, in3}, Me.putDocuments3OperationCompleted, userState)
        End Sub
        
        Private Sub OnputDocuments3OperationCompleted(ByVal arg As Object)
            ' Checks for subscribers before building the event arguments.
            If (Not (Me.putDocuments3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards all completion data in typed form.
                RaiseEvent putDocuments3Completed(Me, New putDocuments3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two-string overload, sent as message "putDocuments4": putDocuments("a", "b") binds here.
        ''' </summary>
        <System.Web.Services.WebMethodAttribute(MessageName:="putDocuments4"),  _
         System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function putDocuments(ByVal in1 As String, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Only in1 and in2 are sent for this operation.
            Dim results() As Object = Me.Invoke("putDocuments4", New Object() {in1, in2})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Begin half of the putDocuments4 pair.
        ''' </summary>
        Public Function BeginputDocuments4(ByVal in1 As String, ByVal in2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("putDocuments4", New Object() {in1, in2}, callback, asyncState)
        End Function
        
        Public Function EndputDocuments4(ByVal asyncResult As System.IAsyncResult) As String
            ' Completes putDocuments4 and returns its string reply.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state.
        ''' </summary>
        Public Overloads Sub putDocuments4Async(ByVal in1 As String, ByVal in2 As String)
            Me.putDocuments4Async(in1, in2, Nothing)
        End Sub
        
        Public Overloads Sub putDocuments4Async(ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
            ' Lazily assigns the putDocuments4 completion delegate the first time an Async call is
            ' made.
            If (Me.putDocuments4OperationCompleted Is Nothing) Then
                Me.putDocuments4OperationCompleted = AddressOf Me.OnputDocuments4OperationCompleted
            End If
            ' Sends putDocuments4 without blocking; the cached delegate receives the outcome when
            ' the exchange ends.
            Me.InvokeAsync("putDocuments4", New Object() {in1, in2}, Me.putDocuments4OperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
