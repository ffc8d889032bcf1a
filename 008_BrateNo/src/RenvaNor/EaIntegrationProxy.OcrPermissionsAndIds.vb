' Client-side SOAP RPC calls to a service in the urn:Document namespace, covering operations named
' getDocumentAttachment, getDocumentOcr, getDocumentPermissions, getDocumentsAttachments,
' getDocumentsByExternalId and getDocumentsByIds, where each returns one string carried in a
' response element named result. Each operation has up to three forms: a blocking call through
' Invoke, a Begin/End pair through BeginInvoke and EndInvoke, and an event-based form through
' InvokeAsync whose private completion handler raises a Completed event. VB overloads that share a
' name reach different wire operations because each overload carries a MessageName and passes that
' same string to Invoke. The name string, the argument array and the attributes must therefore
' change together. The event-based form keeps one completion delegate per operation, created on
' first use and then reused by every later call.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BrateNo.RenvaNor
    
    Partial Public Class EaIntegrationProxy
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Overloads Sub getDocumentAttachment4Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Integer, ByVal in5 As Boolean, ByVal in6 As Boolean, ByVal userState As Object)
            ' The completion delegate is created only on the first async call of this operation
            ' and stored, so every later call hands InvokeAsync the same delegate instance instead
            ' of allocating a new one.
            If (Me.getDocumentAttachment4OperationCompleted Is Nothing) Then
                Me.getDocumentAttachment4OperationCompleted = AddressOf Me.OngetDocumentAttachment4OperationCompleted
            End If
            ' InvokeAsync sends the six arguments in this order without blocking. When the reply
            ' or an error arrives, it calls the delegate with an InvokeCompletedEventArgs, posted
            ' through the synchronization context that was current when this call was made.
            ' userState travels with the pending call, comes back on the event args, and is the
            ' token CancelAsync takes.
            Me.InvokeAsync("getDocumentAttachment4", New Object() {in1, in2, in3, in4, in5, in6}, Me.getDocumentAttachment4OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an InvokeAsync for getDocumentAttachment4 finishes, whether it succeeded,
        ''' failed or was cancelled. Its only job is to forward that outcome to subscribers of the
        ''' Completed event.
        ''' </summary>
        Private Sub OngetDocumentAttachment4OperationCompleted(ByVal arg As Object)
            ' getDocumentAttachment4CompletedEvent is the backing field VB creates for the event.
            ' When it is Nothing, no handler is attached, so no event args are built and the
            ' outcome is dropped.
            If (Not (Me.getDocumentAttachment4CompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs typed as Object, so
                ' the cast restores the fields needed below.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into this operation's own
                ' args type. On a fault or cancellation, Error or Cancelled is set and Results
                ' holds no usable reply, so handlers should check those first.
                RaiseEvent getDocumentAttachment4Completed(Me, New getDocumentAttachment4CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.WebMethodAttribute(MessageName:="getDocumentAttachment5"),  _
         System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Overloads Function getDocumentAttachment(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Integer) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' This overload shares the VB name getDocumentAttachment but sends the message
            ' getDocumentAttachment5, as MessageName sets. Values in the array pair with the
            ' parameters by position, so their order must follow the parameter list. Invoke blocks
            ' until the reply arrives and throws a SoapException if the service answers with a
            ' fault.
            Dim results() As Object = Me.Invoke("getDocumentAttachment5", New Object() {in1, in2, in3, in4})
            ' results(0) is the value of the response element named result. CType passes a Nothing
            ' reply through as Nothing and throws InvalidCastException if the value is not a
            ' String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentAttachment5(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the same getDocumentAttachment5 message without blocking. callback runs when
            ' the call finishes, and asyncState is returned on the IAsyncResult.
            Return Me.BeginInvoke("getDocumentAttachment5", New Object() {in1, in2, in3, in4}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentAttachment5(ByVal asyncResult As System.IAsyncResult) As String
            ' Blocks until the call started by BegingetDocumentAttachment5 completes and rethrows
            ' any error it met, so each Begin call should be paired with one End call using its
            ' IAsyncResult.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' As in the blocking form, the single string result sits at index 0.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentAttachment5Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Integer)
            ' Forwards with Nothing as userState, so every completion from this overload carries
            ' the same UserState. Callers that keep several calls in flight need the overload
            ' below to tell them apart.
            Me.getDocumentAttachment5Async(in1, in2, in3, in4, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentAttachment5Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Integer, ByVal userState As Object)
            ' Same lazy setup as for getDocumentAttachment4, but with this operation's own
            ' delegate field, so the two operations never share a completion handler.
            If (Me.getDocumentAttachment5OperationCompleted Is Nothing) Then
                Me.getDocumentAttachment5OperationCompleted = AddressOf Me.OngetDocumentAttachment5OperationCompleted
            End If
            ' Uses the message name getDocumentAttachment5, the same one the blocking overload and
            ' the Begin/End pair send, so all three forms reach one operation.
            Me.InvokeAsync("getDocumentAttachment5", New Object() {in1, in2, in3, in4}, Me.getDocumentAttachment5OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion for getDocumentAttachment5. It mirrors the getDocumentAttachment4 handler but
        ''' raises a distinct event, so subscribers of one never see results of the other.
        ''' </summary>
        Private Sub OngetDocumentAttachment5OperationCompleted(ByVal arg As Object)
            ' No subscriber means nothing is raised. The reply is still received, just not
            ' delivered anywhere.
            If (Not (Me.getDocumentAttachment5CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The UserState given to getDocumentAttachment5Async comes back here unchanged,
                ' which is how a handler matches this completion to its request.
                RaiseEvent getDocumentAttachment5Completed(Me, New getDocumentAttachment5CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocumentOcr(ByVal in1 As String, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' This getDocumentOcr overload has no MessageName, so it sends its own method name.
            ' The three-argument getDocumentOcr overload is routed to getDocumentOcr1 instead,
            ' which keeps the two wire operations apart.
            Dim results() As Object = Me.Invoke("getDocumentOcr", New Object() {in1, in2})
            ' Same result unpacking as every operation here: index 0, cast to String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentOcr(ByVal in1 As String, ByVal in2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The argument array matches the blocking overload exactly, so the async and sync
            ' forms send identical messages.
            Return Me.BeginInvoke("getDocumentOcr", New Object() {in1, in2}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentOcr(ByVal asyncResult As System.IAsyncResult) As String
            ' Any SoapException or transport error from the begun call surfaces here rather than
            ' in BegingetDocumentOcr.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentOcrAsync(ByVal in1 As String, ByVal in2 As String)
            ' Convenience overload with no userState; completions it starts all report UserState
            ' as Nothing.
            Me.getDocumentOcrAsync(in1, in2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentOcrAsync(ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
            ' First use binds OngetDocumentOcrOperationCompleted and keeps it for all later calls
            ' of getDocumentOcr.
            If (Me.getDocumentOcrOperationCompleted Is Nothing) Then
                Me.getDocumentOcrOperationCompleted = AddressOf Me.OngetDocumentOcrOperationCompleted
            End If
            ' Unlike the synchronous form, errors from this call are not thrown here. They arrive
            ' in the Error property of getDocumentOcrCompleted.
            Me.InvokeAsync("getDocumentOcr", New Object() {in1, in2}, Me.getDocumentOcrOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getDocumentOcrCompleted once per finished getDocumentOcrAsync call, and only
        ''' while the event has a subscriber.
        ''' </summary>
        Private Sub OngetDocumentOcrOperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentOcrCompletedEvent) Is Nothing) Then
                ' The cast relies on InvokeAsync always passing its own completion args type to
                ' this delegate.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getDocumentOcrCompleted(Me, New getDocumentOcrCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.WebMethodAttribute(MessageName:="getDocumentOcr1"),  _
         System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocumentOcr(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' The three-argument overload of getDocumentOcr, which MessageName routes to
            ' getDocumentOcr1. For example, getDocumentOcr("a", "b") sends getDocumentOcr, while
            ' getDocumentOcr("a", "b", "c") sends getDocumentOcr1.
            Dim results() As Object = Me.Invoke("getDocumentOcr1", New Object() {in1, in2, in3})
            ' A reply with no result value yields Nothing rather than an empty string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentOcr1(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form of getDocumentOcr1. Its name keeps the trailing 1 because Begin methods
            ' cannot be told apart by MessageName.
            Return Me.BeginInvoke("getDocumentOcr1", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentOcr1(ByVal asyncResult As System.IAsyncResult) As String
            ' Must receive the IAsyncResult returned by BegingetDocumentOcr1, since EndInvoke
            ' takes the reply from that specific pending call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentOcr1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
            ' Forwards to the four-argument overload with userState Nothing.
            Me.getDocumentOcr1Async(in1, in2, in3, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentOcr1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            ' Lazily creates and stores the getDocumentOcr1 completion delegate on the first async
            ' call.
            If (Me.getDocumentOcr1OperationCompleted Is Nothing) Then
                Me.getDocumentOcr1OperationCompleted = AddressOf Me.OngetDocumentOcr1OperationCompleted
            End If
            ' Three arguments in declared order under getDocumentOcr1, matching the blocking
            ' three-argument overload.
            Me.InvokeAsync("getDocumentOcr1", New Object() {in1, in2, in3}, Me.getDocumentOcr1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for getDocumentOcr1. It mirrors the getDocumentOcr handler but raises
        ''' its own event.
        ''' </summary>
        Private Sub OngetDocumentOcr1OperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentOcr1CompletedEvent) Is Nothing) Then
                ' The cast recovers the results, error, cancel flag and user state from the Object
                ' argument.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getDocumentOcr1Completed(Me, New getDocumentOcr1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocumentPermissions(ByVal in1 As String, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Two-argument getDocumentPermissions sends its own name as the message, and the
            ' three-argument overload below maps to getDocumentPermissions1.
            Dim results() As Object = Me.Invoke("getDocumentPermissions", New Object() {in1, in2})
            ' Same unpacking of index 0 as a String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentPermissions(ByVal in1 As String, ByVal in2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Non-blocking form of the two-argument getDocumentPermissions call.
            Return Me.BeginInvoke("getDocumentPermissions", New Object() {in1, in2}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentPermissions(ByVal asyncResult As System.IAsyncResult) As String
            ' Completes the begun call, rethrowing any failure, and returns the same string the
            ' blocking call would.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentPermissionsAsync(ByVal in1 As String, ByVal in2 As String)
            ' Passes Nothing for userState to the overload that does the work.
            Me.getDocumentPermissionsAsync(in1, in2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentPermissionsAsync(ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
            ' Lazy, one-time creation of this operation's completion delegate.
            If (Me.getDocumentPermissionsOperationCompleted Is Nothing) Then
                Me.getDocumentPermissionsOperationCompleted = AddressOf Me.OngetDocumentPermissionsOperationCompleted
            End If
            ' A failed request does not throw here. The exception is delivered through the
            ' Completed event's Error.
            Me.InvokeAsync("getDocumentPermissions", New Object() {in1, in2}, Me.getDocumentPermissionsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called on completion of getDocumentPermissionsAsync, and raises its event only if a
        ''' handler is attached.
        ''' </summary>
        Private Sub OngetDocumentPermissionsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentPermissionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args type is specific to this operation, so handlers of other events
                ' are unaffected.
                RaiseEvent getDocumentPermissionsCompleted(Me, New getDocumentPermissionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getDocumentPermissions1")>  _
        Public Function getDocumentPermissions(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' The attributes here list SoapRpcMethod before WebMethod. Attribute order has no
            ' effect, and MessageName still routes this overload to getDocumentPermissions1.
            Dim results() As Object = Me.Invoke("getDocumentPermissions1", New Object() {in1, in2, in3})
            ' Returns the result element's string, or Nothing when the reply carries none.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentPermissions1(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form of getDocumentPermissions1, sending the same three-element array as the
            ' blocking overload.
            Return Me.BeginInvoke("getDocumentPermissions1", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentPermissions1(ByVal asyncResult As System.IAsyncResult) As String
            ' Ends the getDocumentPermissions1 call, rethrowing any error it met.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentPermissions1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
            ' Forwarder with a Nothing userState.
            Me.getDocumentPermissions1Async(in1, in2, in3, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentPermissions1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            ' First async call binds the getDocumentPermissions1 handler, and later calls reuse
            ' it.
            If (Me.getDocumentPermissions1OperationCompleted Is Nothing) Then
                Me.getDocumentPermissions1OperationCompleted = AddressOf Me.OngetDocumentPermissions1OperationCompleted
            End If
            ' Sent as getDocumentPermissions1 so it reaches the same operation as the
            ' three-argument blocking call.
            Me.InvokeAsync("getDocumentPermissions1", New Object() {in1, in2, in3}, Me.getDocumentPermissions1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion for getDocumentPermissions1, forwarded only when a subscriber exists.
        ''' </summary>
        Private Sub OngetDocumentPermissions1OperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentPermissions1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState is passed through unchanged for matching completions to requests.
                RaiseEvent getDocumentPermissions1Completed(Me, New getDocumentPermissions1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocumentsAttachments(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Three-argument getDocumentsAttachments sends its own name. Here it is the
            ' two-argument overload that carries MessageName getDocumentsAttachments1, the reverse
            ' of the getDocumentOcr pairing.
            Dim results() As Object = Me.Invoke("getDocumentsAttachments", New Object() {in1, in2, in3})
            ' Index 0 holds the result string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentsAttachments(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Async start for the three-argument getDocumentsAttachments message.
            Return Me.BeginInvoke("getDocumentsAttachments", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentsAttachments(ByVal asyncResult As System.IAsyncResult) As String
            ' Returns the reply of the begun call, or throws its error.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentsAttachmentsAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
            ' Defaults userState to Nothing.
            Me.getDocumentsAttachmentsAsync(in1, in2, in3, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentsAttachmentsAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            ' Same lazy delegate creation, here for getDocumentsAttachments.
            If (Me.getDocumentsAttachmentsOperationCompleted Is Nothing) Then
                Me.getDocumentsAttachmentsOperationCompleted = AddressOf Me.OngetDocumentsAttachmentsOperationCompleted
            End If
            ' Arguments go in positional order under the message getDocumentsAttachments.
            Me.InvokeAsync("getDocumentsAttachments", New Object() {in1, in2, in3}, Me.getDocumentsAttachmentsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getDocumentsAttachmentsCompleted after the async call ends, if anyone is
        ''' listening.
        ''' </summary>
        Private Sub OngetDocumentsAttachmentsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentsAttachmentsCompletedEvent) Is Nothing) Then
                ' InvokeAsync supplies its completion args as Object, so they are cast back before
                ' use.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getDocumentsAttachmentsCompleted(Me, New getDocumentsAttachmentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.WebMethodAttribute(MessageName:="getDocumentsAttachments1"),  _
         System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocumentsAttachments(ByVal in1 As String, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' The two-argument overload, which MessageName sends as getDocumentsAttachments1. For
            ' example, getDocumentsAttachments("a", "b") goes to getDocumentsAttachments1, while
            ' adding a third string goes to getDocumentsAttachments.
            Dim results() As Object = Me.Invoke("getDocumentsAttachments1", New Object() {in1, in2})
            ' Unpacked the same way as the other operations.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentsAttachments1(ByVal in1 As String, ByVal in2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form, keeping the trailing 1 in its name to match the message it sends.
            Return Me.BeginInvoke("getDocumentsAttachments1", New Object() {in1, in2}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentsAttachments1(ByVal asyncResult As System.IAsyncResult) As String
            ' Pairs with BegingetDocumentsAttachments1 only, because the IAsyncResult identifies
            ' that pending call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentsAttachments1Async(ByVal in1 As String, ByVal in2 As String)
            ' Forwards with userState Nothing.
            Me.getDocumentsAttachments1Async(in1, in2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentsAttachments1Async(ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
            ' Lazily stores the getDocumentsAttachments1 completion delegate.
            If (Me.getDocumentsAttachments1OperationCompleted Is Nothing) Then
                Me.getDocumentsAttachments1OperationCompleted = AddressOf Me.OngetDocumentsAttachments1OperationCompleted
            End If
            ' Two arguments under getDocumentsAttachments1, the same message as the two-argument
            ' blocking call.
            Me.InvokeAsync("getDocumentsAttachments1", New Object() {in1, in2}, Me.getDocumentsAttachments1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion for getDocumentsAttachments1, mirroring the other handlers.
        ''' </summary>
        Private Sub OngetDocumentsAttachments1OperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentsAttachments1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised with this operation's own args type and the caller's UserState.
                RaiseEvent getDocumentsAttachments1Completed(Me, New getDocumentsAttachments1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocumentsByExternalId(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Boolean) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' The four-argument getDocumentsByExternalId sends its own name, with the Boolean
            ' last. The three-argument overload below puts its Boolean second, so each array must
            ' keep its own overload's order.
            Dim results() As Object = Me.Invoke("getDocumentsByExternalId", New Object() {in1, in2, in3, in4})
            ' Result unpacked from index 0 as a String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentsByExternalId(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form with the same four values, in the same order, as the blocking overload.
            Return Me.BeginInvoke("getDocumentsByExternalId", New Object() {in1, in2, in3, in4}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentsByExternalId(ByVal asyncResult As System.IAsyncResult) As String
            ' Ends the call and returns its string, rethrowing any error it met.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentsByExternalIdAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Boolean)
            ' Nothing is used as userState.
            Me.getDocumentsByExternalIdAsync(in1, in2, in3, in4, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentsByExternalIdAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Boolean, ByVal userState As Object)
            ' Lazy one-time binding of the getDocumentsByExternalId completion delegate.
            If (Me.getDocumentsByExternalIdOperationCompleted Is Nothing) Then
                Me.getDocumentsByExternalIdOperationCompleted = AddressOf Me.OngetDocumentsByExternalIdOperationCompleted
            End If
            ' The Boolean in4 is sent last, matching the four-argument declaration.
            Me.InvokeAsync("getDocumentsByExternalId", New Object() {in1, in2, in3, in4}, Me.getDocumentsByExternalIdOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the outcome of getDocumentsByExternalIdAsync to subscribers, if there are any.
        ''' </summary>
        Private Sub OngetDocumentsByExternalIdOperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentsByExternalIdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the completion fields into this operation's args type.
                RaiseEvent getDocumentsByExternalIdCompleted(Me, New getDocumentsByExternalIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.WebMethodAttribute(MessageName:="getDocumentsByExternalId1"),  _
         System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocumentsByExternalId(ByVal in1 As String, ByVal in2 As Boolean, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' MessageName routes this overload to getDocumentsByExternalId1. Its Boolean is the
            ' second value, so getDocumentsByExternalId("a", True, "b") sends ("a", True, "b") in
            ' that order.
            Dim results() As Object = Me.Invoke("getDocumentsByExternalId1", New Object() {in1, in2, in3})
            ' Index 0, cast to String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentsByExternalId1(ByVal in1 As String, ByVal in2 As Boolean, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Keeps the String, Boolean, String order of the blocking overload.
            Return Me.BeginInvoke("getDocumentsByExternalId1", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentsByExternalId1(ByVal asyncResult As System.IAsyncResult) As String
            ' Completes the getDocumentsByExternalId1 call started by its Begin method.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentsByExternalId1Async(ByVal in1 As String, ByVal in2 As Boolean, ByVal in3 As String)
            ' Forwarder with userState Nothing.
            Me.getDocumentsByExternalId1Async(in1, in2, in3, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentsByExternalId1Async(ByVal in1 As String, ByVal in2 As Boolean, ByVal in3 As String, ByVal userState As Object)
            ' Stores the getDocumentsByExternalId1 completion delegate on first use.
            If (Me.getDocumentsByExternalId1OperationCompleted Is Nothing) Then
                Me.getDocumentsByExternalId1OperationCompleted = AddressOf Me.OngetDocumentsByExternalId1OperationCompleted
            End If
            ' Sent as getDocumentsByExternalId1 with its Boolean second, as in the blocking
            ' overload.
            Me.InvokeAsync("getDocumentsByExternalId1", New Object() {in1, in2, in3}, Me.getDocumentsByExternalId1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getDocumentsByExternalId1.
        ''' </summary>
        Private Sub OngetDocumentsByExternalId1OperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentsByExternalId1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when getDocumentsByExternalId1Completed has a subscriber.
                RaiseEvent getDocumentsByExternalId1Completed(Me, New getDocumentsByExternalId1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocumentsByIds(ByVal in1 As String, ByVal in2 As Boolean, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Both getDocumentsByIds overloads take three values and differ only in the type of
            ' the second one. A call like getDocumentsByIds("a", True, "b") resolves here and
            ' sends getDocumentsByIds, while getDocumentsByIds("a", "x", "b") resolves to the
            ' all-String overload and sends getDocumentsByIds1.
            Dim results() As Object = Me.Invoke("getDocumentsByIds", New Object() {in1, in2, in3})
            ' Returns the result string, or Nothing if the reply has none.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentsByIds(ByVal in1 As String, ByVal in2 As Boolean, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Non-blocking getDocumentsByIds, with the Boolean second, as in the blocking form.
            Return Me.BeginInvoke("getDocumentsByIds", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentsByIds(ByVal asyncResult As System.IAsyncResult) As String
            ' Ends the getDocumentsByIds call and surfaces any error from it.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentsByIdsAsync(ByVal in1 As String, ByVal in2 As Boolean, ByVal in3 As String)
            ' Forwarder passing Nothing as userState.
            Me.getDocumentsByIdsAsync(in1, in2, in3, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentsByIdsAsync(ByVal in1 As String, ByVal in2 As Boolean, ByVal in3 As String, ByVal userState As Object)
            ' One-time lazy binding of the getDocumentsByIds completion delegate.
            If (Me.getDocumentsByIdsOperationCompleted Is Nothing) Then
                Me.getDocumentsByIdsOperationCompleted = AddressOf Me.OngetDocumentsByIdsOperationCompleted
            End If
            ' Uses the message name getDocumentsByIds, the same one the String, Boolean, String
            ' blocking overload sends.
            Me.InvokeAsync("getDocumentsByIds", New Object() {in1, in2, in3}, Me.getDocumentsByIdsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getDocumentsByIdsCompleted after each async call finishes, if handled.
        ''' </summary>
        Private Sub OngetDocumentsByIdsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentsByIdsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The caller's userState returns here to identify the request.
                RaiseEvent getDocumentsByIdsCompleted(Me, New getDocumentsByIdsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.WebMethodAttribute(MessageName:="getDocumentsByIds1"),  _
         System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocumentsByIds(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' The all-String overload, which MessageName sends as getDocumentsByIds1. The only
            ' thing telling it apart from the overload above is that its second parameter is a
            ' String rather than a Boolean.
            Dim results() As Object = Me.Invoke("getDocumentsByIds1", New Object() {in1, in2, in3})
            ' Unpacked from index 0 like the others.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentsByIds1(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form sending the three strings as getDocumentsByIds1.
            Return Me.BeginInvoke("getDocumentsByIds1", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentsByIds1(ByVal asyncResult As System.IAsyncResult) As String
            ' Completes the getDocumentsByIds1 call started by BegingetDocumentsByIds1.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentsByIds1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
            ' Forwards to the overload that also takes userState, passing Nothing.
            Me.getDocumentsByIds1Async(in1, in2, in3, Nothing)
        End Sub
        
    End Class
    
End Namespace
