' Wraps a set of remote calls in the urn:Document namespace, and offers each one in three calling
' styles that all go through the SoapHttpClientProtocol base class. The blocking form packs its
' arguments into an Object array in declared order, calls Invoke with a message name, and casts
' the first slot of the returned array to the declared result type. The Begin/End pair splits that
' same call across BeginInvoke and EndInvoke, so the End method must receive the IAsyncResult that
' its Begin returned. The Async form caches a completion delegate in a per-message field on first
' use and starts InvokeAsync. When that call finishes, a private On...Completed handler repackages
' the base class's InvokeCompletedEventArgs into a message-specific event. Overloads that share a
' .NET name are told apart on the wire by their MessageName strings, and every Invoke, BeginInvoke
' and InvokeAsync for that message repeats the same string exactly.
Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BrateNo.RenvaNor
    
    Partial Public Class EaIntegrationProxy
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion handler for the putDocuments4 message, run by the base class once that
        ''' InvokeAsync call ends. arg is typed as Object because the SendOrPostCallback delegate it
        ''' is wired through takes a single Object.
        ''' </summary>
        Private Sub OnputDocuments4OperationCompleted(ByVal arg As Object)
            ' putDocuments4CompletedEvent is the delegate field Visual Basic generates behind the
            ' putDocuments4Completed event, and it stays Nothing until a handler is added. With no
            ' subscriber, the result and any error the call produced are discarded here without
            ' notice.
            If (Not (Me.putDocuments4CompletedEvent) Is Nothing) Then
                ' The base class hands InvokeCompletedEventArgs to completion callbacks started by
                ' InvokeAsync, so this cast holds for calls routed here from that method.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed across unchanged. This lets a
                ' handler tell a fault or a cancellation apart from a normal result, and match the
                ' outcome to the userState its call was started with.
                RaiseEvent putDocuments4Completed(Me, New putDocuments4CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="putDocuments21")>  _
        Public Overloads Function putDocuments2(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Boolean, ByVal in5 As Boolean) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Sends the request and blocks until the response arrives or the proxy Timeout runs
            ' out; a SOAP fault from the service is thrown here as a SoapException. The string
            ' must equal this overload's MessageName, putDocuments21, because the base class uses
            ' it to find the SOAP metadata for this exact signature while two overloads share the
            ' name putDocuments2. The Object array is serialized positionally, so its order must
            ' follow in1 to in5.
            Dim results() As Object = Me.Invoke("putDocuments21", New Object() {in1, in2, in3, in4, in5})
            ' Index 0 of the returned array holds the value of the element that the
            ' SoapElementAttribute names result. Further slots would carry ByRef parameters, and
            ' this method has none. CType converts the Object at run time, and a nil result comes
            ' back as Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginputDocuments21(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Boolean, ByVal in5 As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the same putDocuments21 request without blocking and returns at once.
            ' callback runs when the response has arrived, and asyncState can be read back from
            ' the AsyncState property of the returned IAsyncResult.
            Return Me.BeginInvoke("putDocuments21", New Object() {in1, in2, in3, in4, in5}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndputDocuments21(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke waits if the request is still in flight and rethrows any fault or
            ' transport error that occurred, so failures of a Begin call appear only when this is
            ' called. The IAsyncResult passed in must be the one that BeginputDocuments21
            ' returned.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub putDocuments21Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Boolean, ByVal in5 As Boolean)
            ' With Nothing as userState, the call has no token, so a completion handler cannot
            ' tell several concurrent putDocuments21 calls apart by UserState.
            Me.putDocuments21Async(in1, in2, in3, in4, in5, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub putDocuments21Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Boolean, ByVal in5 As Boolean, ByVal userState As Object)
            ' The completion delegate is created on first use and cached in this field, so later
            ' calls on the same proxy reuse one instance. The check takes no lock, and a race here
            ' would only assign two equivalent delegates.
            If (Me.putDocuments21OperationCompleted Is Nothing) Then
                Me.putDocuments21OperationCompleted = AddressOf Me.OnputDocuments21OperationCompleted
            End If
            ' InvokeAsync records the caller's synchronization context and returns without
            ' waiting. When the call ends, OnputDocuments21OperationCompleted is posted back to
            ' that context, so on a UI thread the handler runs on that UI thread. Errors reach the
            ' caller only through the completed event.
            Me.InvokeAsync("putDocuments21", New Object() {in1, in2, in3, in4, in5}, Me.putDocuments21OperationCompleted, userState)
        End Sub
        
        Private Sub OnputDocuments21OperationCompleted(ByVal arg As Object)
            ' Same guard as the other completion handlers: nothing is raised while
            ' putDocuments21Completed has no subscribers.
            If (Not (Me.putDocuments21CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args object is built only when someone is listening, and it wraps the
                ' raw results array, whose slot 0 is the result string.
                RaiseEvent putDocuments21Completed(Me, New putDocuments21CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.WebMethodAttribute(MessageName:="putDocuments22"),  _
         System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Overloads Function putDocuments2(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal in5 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Shares the name putDocuments2 with the Boolean overload above but takes five
            ' Strings, and is sent as putDocuments22. For example, putDocuments2("a", "b", "c",
            ' True, False) binds to the Boolean overload and goes out as putDocuments21, while
            ' putDocuments2("a", "b", "c", "d", "e") binds here. A flag passed as the text "True"
            ' therefore travels as a string part, not as a boolean.
            Dim results() As Object = Me.Invoke("putDocuments22", New Object() {in1, in2, in3, in4, in5})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginputDocuments22(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal in5 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The Begin, End and Async members take the message's name, not the overload's, so
            ' each message has its own completion field and event and none of them collide.
            Return Me.BeginInvoke("putDocuments22", New Object() {in1, in2, in3, in4, in5}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndputDocuments22(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as in the blocking call; the result is read only after EndInvoke has
            ' returned rather than thrown.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub putDocuments22Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal in5 As String)
            Me.putDocuments22Async(in1, in2, in3, in4, in5, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub putDocuments22Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal in5 As String, ByVal userState As Object)
            ' This field is separate from the putDocuments21 one, so completions of the two
            ' messages are routed to different handlers and events.
            If (Me.putDocuments22OperationCompleted Is Nothing) Then
                Me.putDocuments22OperationCompleted = AddressOf Me.OnputDocuments22OperationCompleted
            End If
            Me.InvokeAsync("putDocuments22", New Object() {in1, in2, in3, in4, in5}, Me.putDocuments22OperationCompleted, userState)
        End Sub
        
        Private Sub OnputDocuments22OperationCompleted(ByVal arg As Object)
            If (Not (Me.putDocuments22CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A handler attached to putDocuments22Completed receives only putDocuments22
                ' outcomes; putDocuments21 calls never raise this event.
                RaiseEvent putDocuments22Completed(Me, New putDocuments22CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function cascadeFieldChanges(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> Integer
            ' cascadeFieldChanges carries no MessageName, so the method name itself is the message
            ' name passed to Invoke. Renaming the method would also require changing this string,
            ' since the base class looks the method up by it.
            Dim results() As Object = Me.Invoke("cascadeFieldChanges", New Object() {in1, in2, in3, in4})
            ' This is the only operation here whose result is Integer, and CType unboxes the
            ' deserialized number. If slot 0 were Nothing, Visual Basic would turn it into 0,
            ' which a caller cannot tell from a genuine zero result.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Function BegincascadeFieldChanges(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The four Strings are boxed in declared order; reordering them here but not in the
            ' synchronous form would send different requests for the same arguments.
            Return Me.BeginInvoke("cascadeFieldChanges", New Object() {in1, in2, in3, in4}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndcascadeFieldChanges(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' A nil result becomes 0 here as well, just as in the synchronous form.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub cascadeFieldChangesAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String)
            Me.cascadeFieldChangesAsync(in1, in2, in3, in4, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub cascadeFieldChangesAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal userState As Object)
            ' Binds OncascadeFieldChangesOperationCompleted once per proxy instance, the same way
            ' the other Async methods do.
            If (Me.cascadeFieldChangesOperationCompleted Is Nothing) Then
                Me.cascadeFieldChangesOperationCompleted = AddressOf Me.OncascadeFieldChangesOperationCompleted
            End If
            ' Returns before the service answers. The Integer result reaches subscribers of
            ' cascadeFieldChangesCompleted inside the event args, still boxed in the results
            ' array.
            Me.InvokeAsync("cascadeFieldChanges", New Object() {in1, in2, in3, in4}, Me.cascadeFieldChangesOperationCompleted, userState)
        End Sub
        
        Private Sub OncascadeFieldChangesOperationCompleted(ByVal arg As Object)
            ' With no subscriber, a completed cascadeFieldChanges call leaves no trace, whether it
            ' succeeded or failed.
            If (Not (Me.cascadeFieldChangesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent cascadeFieldChangesCompleted(Me, New cascadeFieldChangesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function convertDocumentTypes(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' convertDocumentTypes also has no MessageName and takes four Strings like
            ' cascadeFieldChanges, but its result slot is cast to String rather than Integer.
            Dim results() As Object = Me.Invoke("convertDocumentTypes", New Object() {in1, in2, in3, in4})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginconvertDocumentTypes(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' callback may run on a background thread rather than the one that called Begin. Code
            ' in it that touches a UI has to marshal back on its own, which the Async form does
            ' not require.
            Return Me.BeginInvoke("convertDocumentTypes", New Object() {in1, in2, in3, in4}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndconvertDocumentTypes(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Calling this before the request finishes blocks the caller until it does.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub convertDocumentTypesAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String)
            Me.convertDocumentTypesAsync(in1, in2, in3, in4, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub convertDocumentTypesAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal userState As Object)
            If (Me.convertDocumentTypesOperationCompleted Is Nothing) Then
                Me.convertDocumentTypesOperationCompleted = AddressOf Me.OnconvertDocumentTypesOperationCompleted
            End If
            ' The userState given here comes back as UserState on convertDocumentTypesCompleted,
            ' and it is the only link between a completion and the call that started it.
            Me.InvokeAsync("convertDocumentTypes", New Object() {in1, in2, in3, in4}, Me.convertDocumentTypesOperationCompleted, userState)
        End Sub
        
        Private Sub OnconvertDocumentTypesOperationCompleted(ByVal arg As Object)
            If (Not (Me.convertDocumentTypesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent convertDocumentTypesCompleted(Me, New convertDocumentTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Overloads Function getAuditHistory(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' This three-argument overload has no MessageName, so it is sent as getAuditHistory,
            ' while the two-argument overload below is sent as getAuditHistory1. For example,
            ' getAuditHistory("a", "b", "c") goes out as getAuditHistory with three parts, and
            ' getAuditHistory("a", "b") goes out as getAuditHistory1 with two.
            Dim results() As Object = Me.Invoke("getAuditHistory", New Object() {in1, in2, in3})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetAuditHistory(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getAuditHistory", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetAuditHistory(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getAuditHistoryAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
            Me.getAuditHistoryAsync(in1, in2, in3, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getAuditHistoryAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            If (Me.getAuditHistoryOperationCompleted Is Nothing) Then
                Me.getAuditHistoryOperationCompleted = AddressOf Me.OngetAuditHistoryOperationCompleted
            End If
            ' Completes through getAuditHistoryCompleted, which is distinct from the
            ' getAuditHistory1Completed event used by the two-argument message.
            Me.InvokeAsync("getAuditHistory", New Object() {in1, in2, in3}, Me.getAuditHistoryOperationCompleted, userState)
        End Sub
        
        Private Sub OngetAuditHistoryOperationCompleted(ByVal arg As Object)
            If (Not (Me.getAuditHistoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getAuditHistoryCompleted(Me, New getAuditHistoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getAuditHistory1")>  _
        Public Overloads Function getAuditHistory(ByVal in1 As String, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Only two parts are serialized, so the service receives a different message rather
            ' than the three-part one with an argument left out.
            Dim results() As Object = Me.Invoke("getAuditHistory1", New Object() {in1, in2})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetAuditHistory1(ByVal in1 As String, ByVal in2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getAuditHistory1", New Object() {in1, in2}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetAuditHistory1(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getAuditHistory1Async(ByVal in1 As String, ByVal in2 As String)
            Me.getAuditHistory1Async(in1, in2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getAuditHistory1Async(ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
            If (Me.getAuditHistory1OperationCompleted Is Nothing) Then
                Me.getAuditHistory1OperationCompleted = AddressOf Me.OngetAuditHistory1OperationCompleted
            End If
            ' Completions are posted to OngetAuditHistory1OperationCompleted through the field
            ' cached just above.
            Me.InvokeAsync("getAuditHistory1", New Object() {in1, in2}, Me.getAuditHistory1OperationCompleted, userState)
        End Sub
        
        Private Sub OngetAuditHistory1OperationCompleted(ByVal arg As Object)
            If (Not (Me.getAuditHistory1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getAuditHistory1Completed(Me, New getAuditHistory1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Overloads Function getDocumentAttachment(ByVal in1 As String, ByVal in2 As Integer, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' The second argument is an Integer, boxed into the array and serialized as an integer
            ' part. This overload has no MessageName and is sent as getDocumentAttachment.
            ' getDocumentAttachment("a", 5, "b") lands here, while getDocumentAttachment("a", "5",
            ' "b", "c") binds to the four-String overload and is sent as getDocumentAttachment2.
            Dim results() As Object = Me.Invoke("getDocumentAttachment", New Object() {in1, in2, in3})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentAttachment(ByVal in1 As String, ByVal in2 As Integer, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getDocumentAttachment", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentAttachment(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentAttachmentAsync(ByVal in1 As String, ByVal in2 As Integer, ByVal in3 As String)
            Me.getDocumentAttachmentAsync(in1, in2, in3, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentAttachmentAsync(ByVal in1 As String, ByVal in2 As Integer, ByVal in3 As String, ByVal userState As Object)
            ' This message keeps its own cached delegate and event, separate from those of
            ' getDocumentAttachment1 to getDocumentAttachment3. A subscriber must therefore attach
            ' to the event that matches the overload it called.
            If (Me.getDocumentAttachmentOperationCompleted Is Nothing) Then
                Me.getDocumentAttachmentOperationCompleted = AddressOf Me.OngetDocumentAttachmentOperationCompleted
            End If
            Me.InvokeAsync("getDocumentAttachment", New Object() {in1, in2, in3}, Me.getDocumentAttachmentOperationCompleted, userState)
        End Sub
        
        Private Sub OngetDocumentAttachmentOperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentAttachmentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getDocumentAttachmentCompleted(Me, New getDocumentAttachmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getDocumentAttachment1")>  _
        Public Overloads Function getDocumentAttachment(ByVal in1 As String, ByVal in2 As Integer, ByVal in3 As String, ByVal in4 As Boolean, ByVal in5 As Boolean) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Extends the first getDocumentAttachment signature with two Booleans and is sent as
            ' getDocumentAttachment1; getDocumentAttachment("a", 5, "b", True, False) binds here
            ' by its five arguments.
            Dim results() As Object = Me.Invoke("getDocumentAttachment1", New Object() {in1, in2, in3, in4, in5})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentAttachment1(ByVal in1 As String, ByVal in2 As Integer, ByVal in3 As String, ByVal in4 As Boolean, ByVal in5 As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getDocumentAttachment1", New Object() {in1, in2, in3, in4, in5}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentAttachment1(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentAttachment1Async(ByVal in1 As String, ByVal in2 As Integer, ByVal in3 As String, ByVal in4 As Boolean, ByVal in5 As Boolean)
            Me.getDocumentAttachment1Async(in1, in2, in3, in4, in5, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentAttachment1Async(ByVal in1 As String, ByVal in2 As Integer, ByVal in3 As String, ByVal in4 As Boolean, ByVal in5 As Boolean, ByVal userState As Object)
            If (Me.getDocumentAttachment1OperationCompleted Is Nothing) Then
                Me.getDocumentAttachment1OperationCompleted = AddressOf Me.OngetDocumentAttachment1OperationCompleted
            End If
            ' Both Booleans are boxed alongside the Integer, so each is serialized with its own
            ' SOAP type.
            Me.InvokeAsync("getDocumentAttachment1", New Object() {in1, in2, in3, in4, in5}, Me.getDocumentAttachment1OperationCompleted, userState)
        End Sub
        
        Private Sub OngetDocumentAttachment1OperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentAttachment1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getDocumentAttachment1Completed(Me, New getDocumentAttachment1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.WebMethodAttribute(MessageName:="getDocumentAttachment2"),  _
         System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Overloads Function getDocumentAttachment(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Takes four Strings and is sent as getDocumentAttachment2. The second argument is
            ' text here, whereas the Integer overloads send it as a number.
            Dim results() As Object = Me.Invoke("getDocumentAttachment2", New Object() {in1, in2, in3, in4})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentAttachment2(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getDocumentAttachment2", New Object() {in1, in2, in3, in4}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentAttachment2(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentAttachment2Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String)
            Me.getDocumentAttachment2Async(in1, in2, in3, in4, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentAttachment2Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal userState As Object)
            If (Me.getDocumentAttachment2OperationCompleted Is Nothing) Then
                Me.getDocumentAttachment2OperationCompleted = AddressOf Me.OngetDocumentAttachment2OperationCompleted
            End If
            Me.InvokeAsync("getDocumentAttachment2", New Object() {in1, in2, in3, in4}, Me.getDocumentAttachment2OperationCompleted, userState)
        End Sub
        
        Private Sub OngetDocumentAttachment2OperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentAttachment2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getDocumentAttachment2Completed(Me, New getDocumentAttachment2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getDocumentAttachment3")>  _
        Public Overloads Function getDocumentAttachment(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal in5 As String, ByVal in6 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Takes six Strings and is sent as getDocumentAttachment3. A six-argument call with an
            ' Integer fourth argument and Boolean fifth and sixth, such as
            ' getDocumentAttachment("a", "b", "c", 2, True, False), binds to
            ' getDocumentAttachment4 instead, so the argument types decide which message is sent.
            Dim results() As Object = Me.Invoke("getDocumentAttachment3", New Object() {in1, in2, in3, in4, in5, in6})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentAttachment3(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal in5 As String, ByVal in6 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getDocumentAttachment3", New Object() {in1, in2, in3, in4, in5, in6}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentAttachment3(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentAttachment3Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal in5 As String, ByVal in6 As String)
            Me.getDocumentAttachment3Async(in1, in2, in3, in4, in5, in6, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentAttachment3Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal in5 As String, ByVal in6 As String, ByVal userState As Object)
            If (Me.getDocumentAttachment3OperationCompleted Is Nothing) Then
                Me.getDocumentAttachment3OperationCompleted = AddressOf Me.OngetDocumentAttachment3OperationCompleted
            End If
            ' Completions of this six-String message reach only getDocumentAttachment3Completed
            ' subscribers.
            Me.InvokeAsync("getDocumentAttachment3", New Object() {in1, in2, in3, in4, in5, in6}, Me.getDocumentAttachment3OperationCompleted, userState)
        End Sub
        
        Private Sub OngetDocumentAttachment3OperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentAttachment3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getDocumentAttachment3Completed(Me, New getDocumentAttachment3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getDocumentAttachment4")>  _
        Public Overloads Function getDocumentAttachment(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Integer, ByVal in5 As Boolean, ByVal in6 As Boolean) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' This mixed signature is sent as getDocumentAttachment4. The fourth value is boxed as
            ' Integer and the last two as Boolean, and each is serialized with its own SOAP type.
            Dim results() As Object = Me.Invoke("getDocumentAttachment4", New Object() {in1, in2, in3, in4, in5, in6})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocumentAttachment4(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Integer, ByVal in5 As Boolean, ByVal in6 As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getDocumentAttachment4", New Object() {in1, in2, in3, in4, in5, in6}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocumentAttachment4(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' As with the other End methods, the String result is taken from slot 0 only after
            ' EndInvoke has returned without throwing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentAttachment4Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As Integer, ByVal in5 As Boolean, ByVal in6 As Boolean)
            ' Forwards with Nothing as userState, so completions of these calls carry no token for
            ' matching.
            Me.getDocumentAttachment4Async(in1, in2, in3, in4, in5, in6, Nothing)
        End Sub
        
    End Class
    
End Namespace
