' Client-side SOAP calls to a remote document and workflow service, each offered in up to four
' calling styles. A blocking method packs its arguments into an object array in declared order,
' sends them through the base protocol's Invoke under a message name, and casts the first returned
' element to the declared type. Begin/End pairs expose the same request through the IAsyncResult
' pattern. The Async overloads start the request through InvokeAsync with a completion delegate
' that is created once per operation and kept in a field; when the request finishes, the matching
' On...Completed handler wraps the outcome in event arguments and raises that operation's
' Completed event. Overloads that share a .NET name are told apart by their MessageName, which
' must match the string handed to Invoke, BeginInvoke and InvokeAsync.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BrateNo.RenvaNor
    
    Partial Public Class EaIntegrationProxy
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Runs when an asynchronous getWorkflowPath request finishes; arg carries the
        ''' InvokeCompletedEventArgs built by the base protocol, which holds the result array, any
        ''' exception, the cancellation flag and the caller's state.
        ''' </summary>
        Private Sub OngetWorkflowPathOperationCompleted(ByVal arg As Object)
            ' Testing the hidden event field first skips building event arguments when no handler
            ' is attached; in that case the outcome, including any error, goes nowhere.
            If (Not (Me.getWorkflowPathCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is passed on together with Error, Cancelled and
                ' UserState, so a handler can match this completion to the call that started it
                ' and must check Error before using the result.
                RaiseEvent getWorkflowPathCompleted(Me, New getWorkflowPathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' RPC-style SOAP: in1 to in3 go out as positional parts of a request element in the
        ''' urn:Document namespace, and the reply's "result" element becomes the return value.
        ''' MessageName getWorkflowPath1 is the identity the base protocol uses for this method,
        ''' which is why every call below names getWorkflowPath1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getWorkflowPath1")>  _
        Public Function getWorkflowPath(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Invoke blocks until the reply arrives and throws a SoapException for a SOAP fault or
            ' a WebException for a transport failure; on success element 0 of the returned array
            ' is the return value.
            Dim results() As Object = Me.Invoke("getWorkflowPath1", New Object() {in1, in2, in3})
            ' If the service returns a nil result, element 0 is Nothing and CType to String yields
            ' Nothing instead of throwing, so callers should allow for a Nothing result.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the same getWorkflowPath1 request without blocking; callback is invoked once the
        ''' request completes, and asyncState is handed back through the returned IAsyncResult.
        ''' </summary>
        Public Function BegingetWorkflowPath1(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getWorkflowPath1", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must receive the IAsyncResult returned by BegingetWorkflowPath1; EndInvoke waits if the
        ''' request is still running and rethrows any failure here, so exceptions surface in the
        ''' caller of End rather than in Begin.
        ''' </summary>
        Public Function EndgetWorkflowPath1(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState, so completions of several
        ''' concurrent calls started this way cannot be told apart by UserState and cannot be
        ''' cancelled one by one.
        ''' </summary>
        Public Overloads Sub getWorkflowPath1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
            Me.getWorkflowPath1Async(in1, in2, in3, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based variant: the result arrives through getWorkflowPath1Completed instead of a
        ''' return value, posted to the synchronization context current when this method is called,
        ''' such as a UI thread.
        ''' </summary>
        Public Overloads Sub getWorkflowPath1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            ' The completion delegate is created on first use and reused by every later call of
            ' this operation; each operation keeps its own field, so the handlers never mix.
            If (Me.getWorkflowPath1OperationCompleted Is Nothing) Then
                Me.getWorkflowPath1OperationCompleted = AddressOf Me.OngetWorkflowPath1OperationCompleted
            End If
            ' userState is returned in the event arguments and is also the key the base protocol
            ' uses to track the pending request, which CancelAsync(userState) looks up.
            Me.InvokeAsync("getWorkflowPath1", New Object() {in1, in2, in3}, Me.getWorkflowPath1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getWorkflowPath1Async; like the others it raises its event only
        ''' when at least one handler is attached.
        ''' </summary>
        Private Sub OngetWorkflowPath1OperationCompleted(ByVal arg As Object)
            If (Not (Me.getWorkflowPath1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getWorkflowPath1Completed(Me, New getWorkflowPath1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A call with no return value: the attribute still declares RPC style and urn:Document,
        ''' and the four strings in1 to in4 are sent in that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Sub initiateWorkflow(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String)
            ' The returned array is ignored, but Invoke still blocks until the service answers and
            ' throws on a fault, so the caller learns of failure only through an exception.
            Me.Invoke("initiateWorkflow", New Object() {in1, in2, in3, in4})
        End Sub
        
        ''' <summary>
        ''' The four arguments are packed in the same order as the blocking form, so both styles
        ''' send identical requests for the same inputs.
        ''' </summary>
        Public Function BegininitiateWorkflow(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("initiateWorkflow", New Object() {in1, in2, in3, in4}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' With nothing to return, calling EndInvoke is still how the Begin caller observes any
        ''' exception raised by the request.
        ''' </summary>
        Public Sub EndinitiateWorkflow(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState to the overload below, so the completion event cannot
        ''' identify which call it belongs to.
        ''' </summary>
        Public Overloads Sub initiateWorkflowAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String)
            Me.initiateWorkflowAsync(in1, in2, in3, in4, Nothing)
        End Sub
        
        Public Overloads Sub initiateWorkflowAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal userState As Object)
            ' Same lazy delegate setup as every other Async method, here stored in
            ' initiateWorkflowOperationCompleted.
            If (Me.initiateWorkflowOperationCompleted Is Nothing) Then
                Me.initiateWorkflowOperationCompleted = AddressOf Me.OninitiateWorkflowOperationCompleted
            End If
            Me.InvokeAsync("initiateWorkflow", New Object() {in1, in2, in3, in4}, Me.initiateWorkflowOperationCompleted, userState)
        End Sub
        
        Private Sub OninitiateWorkflowOperationCompleted(ByVal arg As Object)
            If (Not (Me.initiateWorkflowCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no return value there is no typed event-args class; the plain
                ' AsyncCompletedEventArgs carries only Error, Cancelled and UserState, so a
                ' handler must test Error to know whether the workflow request succeeded.
                RaiseEvent initiateWorkflowCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four strings in and one string back from the result element; no MessageName is set, so
        ''' the method's own name is the message name used by Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function setConfidentialReasons(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Argument order here defines the wire order of the parts; reordering in1 to in4 would
            ' send different values under the same part names.
            Dim results() As Object = Me.Invoke("setConfidentialReasons", New Object() {in1, in2, in3, in4})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginsetConfidentialReasons(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("setConfidentialReasons", New Object() {in1, in2, in3, in4}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks element 0 exactly as setConfidentialReasons does, so the blocking and Begin/End
        ''' styles return the same value for the same reply.
        ''' </summary>
        Public Function EndsetConfidentialReasons(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub setConfidentialReasonsAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String)
            Me.setConfidentialReasonsAsync(in1, in2, in3, in4, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request and returns at once; the string result is delivered later through
        ''' setConfidentialReasonsCompleted, not through this method.
        ''' </summary>
        Public Overloads Sub setConfidentialReasonsAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal userState As Object)
            If (Me.setConfidentialReasonsOperationCompleted Is Nothing) Then
                Me.setConfidentialReasonsOperationCompleted = AddressOf Me.OnsetConfidentialReasonsOperationCompleted
            End If
            ' The completion delegate and userState go to InvokeAsync together; the delegate runs
            ' OnsetConfidentialReasonsOperationCompleted once the reply or error arrives.
            Me.InvokeAsync("setConfidentialReasons", New Object() {in1, in2, in3, in4}, Me.setConfidentialReasonsOperationCompleted, userState)
        End Sub
        
        Private Sub OnsetConfidentialReasonsOperationCompleted(ByVal arg As Object)
            If (Not (Me.setConfidentialReasonsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded unchanged into the typed
                ' event arguments for this operation.
                RaiseEvent setConfidentialReasonsCompleted(Me, New setConfidentialReasonsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three strings in, one string back; the arguments are positional, so in1 to in3 must be
        ''' given in the order the service defines.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function submitDocuments(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            Dim results() As Object = Me.Invoke("submitDocuments", New Object() {in1, in2, in3})
            ' Element 0 holds the deserialized result; any out parameters would follow it, but
            ' this operation declares none.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Begin form of submitDocuments; asyncState is not sent to the service and only travels
        ''' with the IAsyncResult.
        ''' </summary>
        Public Function BeginsubmitDocuments(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("submitDocuments", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Rethrows here any SoapException or WebException raised while the submitDocuments request
        ''' ran.
        ''' </summary>
        Public Function EndsubmitDocuments(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub submitDocumentsAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
            Me.submitDocumentsAsync(in1, in2, in3, Nothing)
        End Sub
        
        ''' <summary>
        ''' Every call through this overload shares the single submitDocumentsOperationCompleted
        ''' delegate, so all completions flow through one handler.
        ''' </summary>
        Public Overloads Sub submitDocumentsAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            If (Me.submitDocumentsOperationCompleted Is Nothing) Then
                Me.submitDocumentsOperationCompleted = AddressOf Me.OnsubmitDocumentsOperationCompleted
            End If
            Me.InvokeAsync("submitDocuments", New Object() {in1, in2, in3}, Me.submitDocumentsOperationCompleted, userState)
        End Sub
        
        Private Sub OnsubmitDocumentsOperationCompleted(ByVal arg As Object)
            If (Not (Me.submitDocumentsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler runs on the context captured when submitDocumentsAsync was called,
                ' so subscribers may touch UI state if the call began on a UI thread.
                RaiseEvent submitDocumentsCompleted(Me, New submitDocumentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' First of two removeDocument overloads: this two-argument form keeps the plain message
        ''' name removeDocument, while the three-argument form below is sent as removeDocument1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function removeDocument(ByVal in1 As String, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            Dim results() As Object = Me.Invoke("removeDocument", New Object() {in1, in2})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Two arguments plus callback and state; the Begin name carries no suffix because it
        ''' belongs to the removeDocument message.
        ''' </summary>
        Public Function BeginremoveDocument(ByVal in1 As String, ByVal in2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("removeDocument", New Object() {in1, in2}, callback, asyncState)
        End Function
        
        Public Function EndremoveDocument(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub removeDocumentAsync(ByVal in1 As String, ByVal in2 As String)
            Me.removeDocumentAsync(in1, in2, Nothing)
        End Sub
        
        ''' <summary>
        ''' Paired with OnremoveDocumentOperationCompleted through removeDocumentOperationCompleted;
        ''' removeDocument1Async uses a separate field and handler.
        ''' </summary>
        Public Overloads Sub removeDocumentAsync(ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
            If (Me.removeDocumentOperationCompleted Is Nothing) Then
                Me.removeDocumentOperationCompleted = AddressOf Me.OnremoveDocumentOperationCompleted
            End If
            Me.InvokeAsync("removeDocument", New Object() {in1, in2}, Me.removeDocumentOperationCompleted, userState)
        End Sub
        
        Private Sub OnremoveDocumentOperationCompleted(ByVal arg As Object)
            If (Not (Me.removeDocumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent removeDocumentCompleted(Me, New removeDocumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Both overloads share the .NET name removeDocument, so this one needs its own
        ''' MessageName; every call path for it passes removeDocument1 to select this method's
        ''' serialization metadata.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="removeDocument1")>  _
        Public Function removeDocument(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Passing removeDocument here instead would pick the two-argument metadata and no
            ' longer match the three values in the array.
            Dim results() As Object = Me.Invoke("removeDocument1", New Object() {in1, in2, in3})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The suffix in the Begin/End and Async names follows the message name, so
        ''' EndremoveDocument1 is the End method that pairs with this Begin.
        ''' </summary>
        Public Function BeginremoveDocument1(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("removeDocument1", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        Public Function EndremoveDocument1(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub removeDocument1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
            Me.removeDocument1Async(in1, in2, in3, Nothing)
        End Sub
        
        Public Overloads Sub removeDocument1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            If (Me.removeDocument1OperationCompleted Is Nothing) Then
                Me.removeDocument1OperationCompleted = AddressOf Me.OnremoveDocument1OperationCompleted
            End If
            ' Three-value array, matching the three parameters of the removeDocument1 message.
            Me.InvokeAsync("removeDocument1", New Object() {in1, in2, in3}, Me.removeDocument1OperationCompleted, userState)
        End Sub
        
        Private Sub OnremoveDocument1OperationCompleted(ByVal arg As Object)
            If (Not (Me.removeDocument1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises removeDocument1Completed, which is distinct from removeDocumentCompleted,
                ' so subscribers must pick the event for the overload they called.
                RaiseEvent removeDocument1Completed(Me, New removeDocument1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four getDocumentCount overloads share this name and differ in whether in1 is a single
        ''' string or an array and in how many strings follow; the array forms return
        ''' DocumentCount(), the scalar forms one DocumentCount. This one keeps the bare message
        ''' name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocumentCount(ByVal in1() As String, ByVal in2 As String, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> DocumentCount()
            ' The string array goes into the argument array as one element, so it is serialized as
            ' a single SOAP-encoded array part rather than spread over several parts.
            Dim results() As Object = Me.Invoke("getDocumentCount", New Object() {in1, in2, in3})
            ' The cast relies on the serializer having built the result from the return type
            ' declared above, so the signature and this cast must change together.
            Return CType(results(0),DocumentCount())
        End Function
        
        Public Function BegingetDocumentCount(ByVal in1() As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getDocumentCount", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the same array type as the blocking form, cast from element 0 of EndInvoke's
        ''' result.
        ''' </summary>
        Public Function EndgetDocumentCount(ByVal asyncResult As System.IAsyncResult) As DocumentCount()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DocumentCount())
        End Function
        
        Public Overloads Sub getDocumentCountAsync(ByVal in1() As String, ByVal in2 As String, ByVal in3 As String)
            Me.getDocumentCountAsync(in1, in2, in3, Nothing)
        End Sub
        
        ''' <summary>
        ''' in1 is passed by reference inside the object array, so the caller should not change the
        ''' array's contents until the request has been sent.
        ''' </summary>
        Public Overloads Sub getDocumentCountAsync(ByVal in1() As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            If (Me.getDocumentCountOperationCompleted Is Nothing) Then
                Me.getDocumentCountOperationCompleted = AddressOf Me.OngetDocumentCountOperationCompleted
            End If
            Me.InvokeAsync("getDocumentCount", New Object() {in1, in2, in3}, Me.getDocumentCountOperationCompleted, userState)
        End Sub
        
        Private Sub OngetDocumentCountOperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getDocumentCountCompleted(Me, New getDocumentCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Scalar form sent as getDocumentCount1: two plain strings in, a single DocumentCount
        ''' back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getDocumentCount1")>  _
        Public Function getDocumentCount(ByVal in1 As String, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> DocumentCount
            Dim results() As Object = Me.Invoke("getDocumentCount1", New Object() {in1, in2})
            ' Casting element 0 to DocumentCount only succeeds if the reply was deserialized as
            ' that type, which the declared return type arranges.
            Return CType(results(0),DocumentCount)
        End Function
        
        Public Function BegingetDocumentCount1(ByVal in1 As String, ByVal in2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getDocumentCount1", New Object() {in1, in2}, callback, asyncState)
        End Function
        
        Public Function EndgetDocumentCount1(ByVal asyncResult As System.IAsyncResult) As DocumentCount
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DocumentCount)
        End Function
        
        Public Overloads Sub getDocumentCount1Async(ByVal in1 As String, ByVal in2 As String)
            Me.getDocumentCount1Async(in1, in2, Nothing)
        End Sub
        
        Public Overloads Sub getDocumentCount1Async(ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
            If (Me.getDocumentCount1OperationCompleted Is Nothing) Then
                Me.getDocumentCount1OperationCompleted = AddressOf Me.OngetDocumentCount1OperationCompleted
            End If
            ' Two-value argument array, matching the two parameters of getDocumentCount1.
            Me.InvokeAsync("getDocumentCount1", New Object() {in1, in2}, Me.getDocumentCount1OperationCompleted, userState)
        End Sub
        
        Private Sub OngetDocumentCount1OperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentCount1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getDocumentCount1Completed(Me, New getDocumentCount1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Array form with one trailing string instead of two, sent as getDocumentCount2 and
        ''' returning DocumentCount().
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getDocumentCount2")>  _
        Public Function getDocumentCount(ByVal in1() As String, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> DocumentCount()
            ' Same positional packing as the three-argument array form, minus in3.
            Dim results() As Object = Me.Invoke("getDocumentCount2", New Object() {in1, in2})
            Return CType(results(0),DocumentCount())
        End Function
        
        Public Function BegingetDocumentCount2(ByVal in1() As String, ByVal in2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getDocumentCount2", New Object() {in1, in2}, callback, asyncState)
        End Function
        
        Public Function EndgetDocumentCount2(ByVal asyncResult As System.IAsyncResult) As DocumentCount()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as getDocumentCount above, so both array forms hand back DocumentCount()
            ' from element 0.
            Return CType(results(0),DocumentCount())
        End Function
        
        Public Overloads Sub getDocumentCount2Async(ByVal in1() As String, ByVal in2 As String)
            Me.getDocumentCount2Async(in1, in2, Nothing)
        End Sub
        
        Public Overloads Sub getDocumentCount2Async(ByVal in1() As String, ByVal in2 As String, ByVal userState As Object)
            If (Me.getDocumentCount2OperationCompleted Is Nothing) Then
                Me.getDocumentCount2OperationCompleted = AddressOf Me.OngetDocumentCount2OperationCompleted
            End If
            Me.InvokeAsync("getDocumentCount2", New Object() {in1, in2}, Me.getDocumentCount2OperationCompleted, userState)
        End Sub
        
        Private Sub OngetDocumentCount2OperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentCount2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getDocumentCount2Completed(Me, New getDocumentCount2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Attribute order differs from the other overloads but has no effect; MessageName
        ''' getDocumentCount3 still identifies this three-string, single-result form.
        ''' </summary>
        <System.Web.Services.WebMethodAttribute(MessageName:="getDocumentCount3"), _
         System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocumentCount(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> DocumentCount
            ' Three scalar strings in, mirroring the parameter shape of the array form but with
            ' in1 as one value.
            Dim results() As Object = Me.Invoke("getDocumentCount3", New Object() {in1, in2, in3})
            Return CType(results(0),DocumentCount)
        End Function
        
        Public Function BegingetDocumentCount3(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getDocumentCount3", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        Public Function EndgetDocumentCount3(ByVal asyncResult As System.IAsyncResult) As DocumentCount
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DocumentCount)
        End Function
        
        Public Overloads Sub getDocumentCount3Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
            Me.getDocumentCount3Async(in1, in2, in3, Nothing)
        End Sub
        
        Public Overloads Sub getDocumentCount3Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            If (Me.getDocumentCount3OperationCompleted Is Nothing) Then
                Me.getDocumentCount3OperationCompleted = AddressOf Me.OngetDocumentCount3OperationCompleted
            End If
            ' Uses getDocumentCount3OperationCompleted, the last of the four separate delegate
            ' fields kept for the getDocumentCount family.
            Me.InvokeAsync("getDocumentCount3", New Object() {in1, in2, in3}, Me.getDocumentCount3OperationCompleted, userState)
        End Sub
        
        Private Sub OngetDocumentCount3OperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentCount3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises getDocumentCount3Completed, whose event arguments carry the raw Results
                ' array for the single DocumentCount.
                RaiseEvent getDocumentCount3Completed(Me, New getDocumentCount3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns one String taken from the result element rather than an array; any structure
        ''' inside it is left to the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocumentIds(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Sent under the plain getDocumentIds message name because this overload sets no
            ' MessageName.
            Dim results() As Object = Me.Invoke("getDocumentIds", New Object() {in1, in2, in3})
            Return CType(results(0),String)
        End Function
        
        Public Function BegingetDocumentIds(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getDocumentIds", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        Public Function EndgetDocumentIds(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getDocumentIdsAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
            Me.getDocumentIdsAsync(in1, in2, in3, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the three-argument request and returns at once; the string arrives later through
        ''' getDocumentIdsCompleted.
        ''' </summary>
        Public Overloads Sub getDocumentIdsAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            If (Me.getDocumentIdsOperationCompleted Is Nothing) Then
                Me.getDocumentIdsOperationCompleted = AddressOf Me.OngetDocumentIdsOperationCompleted
            End If
            Me.InvokeAsync("getDocumentIds", New Object() {in1, in2, in3}, Me.getDocumentIdsOperationCompleted, userState)
        End Sub
        
        Private Sub OngetDocumentIdsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getDocumentIdsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getDocumentIdsCompleted(Me, New getDocumentIdsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two-argument overload sent as getDocumentIds1; it drops in3 and otherwise matches the
        ''' three-argument form.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getDocumentIds1")>  _
        Public Function getDocumentIds(ByVal in1 As String, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Two-value array, so only in1 and in2 are sent for this message.
            Dim results() As Object = Me.Invoke("getDocumentIds1", New Object() {in1, in2})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Begin form of the getDocumentIds1 message; pair it with EndgetDocumentIds1, not
        ''' EndgetDocumentIds.
        ''' </summary>
        Public Function BegingetDocumentIds1(ByVal in1 As String, ByVal in2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getDocumentIds1", New Object() {in1, in2}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the string from element 0, or Nothing when the reply's result is nil.
        ''' </summary>
        Public Function EndgetDocumentIds1(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards to the overload that takes userState, passing Nothing, so calls started this
        ''' way cannot be told apart by UserState in their completions.
        ''' </summary>
        Public Overloads Sub getDocumentIds1Async(ByVal in1 As String, ByVal in2 As String)
            Me.getDocumentIds1Async(in1, in2, Nothing)
        End Sub
        
    End Class
    
End Namespace
