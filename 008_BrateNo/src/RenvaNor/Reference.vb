' Client-side plumbing for a remote SOAP document service. EaIntegrationProxy turns each call into
' an RPC-style request in the urn:Document namespace and returns the single string found in the
' response, while the other classes carry completed results and SOAP-mapped data. Each operation
' can be used three ways: a blocking call through Invoke, a Begin/End pair through BeginInvoke and
' EndInvoke, or an event-based Async method. The Async path runs through a private callback field,
' then a private On...Completed handler, then a public ...Completed event. Overloads that share a
' method name are told apart on the wire by MessageName, so the numbered suffix in each Begin, End
' and Async name must match the message name in the attribute.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BrateNo.RenvaNor
    
    Partial Public Class EaIntegrationProxy
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback handed to InvokeAsync for getDocumentIds1. It stays Nothing until the first
        ''' async call creates it, and that same delegate is then reused for every later call.
        ''' </summary>
        Private getDocumentIds1OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same lazily created callback, used for the two-argument getDocuments message.
        ''' </summary>
        Private getDocumentsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for the three-argument getDocuments overload, whose wire message is
        ''' getDocuments1.
        ''' </summary>
        Private getDocuments1OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for the all-string, three-argument getSearchDocuments message.
        ''' </summary>
        Private getSearchDocumentsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for the getSearchDocuments1 message, whose second argument is a string array.
        ''' </summary>
        Private getSearchDocuments1OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for the four-argument getSearchDocuments2 message.
        ''' </summary>
        Private getSearchDocuments2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for the two-argument getSearchDocuments3 message.
        ''' </summary>
        Private getSearchDocuments3OperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Event getDocumentIds1Completed As getDocumentIds1CompletedEventHandler
        
        '''<remarks/>
        Public Event getDocumentsCompleted As getDocumentsCompletedEventHandler
        
        '''<remarks/>
        Public Event getDocuments1Completed As getDocuments1CompletedEventHandler
        
        '''<remarks/>
        Public Event getSearchDocumentsCompleted As getSearchDocumentsCompletedEventHandler
        
        '''<remarks/>
        Public Event getSearchDocuments1Completed As getSearchDocuments1CompletedEventHandler
        
        '''<remarks/>
        Public Event getSearchDocuments2Completed As getSearchDocuments2CompletedEventHandler
        
        '''<remarks/>
        Public Event getSearchDocuments3Completed As getSearchDocuments3CompletedEventHandler
        
        '''<remarks/>
        Public Overloads Sub getDocumentIds1Async(ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
            ' The delegate is created only once. Every later call reuses this instance instead of
            ' allocating a new one.
            If (Me.getDocumentIds1OperationCompleted Is Nothing) Then
                Me.getDocumentIds1OperationCompleted = AddressOf Me.OngetDocumentIds1OperationCompleted
            End If
            ' InvokeAsync returns at once and later runs the callback through the synchronization
            ' context current at this call, so subscribers usually run on the caller's thread in a
            ' UI app. A non-Nothing userState must be unique among calls still pending, because it
            ' is the key CancelAsync uses.
            Me.InvokeAsync("getDocumentIds1", New Object() {in1, in2}, Me.getDocumentIds1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the request finishes. arg is the InvokeCompletedEventArgs built by the base
        ''' class, carrying the result array, any error, the cancelled flag and the userState.
        ''' </summary>
        Private Sub OngetDocumentIds1OperationCompleted(ByVal arg As Object)
            ' getDocumentIds1CompletedEvent is the backing delegate the language creates for the
            ' event. When nobody has subscribed, the response, including any error, is dropped
            ' without notice.
            If (Not (Me.getDocumentIds1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array is passed on unread; the event-args class decides how to
                ' interpret and guard it.
                RaiseEvent getDocumentIds1Completed(Me, New getDocumentIds1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocuments(<System.Xml.Serialization.SoapElementAttribute("in1")> ByVal in1 As String, <System.Xml.Serialization.SoapElementAttribute("in2")> ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Blocks until the response arrives. A SOAP fault or transport failure comes out of
            ' Invoke as an exception, so results is only reached on success.
            Dim results() As Object = Me.Invoke("getDocuments", New Object() {in1, in2})
            ' Element 0 holds the response's result element. CType leaves a Nothing value as
            ' Nothing rather than failing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocuments(ByVal in1 As String, ByVal in2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the same getDocuments request without blocking. The returned IAsyncResult
            ' must later be passed to EndgetDocuments to obtain the string or see any failure.
            Return Me.BeginInvoke("getDocuments", New Object() {in1, in2}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocuments(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke waits if the request is still running and rethrows any failure from it, so
            ' errors appear here rather than in the callback.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocumentsAsync(ByVal in1 As String, ByVal in2 As String)
            ' Passing Nothing as userState means this call cannot be singled out later by
            ' CancelAsync.
            Me.getDocumentsAsync(in1, in2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocumentsAsync(ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
            ' Same lazy, one-time creation of the getDocuments callback.
            If (Me.getDocumentsOperationCompleted Is Nothing) Then
                Me.getDocumentsOperationCompleted = AddressOf Me.OngetDocumentsOperationCompleted
            End If
            ' The two strings travel in the order in1, in2, matching the parameter order of the
            ' synchronous getDocuments.
            Me.InvokeAsync("getDocuments", New Object() {in1, in2}, Me.getDocumentsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getDocumentsAsync; it wraps the base-class result in the typed
        ''' args the getDocumentsCompleted event expects.
        ''' </summary>
        Private Sub OngetDocumentsOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the outcome of the call is discarded.
            If (Not (Me.getDocumentsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are forwarded unchanged, so a subscriber can
                ' match the event to the call that carried the same userState.
                RaiseEvent getDocumentsCompleted(Me, New getDocumentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.WebMethodAttribute(MessageName:="getDocuments1"),  _
         System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocuments(<System.Xml.Serialization.SoapElementAttribute("in1")> ByVal in1 As String, <System.Xml.Serialization.SoapElementAttribute("in2")> ByVal in2 As String, <System.Xml.Serialization.SoapElementAttribute("in3")> ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Although this overload is also named getDocuments, it goes out as the getDocuments1
            ' message named in its WebMethodAttribute. Passing "getDocuments" here would pick the
            ' two-argument operation's metadata instead.
            Dim results() As Object = Me.Invoke("getDocuments1", New Object() {in1, in2, in3})
            ' The result is taken from index 0 exactly as in the two-argument form.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetDocuments1(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The message name must match the three-argument overload, otherwise the argument
            ' array would not fit the operation BeginInvoke looks up.
            Return Me.BeginInvoke("getDocuments1", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetDocuments1(ByVal asyncResult As System.IAsyncResult) As String
            ' Call only with the IAsyncResult returned by BegingetDocuments1; it blocks until that
            ' request completes.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDocuments1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
            ' Convenience form with no userState, so the call cannot be cancelled individually.
            Me.getDocuments1Async(in1, in2, in3, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDocuments1Async(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            ' Callback for the getDocuments1 message, created on first use and then shared.
            If (Me.getDocuments1OperationCompleted Is Nothing) Then
                Me.getDocuments1OperationCompleted = AddressOf Me.OngetDocuments1OperationCompleted
            End If
            ' The three strings keep the in1, in2, in3 order of the synchronous overload.
            Me.InvokeAsync("getDocuments1", New Object() {in1, in2, in3}, Me.getDocuments1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getDocuments1Async; like the others, it only translates the
        ''' base-class args into the typed event args.
        ''' </summary>
        Private Sub OngetDocuments1OperationCompleted(ByVal arg As Object)
            ' The outcome is dropped when getDocuments1Completed has no handlers.
            If (Not (Me.getDocuments1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only the event args type and the event differ from the two-argument handler.
                RaiseEvent getDocuments1Completed(Me, New getDocuments1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getSearchDocuments(<System.Xml.Serialization.SoapElementAttribute("in1")> ByVal in1 As String, <System.Xml.Serialization.SoapElementAttribute("in2")> ByVal in2 As String, <System.Xml.Serialization.SoapElementAttribute("in3")> ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Three plain strings map to the getSearchDocuments message. The overloads below
            ' differ by whether in2 is an array and by how many arguments they take.
            Dim results() As Object = Me.Invoke("getSearchDocuments", New Object() {in1, in2, in3})
            ' Index 0 of the response array carries the result element's string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetSearchDocuments(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Non-blocking start of the all-string search; finish it with EndgetSearchDocuments.
            Return Me.BeginInvoke("getSearchDocuments", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetSearchDocuments(ByVal asyncResult As System.IAsyncResult) As String
            ' Rethrows any failure of the request and otherwise returns its string.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getSearchDocumentsAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
            ' Forwards with a Nothing userState; several such calls can be pending at once but
            ' none can be cancelled alone.
            Me.getSearchDocumentsAsync(in1, in2, in3, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getSearchDocumentsAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
            ' One-time creation of the getSearchDocuments callback.
            If (Me.getSearchDocumentsOperationCompleted Is Nothing) Then
                Me.getSearchDocumentsOperationCompleted = AddressOf Me.OngetSearchDocumentsOperationCompleted
            End If
            ' The message name must stay in step with the attribute-free overload, which uses its
            ' own method name as the message.
            Me.InvokeAsync("getSearchDocuments", New Object() {in1, in2, in3}, Me.getSearchDocumentsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getSearchDocumentsCompleted from the base-class completion data.
        ''' </summary>
        Private Sub OngetSearchDocumentsOperationCompleted(ByVal arg As Object)
            ' Nothing is raised, and the outcome is lost, when there are no subscribers.
            If (Not (Me.getSearchDocumentsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The args object takes ownership of the Results array as given.
                RaiseEvent getSearchDocumentsCompleted(Me, New getSearchDocumentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"), _
         System.Web.Services.WebMethodAttribute(MessageName:="getSearchDocuments1")> _
        Public Function getSearchDocuments(<System.Xml.Serialization.SoapElementAttribute("in1")> ByVal in1 As String, <System.Xml.Serialization.SoapElementAttribute("in2")> ByVal in2() As String, <System.Xml.Serialization.SoapElementAttribute("in3")> ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' in2 is a string array here, which is what separates this getSearchDocuments1 message
            ' from the all-string overload with the same argument count.
            Dim results() As Object = Me.Invoke("getSearchDocuments1", New Object() {in1, in2, in3})
            ' The return value is the string at index 0, as in the other search forms.
            Return CType(results(0), String)
        End Function

        '''<remarks/>
        Public Function BegingetSearchDocuments1(ByVal in1 As String, ByVal in2() As String, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' BeginInvoke needs the message name getSearchDocuments1 so the array-typed metadata
            ' is used to serialize in2.
            Return Me.BeginInvoke("getSearchDocuments1", New Object() {in1, in2, in3}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndgetSearchDocuments1(ByVal asyncResult As System.IAsyncResult) As String
            ' Blocks until the matching BegingetSearchDocuments1 request completes, then rethrows
            ' any failure from it or returns its string.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        '''<remarks/>
        Public Overloads Sub getSearchDocuments1Async(ByVal in1 As String, ByVal in2() As String, ByVal in3 As String)
            ' Forwards with no userState, so the call cannot be targeted by CancelAsync.
            Me.getSearchDocuments1Async(in1, in2, in3, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub getSearchDocuments1Async(ByVal in1 As String, ByVal in2() As String, ByVal in3 As String, ByVal userState As Object)
            ' One-time creation of the getSearchDocuments1 callback.
            If (Me.getSearchDocuments1OperationCompleted Is Nothing) Then
                Me.getSearchDocuments1OperationCompleted = AddressOf Me.OngetSearchDocuments1OperationCompleted
            End If
            ' The array is placed into the argument list as the same object the caller supplied.
            Me.InvokeAsync("getSearchDocuments1", New Object() {in1, in2, in3}, Me.getSearchDocuments1OperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion handler that raises getSearchDocuments1Completed.
        ''' </summary>
        Private Sub OngetSearchDocuments1OperationCompleted(ByVal arg As Object)
            ' No subscribers means the outcome is discarded.
            If (Not (Me.getSearchDocuments1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed through so the Result getter can refuse to read a
                ' failed call.
                RaiseEvent getSearchDocuments1Completed(Me, New getSearchDocuments1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.WebMethodAttribute(MessageName:="getSearchDocuments2"),  _
         System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getSearchDocuments(<System.Xml.Serialization.SoapElementAttribute("in1")> ByVal in1 As String, <System.Xml.Serialization.SoapElementAttribute("in2")> ByVal in2() As String, <System.Xml.Serialization.SoapElementAttribute("in3")> ByVal in3 As String, <System.Xml.Serialization.SoapElementAttribute("in4")> ByVal in4 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Four arguments, with in2 an array, select the getSearchDocuments2 message; the extra
            ' in4 is what sets it apart from getSearchDocuments1.
            Dim results() As Object = Me.Invoke("getSearchDocuments2", New Object() {in1, in2, in3, in4})
            ' As with every operation here, only element 0 of the response is used.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetSearchDocuments2(ByVal in1 As String, ByVal in2() As String, ByVal in3 As String, ByVal in4 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The argument array must list all four values in declaration order, or the message
            ' would not match the operation.
            Return Me.BeginInvoke("getSearchDocuments2", New Object() {in1, in2, in3, in4}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetSearchDocuments2(ByVal asyncResult As System.IAsyncResult) As String
            ' Returns the string from a finished getSearchDocuments2 call, or rethrows the failure
            ' that ended it.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getSearchDocuments2Async(ByVal in1 As String, ByVal in2() As String, ByVal in3 As String, ByVal in4 As String)
            ' Forwards with a Nothing userState.
            Me.getSearchDocuments2Async(in1, in2, in3, in4, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getSearchDocuments2Async(ByVal in1 As String, ByVal in2() As String, ByVal in3 As String, ByVal in4 As String, ByVal userState As Object)
            ' One-time creation of the getSearchDocuments2 callback.
            If (Me.getSearchDocuments2OperationCompleted Is Nothing) Then
                Me.getSearchDocuments2OperationCompleted = AddressOf Me.OngetSearchDocuments2OperationCompleted
            End If
            ' in4 is appended last, after the array and in3.
            Me.InvokeAsync("getSearchDocuments2", New Object() {in1, in2, in3, in4}, Me.getSearchDocuments2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler that raises getSearchDocuments2Completed.
        ''' </summary>
        Private Sub OngetSearchDocuments2OperationCompleted(ByVal arg As Object)
            ' The outcome is lost when no handler is attached.
            If (Not (Me.getSearchDocuments2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the base-class data in getSearchDocuments2CompletedEventArgs.
                RaiseEvent getSearchDocuments2Completed(Me, New getSearchDocuments2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document"),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getSearchDocuments3")>  _
        Public Function getSearchDocuments(<System.Xml.Serialization.SoapElementAttribute("in1")> ByVal in1 As String, <System.Xml.Serialization.SoapElementAttribute("in2")> ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Two strings select getSearchDocuments3. It has the same shape as the two-argument
            ' getDocuments but is a distinct operation.
            Dim results() As Object = Me.Invoke("getSearchDocuments3", New Object() {in1, in2})
            ' The string at index 0 is returned as is, Nothing included.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetSearchDocuments3(ByVal in1 As String, ByVal in2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Uses the getSearchDocuments3 metadata so the two-argument array matches the expected
            ' parameters.
            Return Me.BeginInvoke("getSearchDocuments3", New Object() {in1, in2}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetSearchDocuments3(ByVal asyncResult As System.IAsyncResult) As String
            ' Completes a BegingetSearchDocuments3 call, rethrowing any failure.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getSearchDocuments3Async(ByVal in1 As String, ByVal in2 As String)
            ' Forwards with a Nothing userState.
            Me.getSearchDocuments3Async(in1, in2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getSearchDocuments3Async(ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
            ' One-time creation of the getSearchDocuments3 callback.
            If (Me.getSearchDocuments3OperationCompleted Is Nothing) Then
                Me.getSearchDocuments3OperationCompleted = AddressOf Me.OngetSearchDocuments3OperationCompleted
            End If
            ' Only in1 and in2 are sent for this message.
            Me.InvokeAsync("getSearchDocuments3", New Object() {in1, in2}, Me.getSearchDocuments3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler that raises getSearchDocuments3Completed.
        ''' </summary>
        Private Sub OngetSearchDocuments3OperationCompleted(ByVal arg As Object)
            ' The outcome is dropped without subscribers.
            If (Not (Me.getSearchDocuments3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState is passed back so callers can tell concurrent search calls apart.
                RaiseEvent getSearchDocuments3Completed(Me, New getSearchDocuments3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Shadows hides the base method under the same signature and only forwards to it. The
            ' pending call whose userState matches is aborted, and its completed event then
            ' reports Cancelled.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute(Namespace:="java:java.util"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class Collection
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute(Namespace:="java:ixrolia.empire.document.webservice"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class DocumentCount
        
        ''' <summary>
        ''' Backing value for accessibleCount. It is stored without any range check and defaults to
        ''' 0 when the response leaves it out.
        ''' </summary>
        Private accessibleCountField As Integer
        
        ''' <summary>
        ''' Backing value for totalCount, likewise unchecked and 0 by default. No rule ties it to
        ''' accessibleCount.
        ''' </summary>
        Private totalCountField As Integer
        
        '''<remarks/>
        Public Property accessibleCount() As Integer
            Get
                ' Returns the stored count unchanged.
                Return Me.accessibleCountField
            End Get
            Set
                ' Any Integer is accepted, negatives included.
                Me.accessibleCountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property totalCount() As Integer
            Get
                ' Returns the stored total unchanged.
                Return Me.totalCountField
            End Get
            Set
                ' Any Integer is accepted, with no comparison against accessibleCount.
                Me.totalCountField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getDocumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw array from the completed call, kept as given, with the single return value at index
        ''' 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly builds these args. exception, cancelled and
        ''' userState go to AsyncCompletedEventArgs, which exposes them as Error, Cancelled and
        ''' UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws TargetInvocationException wrapping Error if the call failed, or
                ' InvalidOperationException if it was cancelled. The array is therefore never read
                ' for a failed call.
                Me.RaiseExceptionIfNecessary
                ' Casts index 0 to String; a Nothing element comes back as Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getDocument1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the completed call's results exactly as handed over, with no copy made.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array reference is stored directly; later changes to that array show through
            ' Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' This guard must stay before the index access, so that a failed or cancelled call
                ' throws here instead of reading results.
                Me.RaiseExceptionIfNecessary
                ' Only the first element is ever read, even if the array holds more.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getDocument2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for this operation, read only through Result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored without validation; a Nothing array is only detected when Result indexes it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Error and cancellation are checked first, so a failed call never returns a
                ' partial value.
                Me.RaiseExceptionIfNecessary
                ' Same String cast as the other text results.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getDocument3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array, index 0 holding the return value.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is stored by reference, as in the other args classes.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Turns a recorded failure or cancellation into an exception at read time.
                Me.RaiseExceptionIfNecessary
                ' Returns the string at index 0.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getAttachmentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array whose first element is expected to be a string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference for the Result getter.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' The guard runs on every read, so each access to Result throws again for a failed
                ' call.
                Me.RaiseExceptionIfNecessary
                ' A non-string element would make this cast throw InvalidCastException.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getAttachment1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array whose first element is expected to be a string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored as given for later reads through Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Raises the stored error or cancellation before anything is returned.
                Me.RaiseExceptionIfNecessary
                ' Returns the first element cast to String.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getImagePDFCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array whose first element is expected to be a byte array rather than text.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference; no bytes are copied here.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' Checks for failure or cancellation before the bytes are handed out.
                Me.RaiseExceptionIfNecessary
                ' The cast returns the same array object held in results, so a caller that
                ' modifies the bytes changes what every later read of Result sees.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getImagePDF1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array whose first element is expected to be a byte array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored by reference, as in getImagePDFCompletedEventArgs.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' Failure or cancellation is raised before the array is touched.
                Me.RaiseExceptionIfNecessary
                ' Returns the byte array itself, not a copy; Nothing stays Nothing.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class putDocumentsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array whose first element is expected to be a string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored as given for the Result getter.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws for a failed or cancelled call before any read.
                Me.RaiseExceptionIfNecessary
                ' Returns index 0 as a string.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class putDocuments1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array, first element a string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' The guard keeps the array from being indexed after a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' Returns the string at index 0.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class putDocuments2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array, first element a string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored unchanged.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws for a recorded error or cancellation.
                Me.RaiseExceptionIfNecessary
                ' Returns the string at index 0.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class putDocuments3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array, first element a string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored unchanged for later reads.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Raises a recorded failure before returning anything.
                Me.RaiseExceptionIfNecessary
                ' Returns the string at index 0.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class putDocuments4CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array, first element a string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws for a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' Returns the string at index 0.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class putDocuments21CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array, first element a string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored as passed in.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Guard against reading after failure or cancellation.
                Me.RaiseExceptionIfNecessary
                ' Returns the string at index 0.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class putDocuments22CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array, first element a string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored as passed in.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Raises the stored failure before the read.
                Me.RaiseExceptionIfNecessary
                ' Returns the string at index 0.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class cascadeFieldChangesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array whose first element is expected to hold an integer.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored by reference like the others.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Failure or cancellation throws here, so a failed call cannot pass for a count of
                ' zero.
                Me.RaiseExceptionIfNecessary
                ' CType turns a Nothing element into 0, so a missing value cannot be told apart
                ' from a real zero.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class convertDocumentTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array, first element a string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference for Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws for a failed or cancelled call before the read.
                Me.RaiseExceptionIfNecessary
                ' Returns the string at index 0; Nothing stays Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
