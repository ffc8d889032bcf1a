' Defines a SOAP client proxy for a document notification service, plus typed completion argument
' classes for asynchronous calls. The DocumentNotificationService class sends a four-string
' putDocument request synchronously, through the Begin/End pattern, or through the event-based
' pattern. For the event-based pattern, the completed call flows through
' OnputDocumentOperationCompleted, which wraps the raw results in putDocumentCompletedEventArgs
' and raises putDocumentCompleted. Every *CompletedEventArgs class has the same shape: it keeps
' the raw result array and exposes element 0, cast to the declared type, only after checking for
' errors or cancellation.
Imports Microsoft.VisualBasic
Imports System

Namespace BrateNo.RenvaNor

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class submitDocumentsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Raw return values of the SOAP call; only element 0 is ever read, through Result.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Error, cancel flag and user state go to the base class, which uses them to decide whether
    ''' Result may be read; the results array is stored by reference.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            ' Throws instead of returning when the call failed or was cancelled: a
            ' TargetInvocationException wrapping Error, or an InvalidOperationException when
            ' Cancelled is set. This check must run before results is touched, because a failed
            ' call may carry no usable results.
            Me.RaiseExceptionIfNecessary
            ' The first returned value is the single return value; a value that is not a String
            ' fails with InvalidCastException.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class removeDocumentCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Same layout as the other completion classes: the raw SOAP results array, of which Result
    ''' reads element 0.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            ' Without this guard, a cancelled or failed call could reach the index below and fail
            ' with a less meaningful exception.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
Public Class removeDocument1CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the returned values unchanged until Result is read.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            ' Rethrows the stored error, or reports cancellation, before any result is exposed.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class getDocumentCountCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Result array; element 0 is expected to hold a whole array of DocumentCount values, not a
    ''' single one.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As DocumentCount()
        Get
            ' Error and cancellation are checked first, so a handler must inspect Error or
            ' Cancelled before reading Result to avoid an exception.
            Me.RaiseExceptionIfNecessary
            ' Casts element 0 to a DocumentCount array; an element of any other runtime type
            ' throws InvalidCastException.
            Return CType(Me.results(0),DocumentCount())
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class getDocumentCount1CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Raw return values; unlike getDocumentCountCompletedEventArgs, element 0 here is read as a
    ''' single DocumentCount.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As DocumentCount
        Get
            ' Surfaces the call's failure or cancellation as an exception at the point Result is
            ' read.
            Me.RaiseExceptionIfNecessary
            ' A single DocumentCount cast; if the service returned an array here, the cast fails.
            Return CType(Me.results(0),DocumentCount)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
Public Class getDocumentCount2CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 is read as an array of DocumentCount.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As DocumentCount()
        Get
            ' Guard that keeps Result from exposing data from a failed or cancelled call.
            Me.RaiseExceptionIfNecessary
            ' Array cast of the first returned value.
            Return CType(Me.results(0),DocumentCount())
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
Public Class getDocumentCount3CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 is read as one DocumentCount.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As DocumentCount
        Get
            ' Same error and cancellation guard as the other completion classes.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),DocumentCount)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
Public Class getDocumentIdsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Raw return values; Result reads element 0 as a String.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            ' Throws if the call failed or was cancelled.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class getDocumentIds1CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Stored result array, read only through Result.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            ' Read-time guard against failed or cancelled calls.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
Public Class getDocumentsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Raw return values; element 0 is the String result.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            ' Failure or cancellation is reported here, not when the event is raised.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
Public Class getDocuments1CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Stored result array.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            ' Throws before the cast if the call did not complete normally.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
Public Class getSearchDocumentsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Raw return values; element 0 is expected to be a String.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            ' Error and cancellation guard.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
Public Class getSearchDocuments1CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Stored result array.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            ' Throws for a failed or cancelled call.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class getSearchDocuments2CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Stored result array.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            ' Read-time guard against failed or cancelled calls.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
Public Class getSearchDocuments3CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Stored result array; Result reads only element 0.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            ' Same guard as the other completion classes.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="DocumentNotificationServiceBinding", [Namespace]:="http://www.renrero.com"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class DocumentNotificationService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Completion delegate handed to InvokeAsync; it is created once on first use and reused for
    ''' later calls.
    ''' </summary>
    Private putDocumentOperationCompleted As System.Threading.SendOrPostCallback
    
    '''<remarks/>
    Public Sub New()
        ' The base SOAP client constructor runs first, so Url is set on a fully initialised
        ' client.
        MyBase.New
        ' The endpoint comes from the application option "ea_service_url" rather than a fixed
        ' address, so it can be changed without rebuilding; it must hold a usable URL before any
        ' call is made.
        Me.Url = AppOptions.GetOption("ea_service_url")
    End Sub
    
    '''<remarks/>
    Public Event putDocumentCompleted As putDocumentCompletedEventHandler
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:DocumentNotificationService", ResponseNamespace:="urn:DocumentNotificationService")>  _
    Public Function putDocument(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
        ' Synchronous RPC call: the operation name must match the service's putDocument, and
        ' in1..in4 are sent in this order, so reordering the array changes which value the service
        ' receives for each parameter. SOAP faults and transport errors propagate as exceptions.
        Dim results() As Object = Me.Invoke("putDocument", New Object() {in1, in2, in3, in4})
        ' The response's single "result" element arrives as element 0.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginputDocument(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same request without blocking; the returned IAsyncResult must be passed to
        ' EndputDocument to obtain the result or any error.
        Return Me.BeginInvoke("putDocument", New Object() {in1, in2, in3, in4}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndputDocument(ByVal asyncResult As System.IAsyncResult) As String
        ' Blocks until the call finishes if it has not already, and rethrows any error from the
        ' call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same extraction as the synchronous path: element 0 is the String result.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub putDocumentAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String)
        ' Convenience overload that passes no user state; the call cannot then be told apart from
        ' others by state in the completion handler or in CancelAsync.
        Me.putDocumentAsync(in1, in2, in3, in4, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub putDocumentAsync(ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal userState As Object)
        ' Lazy creation keeps one delegate instance for every async call on this client.
        If (Me.putDocumentOperationCompleted Is Nothing) Then
            Me.putDocumentOperationCompleted = AddressOf Me.OnputDocumentOperationCompleted
        End If
        ' Queues the request; on completion the base class invokes the delegate, passing
        ' InvokeCompletedEventArgs, through the synchronization context captured when the call
        ' started, so in a UI context the event runs on the UI thread.
        Me.InvokeAsync("putDocument", New Object() {in1, in2, in3, in4}, Me.putDocumentOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Bridge between the base class's generic completion callback and the typed
    ''' putDocumentCompleted event.
    ''' </summary>
    Private Sub OnputDocumentOperationCompleted(ByVal arg As Object)
        ' Tests the event's hidden backing field so that no argument object is built when no
        ' handler is attached; the completion is then silently dropped.
        If (Not (Me.putDocumentCompletedEvent) Is Nothing) Then
            ' The base class always passes InvokeCompletedEventArgs to this callback, so the cast
            ' holds for calls started by putDocumentAsync.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied into the typed arguments; a
            ' handler gets the String through Result, which throws when Error or Cancelled is set.
            RaiseEvent putDocumentCompleted(Me, New putDocumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        ' Forwards to the base class, which cancels the pending async call started with this same
        ' userState; its completion then reports Cancelled, and reading Result throws.
        MyBase.CancelAsync(userState)
    End Sub
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
Public Class putDocumentCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Raw return values of putDocument; element 0 holds the String result.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Built only by OnputDocumentOperationCompleted from the completed invocation's values.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            ' Rethrows the call's error, or signals cancellation, before the result is exposed.
            Me.RaiseExceptionIfNecessary
            ' The String returned by the service for this putDocument call.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

End Namespace
