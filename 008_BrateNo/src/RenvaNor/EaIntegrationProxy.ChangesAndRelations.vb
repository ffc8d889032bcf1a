' Sends RPC-style SOAP calls to a service whose request and response elements live in the
' urn:Document namespace, with one group of methods per remote operation. Within a group, the
' synchronous method, the Begin/End pair and the Async/On...Completed pair all pass the same wire
' name and a positional argument array to the inherited Invoke, BeginInvoke or InvokeAsync, and
' read the reply from element 0 of the returned array. Overloads that share a VB name are kept
' apart on the wire by a numbered MessageName, and each call site passes that numbered name. The
' event style relies on per-operation callback fields, which are filled on first use, and on event
' backing fields, which decide whether a completion is reported. Option Strict Off lets implicit
' narrowing and late binding compile, so the casts below are checked only at run time.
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
        Public Overloads Sub getDocumentsByIds1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            ' The completion delegate is built once per proxy instance and reused afterwards, so
            ' later calls neither allocate a new one nor replace it; every pending
            ' getDocumentsByIds1 call on this instance shares it.
            If (Me.getDocumentsByIds1OperationCompleted Is Nothing) Then
                ' AddressOf binds the handler to this instance, so each completion comes back to
                ' the proxy that started the call.
                Me.getDocumentsByIds1OperationCompleted = AddressOf Me.OngetDocumentsByIds1OperationCompleted
            End If
            ' InvokeAsync returns at once; the base class sends the request in the background and
            ' later calls the delegate with an InvokeCompletedEventArgs. userState is the token
            ' that tells concurrent calls apart, and CancelAsync takes it to stop one. The array
            ' order must match the remote parameter order, because arguments are serialized by
            ' position.
            Me.InvokeAsync("getDocumentsByIds1", New Object() {in1, in2, in3}, Me.getDocumentsByIds1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the base class finishes a getDocumentsByIds1 call started above; arg is typed
        ''' Object because it arrives through a SendOrPostCallback.
        ''' </summary>
        Private Sub OngetDocumentsByIds1OperationCompleted(ByVal arg As Object)
            ' getDocumentsByIds1CompletedEvent is the backing delegate VB creates for the
            ' getDocumentsByIds1Completed event; while no handler is attached it is Nothing,
            ' nothing is raised, and the outcome, including any error, is dropped.
            If (Not (Me.getDocumentsByIds1CompletedEvent) Is Nothing) Then
                ' The cast holds for calls started through InvokeAsync, which hands its callback
                ' an InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged, so a handler
                ' sees the same failure, cancel flag and state token that the base class reported.
                RaiseEvent getDocumentsByIds1Completed(Me, New getDocumentsByIds1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocumentsCreatedSince(ByVal in1 As Long, ByVal in2 As Boolean, ByVal in3 As String, ByVal in4 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Invoke blocks until the reply arrives and sends the four arguments as RPC-encoded
            ' parts under urn:Document; a SOAP error reply or a transport failure surfaces as an
            ' exception thrown from this line. This overload has no MessageName, so it owns the
            ' plain operation name.
            Dim results() As Object = Me.Invoke("getDocumentsCreatedSince", New Object() {in1, in2, in3, in4})
            ' The return value sits at index 0 of results. A nil reply element yields Nothing, and
            ' a value that is not a String throws InvalidCastException here.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentsCreatedSince(ByVal in1 As Long, ByVal in2 As Boolean, ByVal in3 As String, ByVal in4 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the same call without blocking and returns the IAsyncResult that must later
            ' be handed to EndgetDocumentsCreatedSince; callback and asyncState go to the base
            ' class as given.
            Return Me.BeginInvoke("getDocumentsCreatedSince", New Object() {in1, in2, in3, in4}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentsCreatedSince(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke waits if the request is still running and rethrows any failure that
            ' occurred while it ran, so those errors appear here rather than at the Begin call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Element 0 must be a String or Nothing, exactly as in the synchronous form.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentsCreatedSinceAsync(ByVal in1 As Long, ByVal in2 As Boolean, ByVal in3 As String, ByVal in4 As String)
            ' With Nothing as userState the completion carries no token, so a caller that must
            ' tell overlapping calls apart or cancel one should use the overload that takes
            ' userState.
            Me.getDocumentsCreatedSinceAsync(in1, in2, in3, in4, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentsCreatedSinceAsync(ByVal in1 As Long, ByVal in2 As Boolean, ByVal in3 As String, ByVal in4 As String, ByVal userState As Object)
            ' Each operation has its own callback field, so completions of this operation never
            ' reach the handler of another.
            If (Me.getDocumentsCreatedSinceOperationCompleted Is Nothing) Then
                Me.getDocumentsCreatedSinceOperationCompleted = AddressOf Me.OngetDocumentsCreatedSinceOperationCompleted
            End If
            ' The wire name and argument order are the same as in the synchronous call, so the
            ' server sees no difference between the call styles.
            Me.InvokeAsync("getDocumentsCreatedSince", New Object() {in1, in2, in3, in4}, Me.getDocumentsCreatedSinceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Reached only through the delegate stored by getDocumentsCreatedSinceAsync, and run on
        ''' the context the base class captured when the call started.
        ''' </summary>
        Private Sub OngetDocumentsCreatedSinceOperationCompleted(ByVal arg As Object)
            ' Testing the backing field first means the event args object is built only when a
            ' handler is attached.
            If (Not (Me.getDocumentsCreatedSinceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' For a call started on a thread with a synchronization context, such as a UI
                ' thread, the event is raised back on that thread.
                RaiseEvent getDocumentsCreatedSinceCompleted(Me, New getDocumentsCreatedSinceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.WebMethodAttribute(MessageName:="getDocumentsCreatedSince1"),  _
         System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocumentsCreatedSince(ByVal in1 As Date) As <System.Xml.Serialization.SoapElementAttribute("result")> Collection
            ' The MessageName getDocumentsCreatedSince1 gives this one-argument overload its own
            ' remote operation, and the base class looks the method up by that name, so this
            ' string must equal the MessageName rather than the VB name. The Date is sent as an
            ' XML dateTime.
            Dim results() As Object = Me.Invoke("getDocumentsCreatedSince1", New Object() {in1})
            ' The reply is cast to Collection; a reply of another type fails here at run time, not
            ' at compile time.
            Return CType(results(0),Collection)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentsCreatedSince1(ByVal in1 As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The numbered Begin and End names follow the MessageName, which ties each pair to one
            ' remote operation.
            Return Me.BeginInvoke("getDocumentsCreatedSince1", New Object() {in1}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentsCreatedSince1(ByVal asyncResult As System.IAsyncResult) As Collection
            ' Pass only the IAsyncResult returned by BegingetDocumentsCreatedSince1; EndInvoke
            ' returns whatever that call produced, and the next line assumes it is a Collection.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' A nil reply element becomes Nothing, not an empty Collection.
            Return CType(results(0),Collection)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentsCreatedSince1Async(ByVal in1 As Date)
            ' Forwards with no state token so that delegate setup lives in a single overload.
            Me.getDocumentsCreatedSince1Async(in1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentsCreatedSince1Async(ByVal in1 As Date, ByVal userState As Object)
            If (Me.getDocumentsCreatedSince1OperationCompleted Is Nothing) Then
                Me.getDocumentsCreatedSince1OperationCompleted = AddressOf Me.OngetDocumentsCreatedSince1OperationCompleted
            End If
            ' The numbered name is needed here too; the plain name would pair this single Date
            ' with the four-parameter operation.
            Me.InvokeAsync("getDocumentsCreatedSince1", New Object() {in1}, Me.getDocumentsCreatedSince1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handler for the Date overload; it moves the untyped completion data into
        ''' getDocumentsCreatedSince1CompletedEventArgs.
        ''' </summary>
        Private Sub OngetDocumentsCreatedSince1OperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentsCreatedSince1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled is set when the call was stopped through CancelAsync with its
                ' userState, and no reply is present then.
                RaiseEvent getDocumentsCreatedSince1Completed(Me, New getDocumentsCreatedSince1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.WebMethodAttribute(MessageName:="getDocumentsCreatedSince2"),  _
         System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocumentsCreatedSince(ByVal in1 As Long, ByVal in2 As Boolean, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' This overload takes the first three parameter types of the four-argument form and is
            ' published as getDocumentsCreatedSince2; the Long, Boolean and String values travel
            ' as XML Schema long, boolean and string.
            Dim results() As Object = Me.Invoke("getDocumentsCreatedSince2", New Object() {in1, in2, in3})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentsCreatedSince2(ByVal in1 As Long, ByVal in2 As Boolean, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The callback runs on a worker thread when the reply arrives, unlike the event style,
            ' which posts its completion through the captured synchronization context.
            Return Me.BeginInvoke("getDocumentsCreatedSince2", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentsCreatedSince2(ByVal asyncResult As System.IAsyncResult) As String
            ' Calling End before the request finishes blocks the current thread until it does.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentsCreatedSince2Async(ByVal in1 As Long, ByVal in2 As Boolean, ByVal in3 As String)
            ' Delegates to the four-argument form with a Nothing state, so both overloads share
            ' one completion path.
            Me.getDocumentsCreatedSince2Async(in1, in2, in3, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentsCreatedSince2Async(ByVal in1 As Long, ByVal in2 As Boolean, ByVal in3 As String, ByVal userState As Object)
            If (Me.getDocumentsCreatedSince2OperationCompleted Is Nothing) Then
                Me.getDocumentsCreatedSince2OperationCompleted = AddressOf Me.OngetDocumentsCreatedSince2OperationCompleted
            End If
            ' The array has three elements here, and its length and order must follow the three
            ' declared parameters of getDocumentsCreatedSince2.
            Me.InvokeAsync("getDocumentsCreatedSince2", New Object() {in1, in2, in3}, Me.getDocumentsCreatedSince2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handler for getDocumentsCreatedSince2, wired on first use by the Async method above.
        ''' </summary>
        Private Sub OngetDocumentsCreatedSince2OperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentsCreatedSince2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array is handed over as received; its contents are not
                ' type-checked at this point.
                RaiseEvent getDocumentsCreatedSince2Completed(Me, New getDocumentsCreatedSince2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocumentsDeletedSince(ByVal in1 As Long, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String()
            ' With no MessageName, this two-argument overload keeps the plain wire name
            ' getDocumentsDeletedSince.
            Dim results() As Object = Me.Invoke("getDocumentsDeletedSince", New Object() {in1, in2})
            ' The reply is a String array: a reply with no items gives a zero-length array and a
            ' nil reply gives Nothing, so callers must handle both.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentsDeletedSince(ByVal in1 As Long, ByVal in2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same arguments as the synchronous form, in the same order, plus the callback and
            ' state that BeginInvoke stores in the IAsyncResult.
            Return Me.BeginInvoke("getDocumentsDeletedSince", New Object() {in1, in2}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentsDeletedSince(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' A reply that is not a String array throws InvalidCastException here, after the
            ' server has already handled the request.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentsDeletedSinceAsync(ByVal in1 As Long, ByVal in2 As String)
            ' Forwards with a Nothing state to the three-argument form.
            Me.getDocumentsDeletedSinceAsync(in1, in2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentsDeletedSinceAsync(ByVal in1 As Long, ByVal in2 As String, ByVal userState As Object)
            ' Once assigned, the field stays set for the life of the proxy.
            If (Me.getDocumentsDeletedSinceOperationCompleted Is Nothing) Then
                Me.getDocumentsDeletedSinceOperationCompleted = AddressOf Me.OngetDocumentsDeletedSinceOperationCompleted
            End If
            ' userState comes back in the completion args, which lets one handler match each reply
            ' to its request.
            Me.InvokeAsync("getDocumentsDeletedSince", New Object() {in1, in2}, Me.getDocumentsDeletedSinceOperationCompleted, userState)
        End Sub
        
        Private Sub OngetDocumentsDeletedSinceOperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentsDeletedSinceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when the check above finds a handler; the String array result
                ' travels inside Results.
                RaiseEvent getDocumentsDeletedSinceCompleted(Me, New getDocumentsDeletedSinceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getDocumentsDeletedSince1")>  _
        Public Function getDocumentsDeletedSince(ByVal in1 As Long, ByVal in2 As String, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String()
            ' Here MessageName follows SoapRpcMethod in the attribute list; attribute order has no
            ' effect, and getDocumentsDeletedSince1 still names the three-argument operation.
            Dim results() As Object = Me.Invoke("getDocumentsDeletedSince1", New Object() {in1, in2, in3})
            ' Same String array conversion as the two-argument form.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentsDeletedSince1(ByVal in1 As Long, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The IAsyncResult returned here belongs to getDocumentsDeletedSince1 and must go to
            ' EndgetDocumentsDeletedSince1.
            Return Me.BeginInvoke("getDocumentsDeletedSince1", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentsDeletedSince1(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentsDeletedSince1Async(ByVal in1 As Long, ByVal in2 As String, ByVal in3 As String)
            Me.getDocumentsDeletedSince1Async(in1, in2, in3, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentsDeletedSince1Async(ByVal in1 As Long, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            ' This field is separate from the one for the two-argument form, so each overload's
            ' completions reach only its own event.
            If (Me.getDocumentsDeletedSince1OperationCompleted Is Nothing) Then
                Me.getDocumentsDeletedSince1OperationCompleted = AddressOf Me.OngetDocumentsDeletedSince1OperationCompleted
            End If
            ' The extra in3 is the only difference from the two-argument request; both share the
            ' same positional rules.
            Me.InvokeAsync("getDocumentsDeletedSince1", New Object() {in1, in2, in3}, Me.getDocumentsDeletedSince1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handler for the three-argument getDocumentsDeletedSince1 call.
        ''' </summary>
        Private Sub OngetDocumentsDeletedSince1OperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentsDeletedSince1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getDocumentsDeletedSince1Completed(Me, New getDocumentsDeletedSince1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocumentsReferenced(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' All three arguments are Strings and are sent in this order; a different order would
            ' reach the server as different values without any error on the client.
            Dim results() As Object = Me.Invoke("getDocumentsReferenced", New Object() {in1, in2, in3})
            ' A String reply is returned as is; a nil reply gives Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentsReferenced(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts getDocumentsReferenced without blocking; the matching End method is
            ' EndgetDocumentsReferenced.
            Return Me.BeginInvoke("getDocumentsReferenced", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentsReferenced(ByVal asyncResult As System.IAsyncResult) As String
            ' Blocks if the request is still running, then returns its reply array or rethrows its
            ' failure.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentsReferencedAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
            ' The state-less form forwards to the four-argument overload, which owns the delegate
            ' setup.
            Me.getDocumentsReferencedAsync(in1, in2, in3, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentsReferencedAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            ' This callback field serves only getDocumentsReferenced, not its two-argument
            ' sibling.
            If (Me.getDocumentsReferencedOperationCompleted Is Nothing) Then
                Me.getDocumentsReferencedOperationCompleted = AddressOf Me.OngetDocumentsReferencedOperationCompleted
            End If
            ' The wire name here is the plain one, matching the overload without a MessageName.
            Me.InvokeAsync("getDocumentsReferenced", New Object() {in1, in2, in3}, Me.getDocumentsReferencedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handler for getDocumentsReferenced; it does nothing unless the check below finds a
        ''' subscriber.
        ''' </summary>
        Private Sub OngetDocumentsReferencedOperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentsReferencedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event's sender is this proxy, so a handler shared by several proxies can
                ' tell them apart.
                RaiseEvent getDocumentsReferencedCompleted(Me, New getDocumentsReferencedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getDocumentsReferenced1")>  _
        Public Function getDocumentsReferenced(ByVal in1 As String, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' The two-argument overload is published as getDocumentsReferenced1; the two VB
            ' overloads share a name, but the wire names differ only by the suffix.
            Dim results() As Object = Me.Invoke("getDocumentsReferenced1", New Object() {in1, in2})
            ' Same String conversion as the three-argument form.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentsReferenced1(ByVal in1 As String, ByVal in2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form for getDocumentsReferenced1; pair it with EndgetDocumentsReferenced1.
            Return Me.BeginInvoke("getDocumentsReferenced1", New Object() {in1, in2}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentsReferenced1(ByVal asyncResult As System.IAsyncResult) As String
            ' Any failure of the request is rethrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentsReferenced1Async(ByVal in1 As String, ByVal in2 As String)
            ' Forwards with no state token.
            Me.getDocumentsReferenced1Async(in1, in2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentsReferenced1Async(ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
            ' This field is separate from the one for the three-argument overload.
            If (Me.getDocumentsReferenced1OperationCompleted Is Nothing) Then
                Me.getDocumentsReferenced1OperationCompleted = AddressOf Me.OngetDocumentsReferenced1OperationCompleted
            End If
            ' The two arguments go in declared order under the numbered wire name.
            Me.InvokeAsync("getDocumentsReferenced1", New Object() {in1, in2}, Me.getDocumentsReferenced1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handler for getDocumentsReferenced1.
        ''' </summary>
        Private Sub OngetDocumentsReferenced1OperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentsReferenced1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled come straight from the base class, so a handler checks them
                ' before using the reply.
                RaiseEvent getDocumentsReferenced1Completed(Me, New getDocumentsReferenced1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocumentsReferencing(ByVal in1 As String, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' getDocumentsReferencing takes two Strings under its plain wire name and returns one
            ' String.
            Dim results() As Object = Me.Invoke("getDocumentsReferencing", New Object() {in1, in2})
            ' Index 0 carries the reply; a non-String value fails the cast.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentsReferencing(ByVal in1 As String, ByVal in2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form for the two-argument getDocumentsReferencing.
            Return Me.BeginInvoke("getDocumentsReferencing", New Object() {in1, in2}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentsReferencing(ByVal asyncResult As System.IAsyncResult) As String
            ' Waits for completion when needed and rethrows failures from the request.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentsReferencingAsync(ByVal in1 As String, ByVal in2 As String)
            ' Forwards with a Nothing state so that setup stays in one place.
            Me.getDocumentsReferencingAsync(in1, in2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentsReferencingAsync(ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
            ' The callback is created on the first event-style call to this operation and reused
            ' afterwards.
            If (Me.getDocumentsReferencingOperationCompleted Is Nothing) Then
                Me.getDocumentsReferencingOperationCompleted = AddressOf Me.OngetDocumentsReferencingOperationCompleted
            End If
            ' The argument order matches the synchronous getDocumentsReferencing.
            Me.InvokeAsync("getDocumentsReferencing", New Object() {in1, in2}, Me.getDocumentsReferencingOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handler for getDocumentsReferencing.
        ''' </summary>
        Private Sub OngetDocumentsReferencingOperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentsReferencingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Runs on the context captured at call time, so UI code in a handler runs on its
                ' own thread when the call was started from that thread.
                RaiseEvent getDocumentsReferencingCompleted(Me, New getDocumentsReferencingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getDocumentsReferencing1")>  _
        Public Function getDocumentsReferencing(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' The three-argument overload is published as getDocumentsReferencing1, and Invoke
            ' must use that name.
            Dim results() As Object = Me.Invoke("getDocumentsReferencing1", New Object() {in1, in2, in3})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentsReferencing1(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form for getDocumentsReferencing1; its IAsyncResult goes to
            ' EndgetDocumentsReferencing1.
            Return Me.BeginInvoke("getDocumentsReferencing1", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentsReferencing1(ByVal asyncResult As System.IAsyncResult) As String
            ' Pass only the result from BegingetDocumentsReferencing1; the next line expects a
            ' String at index 0.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentsReferencing1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
            ' Forwards with a Nothing state.
            Me.getDocumentsReferencing1Async(in1, in2, in3, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentsReferencing1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            ' This callback field is separate from the one for the two-argument
            ' getDocumentsReferencing.
            If (Me.getDocumentsReferencing1OperationCompleted Is Nothing) Then
                Me.getDocumentsReferencing1OperationCompleted = AddressOf Me.OngetDocumentsReferencing1OperationCompleted
            End If
            ' The numbered wire name and three-element array must change together if the remote
            ' signature changes.
            Me.InvokeAsync("getDocumentsReferencing1", New Object() {in1, in2, in3}, Me.getDocumentsReferencing1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handler for getDocumentsReferencing1.
        ''' </summary>
        Private Sub OngetDocumentsReferencing1OperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentsReferencing1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when a subscriber exists; the raw completion data is passed on
                ' unchanged.
                RaiseEvent getDocumentsReferencing1Completed(Me, New getDocumentsReferencing1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocumentsRelated(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' getDocumentsRelated takes three Strings under its plain wire name and returns one
            ' String.
            Dim results() As Object = Me.Invoke("getDocumentsRelated", New Object() {in1, in2, in3})
            ' Nothing is returned when the reply element is nil.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentsRelated(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form for the three-argument getDocumentsRelated.
            Return Me.BeginInvoke("getDocumentsRelated", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentsRelated(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke rethrows any failure the request met.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentsRelatedAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
            ' Forwards with no state token.
            Me.getDocumentsRelatedAsync(in1, in2, in3, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentsRelatedAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            ' The callback is built once per proxy for this operation.
            If (Me.getDocumentsRelatedOperationCompleted Is Nothing) Then
                Me.getDocumentsRelatedOperationCompleted = AddressOf Me.OngetDocumentsRelatedOperationCompleted
            End If
            ' The argument order must match the synchronous getDocumentsRelated.
            Me.InvokeAsync("getDocumentsRelated", New Object() {in1, in2, in3}, Me.getDocumentsRelatedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handler for getDocumentsRelated.
        ''' </summary>
        Private Sub OngetDocumentsRelatedOperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentsRelatedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender is this proxy, and UserState is the token that was passed at the
                ' start of the call.
                RaiseEvent getDocumentsRelatedCompleted(Me, New getDocumentsRelatedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.WebMethodAttribute(MessageName:="getDocumentsRelated1"),  _
         System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocumentsRelated(ByVal in1 As String, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' The two-argument overload uses the wire name getDocumentsRelated1 set by its
            ' MessageName.
            Dim results() As Object = Me.Invoke("getDocumentsRelated1", New Object() {in1, in2})
            ' Index 0 is cast to String; another reply type throws InvalidCastException.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentsRelated1(ByVal in1 As String, ByVal in2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form for getDocumentsRelated1; pair it with EndgetDocumentsRelated1.
            Return Me.BeginInvoke("getDocumentsRelated1", New Object() {in1, in2}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentsRelated1(ByVal asyncResult As System.IAsyncResult) As String
            ' Blocks until the request finishes if it has not finished yet.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentsRelated1Async(ByVal in1 As String, ByVal in2 As String)
            ' Forwards with a Nothing state to the overload that sets up the callback.
            Me.getDocumentsRelated1Async(in1, in2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentsRelated1Async(ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
            ' On the first event-style call the field is Nothing, and it is filled with a delegate
            ' to OngetDocumentsRelated1OperationCompleted.
            If (Me.getDocumentsRelated1OperationCompleted Is Nothing) Then
                Me.getDocumentsRelated1OperationCompleted = AddressOf Me.OngetDocumentsRelated1OperationCompleted
            End If
            ' Like every event-style call here, it returns before the reply arrives; the result
            ' reaches the caller only through the completion callback.
            Me.InvokeAsync("getDocumentsRelated1", New Object() {in1, in2}, Me.getDocumentsRelated1OperationCompleted, userState)
        End Sub
        
    End Class


End Namespace
