' Extends a SOAP HTTP client proxy with completion events for many document-service operations and
' with the getDocument call in three calling styles. getDocument blocks on Invoke,
' BegingetDocument and EndgetDocument split the same request around an IAsyncResult, and
' getDocumentAsync starts it with InvokeAsync and reports back through
' OngetDocumentOperationCompleted, which raises getDocumentCompleted. Every style sends the same
' three arguments in the same order under the operation name "getDocument" and reads the string
' from the first slot of the returned object array. The completion delegate used by the
' event-based style is a field, created on the first async call and reused afterwards.
Namespace BrateNo.RenvaNor
    
    Partial Public Class EaIntegrationProxy
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion events for the proxy's event-based asynchronous operations; names with a
        ''' trailing digit are distinct events with their own handler types, so subscribing to one
        ''' does not catch completions of another.
        ''' </summary>
        Public Event getDocumentPermissions1Completed As getDocumentPermissions1CompletedEventHandler
        
        Public Event getDocumentsAttachmentsCompleted As getDocumentsAttachmentsCompletedEventHandler
        
        Public Event getDocumentsAttachments1Completed As getDocumentsAttachments1CompletedEventHandler
        
        Public Event getDocumentsByExternalIdCompleted As getDocumentsByExternalIdCompletedEventHandler
        
        Public Event getDocumentsByExternalId1Completed As getDocumentsByExternalId1CompletedEventHandler
        
        Public Event getDocumentsByIdsCompleted As getDocumentsByIdsCompletedEventHandler
        
        Public Event getDocumentsByIds1Completed As getDocumentsByIds1CompletedEventHandler
        
        Public Event getDocumentsCreatedSinceCompleted As getDocumentsCreatedSinceCompletedEventHandler
        
        Public Event getDocumentsCreatedSince1Completed As getDocumentsCreatedSince1CompletedEventHandler
        
        Public Event getDocumentsCreatedSince2Completed As getDocumentsCreatedSince2CompletedEventHandler
        
        Public Event getDocumentsDeletedSinceCompleted As getDocumentsDeletedSinceCompletedEventHandler
        
        Public Event getDocumentsDeletedSince1Completed As getDocumentsDeletedSince1CompletedEventHandler
        
        Public Event getDocumentsReferencedCompleted As getDocumentsReferencedCompletedEventHandler
        
        Public Event getDocumentsReferenced1Completed As getDocumentsReferenced1CompletedEventHandler
        
        Public Event getDocumentsReferencingCompleted As getDocumentsReferencingCompletedEventHandler
        
        Public Event getDocumentsReferencing1Completed As getDocumentsReferencing1CompletedEventHandler
        
        Public Event getDocumentsRelatedCompleted As getDocumentsRelatedCompletedEventHandler
        
        Public Event getDocumentsRelated1Completed As getDocumentsRelated1CompletedEventHandler
        
        Public Event getFullTextDocumentsCompleted As getFullTextDocumentsCompletedEventHandler
        
        Public Event getFullTextDocuments1Completed As getFullTextDocuments1CompletedEventHandler
        
        Public Event getMultipleImageTiffCompleted As getMultipleImageTiffCompletedEventHandler
        
        Public Event getMultipleImageTiff1Completed As getMultipleImageTiff1CompletedEventHandler
        
        Public Event getMultipleImageTiff2Completed As getMultipleImageTiff2CompletedEventHandler
        
        Public Event getMultipleImageTiff3Completed As getMultipleImageTiff3CompletedEventHandler
        
        Public Event getMultipleImagesPDFCompleted As getMultipleImagesPDFCompletedEventHandler
        
        Public Event getMultipleImagesPDF1Completed As getMultipleImagesPDF1CompletedEventHandler
        
        Public Event getMultipleImagesPDF2Completed As getMultipleImagesPDF2CompletedEventHandler
        
        Public Event getMultipleImagesPDF3Completed As getMultipleImagesPDF3CompletedEventHandler
        
        Public Event getWorkflowPathCompleted As getWorkflowPathCompletedEventHandler
        
        Public Event getWorkflowPath1Completed As getWorkflowPath1CompletedEventHandler
        
        Public Event initiateWorkflowCompleted As initiateWorkflowCompletedEventHandler
        
        Public Event setConfidentialReasonsCompleted As setConfidentialReasonsCompletedEventHandler
        
        Public Event submitDocumentsCompleted As submitDocumentsCompletedEventHandler
        
        Public Event removeDocumentCompleted As removeDocumentCompletedEventHandler
        
        Public Event removeDocument1Completed As removeDocument1CompletedEventHandler
        
        Public Event getDocumentCountCompleted As getDocumentCountCompletedEventHandler
        
        Public Event getDocumentCount1Completed As getDocumentCount1CompletedEventHandler
        
        Public Event getDocumentCount2Completed As getDocumentCount2CompletedEventHandler
        
        Public Event getDocumentCount3Completed As getDocumentCount3CompletedEventHandler
        
        Public Event getDocumentIdsCompleted As getDocumentIdsCompletedEventHandler
        
        ''' <summary>
        ''' Marks the call as RPC-style SOAP with request and response both in the urn:Document
        ''' namespace, and serializes the return value as an element named result; changing these
        ''' stops the messages from matching the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="urn:Document", ResponseNamespace:="urn:Document")>  _
        Public Function getDocument(ByVal in1 As String, ByVal in2 As Boolean, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> String
            ' Invoke serializes in1, in2 and in3 by position, so their order must stay as the
            ' service expects; it blocks until the response arrives and throws if the request
            ' fails or the service returns a fault.
            Dim results() As Object = Me.Invoke("getDocument", New Object() {in1, in2, in3})
            ' The first array slot holds the operation's return value.
            Return CType(results(0),String)
        End Function
        
        Public Function BegingetDocument(ByVal in1 As String, ByVal in2 As Boolean, ByVal in3 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Returns at once; callback and asyncState are handed back to the caller on
            ' completion, and the string is collected by passing the returned IAsyncResult to
            ' EndgetDocument.
            Return Me.BeginInvoke("getDocument", New Object() {in1, in2, in3}, callback, asyncState)
        End Function
        
        Public Function EndgetDocument(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke waits if the request is still running and rethrows any error the request
            ' hit.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getDocumentAsync(ByVal in1 As String, ByVal in2 As Boolean, ByVal in3 As String)
            ' Passes Nothing as userState, so the completion arguments carry no caller state to
            ' tell concurrent calls apart.
            Me.getDocumentAsync(in1, in2, in3, Nothing)
        End Sub
        
        Public Overloads Sub getDocumentAsync(ByVal in1 As String, ByVal in2 As Boolean, ByVal in3 As String, ByVal userState As Object)
            ' Builds the callback delegate once and keeps it in the field, so later calls reuse
            ' the same instance.
            If (Me.getDocumentOperationCompleted Is Nothing) Then
                Me.getDocumentOperationCompleted = AddressOf Me.OngetDocumentOperationCompleted
            End If
            ' The completion callback is posted through the synchronization context captured when
            ' the call starts, so in a UI application the handler runs on the calling thread.
            Me.InvokeAsync("getDocument", New Object() {in1, in2, in3}, Me.getDocumentOperationCompleted, userState)
        End Sub
        
        Private Sub OngetDocumentOperationCompleted(ByVal arg As Object)
            ' Does nothing when no handler is attached, because the event's backing delegate is
            ' Nothing then.
            If (Not (Me.getDocumentCompletedEvent) Is Nothing) Then
                ' The argument is the completion record InvokeAsync hands to its callback, so the
                ' cast holds.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies results, error, cancellation flag and user state into typed arguments; a
                ' handler should check Error and Cancelled before reading the result.
                RaiseEvent getDocumentCompleted(Me, New getDocumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
