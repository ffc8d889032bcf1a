' Wraps a remote SOAP web service as a client class whose endpoint URL is read from the
' application options when an instance is built. Each remote operation is offered in three ways: a
' blocking call that returns the first entry of the response array, a Begin/End pair built on
' IAsyncResult, and an event-based Async call. For the event-based form, control goes from the
' XxxAsync method into the base class InvokeAsync, then into a private OnXxxOperationCompleted
' handler, and finally out through a typed Completed event. The small event-argument classes at
' the end hold the raw result array, the error, the cancel flag and the caller's state, and unpack
' the typed value only when Result is read.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BrateNo.RenvaNor
    
    ''' <summary>
    ''' The binding name links the SOAP methods below to one service binding. DebuggerStepThrough
    ''' makes the debugger step over these members. DesignerCategory "code" makes the designer open
    ''' the class as plain code instead of as a component surface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="IncomingTransferWebServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class OrionServiceProxy
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' This is the completion delegate for the event-based Save call. It is created on the
        ''' first SaveAsync and reused after that, so each proxy instance allocates it at most once.
        ''' The four fields below follow the same pattern.
        ''' </summary>
        Private SaveOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveDocumentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestConfigurationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSavedDocumentsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UploadDocumentsToDocMgmtOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The base constructor sets up the HTTP and SOAP defaults before Url is assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The URL is read only once, here. If the option changes later, proxies that already
            ' exist are unaffected unless their Url property is set again directly.
            Me.Url = AppOptions.GetOption("orion_service_url")
        End Sub
        
        ''' <summary>
        ''' Raised by OnSaveOperationCompleted. The base class posts that handler through the
        ''' synchronization context that was current when SaveAsync was called, so subscribers run
        ''' on that context.
        ''' </summary>
        Public Event SaveCompleted As SaveCompletedEventHandler
        
        Public Event SaveDocumentCompleted As SaveDocumentCompletedEventHandler
        
        Public Event TestConfigurationCompleted As TestConfigurationCompletedEventHandler
        
        Public Event GetSavedDocumentsCompleted As GetSavedDocumentsCompletedEventHandler
        
        Public Event UploadDocumentsToDocMgmtCompleted As UploadDocumentsToDocMgmtCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal wrapped style sends the arguments as child elements of a wrapper
        ''' element named after the operation. The parameter names become element names on the wire,
        ''' so renaming a parameter changes the message the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Save", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Save(ByVal sSiteID As String, ByVal iUserID As Integer, ByVal sXMLString As String) As Boolean
            ' Invoke finds this method by its name through its SOAP attribute, so the string must
            ' match the method name. The argument array must be in parameter order. A SOAP fault
            ' is thrown as an exception here, and no value is returned.
            Dim results() As Object = Me.Invoke("Save", New Object() {sSiteID, iUserID, sXMLString})
            ' Entry 0 holds the return value. Because this operation has no out parameters, no
            ' other entries follow. CType turns a Nothing entry into False.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the same request without blocking. The IAsyncResult it returns must later be
        ''' passed to EndSave to get the result.
        ''' </summary>
        Public Function BeginSave(ByVal sSiteID As String, ByVal iUserID As Integer, ByVal sXMLString As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Save", New Object() {sSiteID, iUserID, sXMLString}, callback, asyncState)
        End Function
        
        Public Function EndSave(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' EndInvoke waits if the call is still running. It rethrows any error from the request
            ' instead of returning it.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state, so this call cannot be told apart from other stateless
        ''' calls when cancelling.
        ''' </summary>
        Public Overloads Sub SaveAsync(ByVal sSiteID As String, ByVal iUserID As Integer, ByVal sXMLString As String)
            Me.SaveAsync(sSiteID, iUserID, sXMLString, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState identifies this outstanding call to the base class and to CancelAsync. The
        ''' base class rejects a second call that is still outstanding with the same non-Nothing
        ''' state.
        ''' </summary>
        Public Overloads Sub SaveAsync(ByVal sSiteID As String, ByVal iUserID As Integer, ByVal sXMLString As String, ByVal userState As Object)
            ' Creates the delegate lazily so repeated calls do not allocate a new one each time.
            If (Me.SaveOperationCompleted Is Nothing) Then
                Me.SaveOperationCompleted = AddressOf Me.OnSaveOperationCompleted
            End If
            Me.InvokeAsync("Save", New Object() {sSiteID, iUserID, sXMLString}, Me.SaveOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class calls this with an InvokeCompletedEventArgs, which is why the cast on the
        ''' next lines holds.
        ''' </summary>
        Private Sub OnSaveOperationCompleted(ByVal arg As Object)
            ' SaveCompletedEvent is the hidden backing field Visual Basic creates for the
            ' SaveCompleted event. When nobody has subscribed it is Nothing, and the result is
            ' dropped without building event args.
            If (Not (Me.SaveCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array is passed on even after a failure. Reading Result on the
                ' event args then rethrows the error instead of returning a value.
                RaiseEvent SaveCompleted(Me, New SaveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveDocument", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveDocument(ByVal sInternalID As String) As Boolean
            ' Sends only the internal ID as its single argument. The Boolean reply is unpacked
            ' from entry 0, as in Save.
            Dim results() As Object = Me.Invoke("SaveDocument", New Object() {sInternalID})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginSaveDocument(ByVal sInternalID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The IAsyncResult from this call must go to EndSaveDocument, not to another End
            ' method.
            Return Me.BeginInvoke("SaveDocument", New Object() {sInternalID}, callback, asyncState)
        End Function
        
        Public Function EndSaveDocument(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SaveDocumentAsync(ByVal sInternalID As String)
            Me.SaveDocumentAsync(sInternalID, Nothing)
        End Sub
        
        Public Overloads Sub SaveDocumentAsync(ByVal sInternalID As String, ByVal userState As Object)
            ' Same lazy creation of the delegate as SaveAsync, using this operation's own field.
            If (Me.SaveDocumentOperationCompleted Is Nothing) Then
                Me.SaveDocumentOperationCompleted = AddressOf Me.OnSaveDocumentOperationCompleted
            End If
            Me.InvokeAsync("SaveDocument", New Object() {sInternalID}, Me.SaveDocumentOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveDocumentOperationCompleted(ByVal arg As Object)
            ' Checks the backing field of SaveDocumentCompleted so the args are only built when a
            ' handler exists.
            If (Not (Me.SaveDocumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveDocumentCompleted(Me, New SaveDocumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/TestConfiguration", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestConfiguration() As String
            ' New Object(-1) {} is an empty array, since an upper bound of -1 means zero elements.
            ' The operation takes no arguments, but Invoke still expects an array.
            Dim results() As Object = Me.Invoke("TestConfiguration", New Object(-1) {})
            ' The reply is a string. A Nothing entry stays Nothing here instead of becoming an
            ' empty string.
            Return CType(results(0),String)
        End Function
        
        Public Function BeginTestConfiguration(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Uses the same empty argument array as the blocking form.
            Return Me.BeginInvoke("TestConfiguration", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndTestConfiguration(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub TestConfigurationAsync()
            Me.TestConfigurationAsync(Nothing)
        End Sub
        
        Public Overloads Sub TestConfigurationAsync(ByVal userState As Object)
            If (Me.TestConfigurationOperationCompleted Is Nothing) Then
                ' Lazily binds the completion handler for TestConfiguration.
                Me.TestConfigurationOperationCompleted = AddressOf Me.OnTestConfigurationOperationCompleted
            End If
            Me.InvokeAsync("TestConfiguration", New Object(-1) {}, Me.TestConfigurationOperationCompleted, userState)
        End Sub
        
        Private Sub OnTestConfigurationOperationCompleted(ByVal arg As Object)
            ' Skips building the event args when TestConfigurationCompleted has no subscribers.
            If (Not (Me.TestConfigurationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TestConfigurationCompleted(Me, New TestConfigurationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return type is XmlElement, so the service's reply is handed back as raw XML rather
        ''' than mapped to a typed object. Callers must read the element themselves.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetSavedDocuments", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSavedDocuments(ByVal sSiteID As String, ByVal sInternalID As String) As System.Xml.XmlElement
            Dim results() As Object = Me.Invoke("GetSavedDocuments", New Object() {sSiteID, sInternalID})
            ' The cast expects the deserializer to have produced an XmlElement. Any other type
            ' would throw InvalidCastException here.
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        Public Function BeginGetSavedDocuments(ByVal sSiteID As String, ByVal sInternalID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Arguments go in the order site ID, then internal ID, matching the blocking call.
            Return Me.BeginInvoke("GetSavedDocuments", New Object() {sSiteID, sInternalID}, callback, asyncState)
        End Function
        
        Public Function EndGetSavedDocuments(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlElement
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        Public Overloads Sub GetSavedDocumentsAsync(ByVal sSiteID As String, ByVal sInternalID As String)
            Me.GetSavedDocumentsAsync(sSiteID, sInternalID, Nothing)
        End Sub
        
        Public Overloads Sub GetSavedDocumentsAsync(ByVal sSiteID As String, ByVal sInternalID As String, ByVal userState As Object)
            If (Me.GetSavedDocumentsOperationCompleted Is Nothing) Then
                ' Lazily binds the completion handler for GetSavedDocuments.
                Me.GetSavedDocumentsOperationCompleted = AddressOf Me.OnGetSavedDocumentsOperationCompleted
            End If
            Me.InvokeAsync("GetSavedDocuments", New Object() {sSiteID, sInternalID}, Me.GetSavedDocumentsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSavedDocumentsOperationCompleted(ByVal arg As Object)
            ' Skips building the event args when GetSavedDocumentsCompleted has no subscribers.
            If (Not (Me.GetSavedDocumentsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSavedDocumentsCompleted(Me, New GetSavedDocumentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UploadDocumentsToDocMgmt", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadDocumentsToDocMgmt(ByVal sSiteID As String, ByVal nUserID As Integer, ByVal sInternalID As String, ByVal sDocumentInfo As String) As Boolean
            ' The four arguments are sent in the order site, user, internal ID, then document info
            ' text. This order must match the parameter list, because the serializer maps them by
            ' position.
            Dim results() As Object = Me.Invoke("UploadDocumentsToDocMgmt", New Object() {sSiteID, nUserID, sInternalID, sDocumentInfo})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginUploadDocumentsToDocMgmt(ByVal sSiteID As String, ByVal nUserID As Integer, ByVal sInternalID As String, ByVal sDocumentInfo As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Uses the same four-argument order as the blocking call.
            Return Me.BeginInvoke("UploadDocumentsToDocMgmt", New Object() {sSiteID, nUserID, sInternalID, sDocumentInfo}, callback, asyncState)
        End Function
        
        Public Function EndUploadDocumentsToDocMgmt(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The Boolean reply is unpacked from entry 0. A Nothing entry becomes False.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub UploadDocumentsToDocMgmtAsync(ByVal sSiteID As String, ByVal nUserID As Integer, ByVal sInternalID As String, ByVal sDocumentInfo As String)
            Me.UploadDocumentsToDocMgmtAsync(sSiteID, nUserID, sInternalID, sDocumentInfo, Nothing)
        End Sub
        
        Public Overloads Sub UploadDocumentsToDocMgmtAsync(ByVal sSiteID As String, ByVal nUserID As Integer, ByVal sInternalID As String, ByVal sDocumentInfo As String, ByVal userState As Object)
            ' Lazily binds the completion handler for UploadDocumentsToDocMgmt.
            If (Me.UploadDocumentsToDocMgmtOperationCompleted Is Nothing) Then
                Me.UploadDocumentsToDocMgmtOperationCompleted = AddressOf Me.OnUploadDocumentsToDocMgmtOperationCompleted
            End If
            Me.InvokeAsync("UploadDocumentsToDocMgmt", New Object() {sSiteID, nUserID, sInternalID, sDocumentInfo}, Me.UploadDocumentsToDocMgmtOperationCompleted, userState)
        End Sub
        
        Private Sub OnUploadDocumentsToDocMgmtOperationCompleted(ByVal arg As Object)
            ' Skips building the event args when UploadDocumentsToDocMgmtCompleted has no
            ' subscribers.
            If (Not (Me.UploadDocumentsToDocMgmtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UploadDocumentsToDocMgmtCompleted(Me, New UploadDocumentsToDocMgmtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base method and only forwards to it. The base class finds the outstanding
        ''' Async call by the userState that was passed when the call started.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    ''' <summary>
    ''' Event data for SaveCompleted. It inherits the error, cancel flag and user state from
    ''' AsyncCompletedEventArgs and adds a typed Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the array from InvokeCompletedEventArgs.Results as received. Entry 0 is the
        ''' operation's return value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can create these args. The completion handler in
        ''' the proxy is the one place that does.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' This throws a TargetInvocationException wrapping Error if the call failed, or an
                ' InvalidOperationException if it was cancelled. This keeps entry 0 from being
                ' read when there may be no valid result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for SaveDocumentCompleted. It unpacks a Boolean reply on demand, like
    ''' SaveCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveDocumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Guards the read of entry 0 in the same way, throwing on error or cancellation.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for TestConfigurationCompleted. Result is typed as String, matching the blocking
    ''' TestConfiguration call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TestConfigurationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws on a failed or cancelled call before the string is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for GetSavedDocumentsCompleted. Result returns the reply as a raw XmlElement.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSavedDocumentsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                ' Throws on a failed or cancelled call, so a fault never shows up as a Nothing
                ' element.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for UploadDocumentsToDocMgmtCompleted. Result returns the Boolean reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UploadDocumentsToDocMgmtCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws on a failed or cancelled call before entry 0 is converted.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
End Namespace
