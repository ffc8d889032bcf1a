' Gives the program a SOAP client for a remote document service under the binding DocumentBinding.
' The class inherits SoapHttpClientProtocol, so the base class turns each call into XML, posts it
' over HTTP to Url and reads back the reply. The constructor is the only place that sets up the
' connection: it takes the endpoint and a username and password from AppOptions, so each instance
' uses whatever those options held when it was built. Private SendOrPostCallback fields and public
' Completed events carry the operation names, the naming the framework's event-based asynchronous
' pattern uses. Option Strict Off lets this file use late binding and implicit narrowing
' conversions without compile errors.
Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace BrateNo.RenvaNor
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="DocumentBinding", [Namespace]:="http://www.renvanornologies.com")>  _
    Partial Public Class EaIntegrationProxy
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' SendOrPostCallback is the delegate type that SynchronizationContext.Post accepts, so
        ''' this field is the slot for a completion callback for getDocument. Like every field here
        ''' it starts as Nothing until something assigns it. The text before OperationCompleted
        ''' matches the name of a Completed event, so rename both together or the pairing is lost.
        ''' </summary>
        Private getDocumentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The numbered suffixes mark separate variants that share the getDocument base name. Each
        ''' variant has its own callback field and its own Completed event, so the variants never
        ''' share completion state.
        ''' </summary>
        Private getDocument1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocument2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocument3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getAttachmentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getAttachment1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getImagePDFOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getImagePDF1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private putDocumentsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private putDocuments1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private putDocuments2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private putDocuments3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private putDocuments4OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' putDocuments21 and putDocuments22 are names distinct from putDocuments2 despite the
        ''' shared prefix. A plain text search for putDocuments2 also finds them, so check the full
        ''' name before editing.
        ''' </summary>
        Private putDocuments21OperationCompleted As System.Threading.SendOrPostCallback
        
        Private putDocuments22OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' cascadeFieldChanges and convertDocumentTypes have one field each with no numbered
        ''' variants. The getAuditHistory pair that follows goes back to the base-plus-1 scheme.
        ''' </summary>
        Private cascadeFieldChangesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private convertDocumentTypesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getAuditHistoryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getAuditHistory1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentAttachmentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentAttachment1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentAttachment2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentAttachment3OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' getDocumentAttachment has the largest family in this class, the base name plus suffixes
        ''' 1 through 5, which makes six fields. Each one pairs with an event of the same stem.
        ''' </summary>
        Private getDocumentAttachment4OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentAttachment5OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentOcrOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentOcr1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentPermissionsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentPermissions1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentsAttachmentsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentsAttachments1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentsByExternalIdOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentsByExternalId1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentsByIdsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentsByIds1OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' getDocumentsCreatedSince has three variants, the base name plus suffixes 1 and 2.
        ''' getDocumentsDeletedSince, just below, has only two.
        ''' </summary>
        Private getDocumentsCreatedSinceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentsCreatedSince1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentsCreatedSince2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentsDeletedSinceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentsDeletedSince1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentsReferencedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentsReferenced1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentsReferencingOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentsReferencing1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentsRelatedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentsRelated1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFullTextDocumentsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFullTextDocuments1OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' getMultipleImageTiff and getMultipleImagesPDF each come in four variants, suffixes none
        ''' through 3. Note the singular Image in the TIFF names and the plural Images in the PDF
        ''' names; any code matching these names must keep that difference.
        ''' </summary>
        Private getMultipleImageTiffOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getMultipleImageTiff1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getMultipleImageTiff2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getMultipleImageTiff3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getMultipleImagesPDFOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getMultipleImagesPDF1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getMultipleImagesPDF2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getMultipleImagesPDF3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getWorkflowPathOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getWorkflowPath1OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' initiateWorkflow, setConfidentialReasons and submitDocuments each have a single callback
        ''' field, unlike the numbered families around them.
        ''' </summary>
        Private initiateWorkflowOperationCompleted As System.Threading.SendOrPostCallback
        
        Private setConfidentialReasonsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private submitDocumentsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private removeDocumentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private removeDocument1OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' getDocumentCount has four variants, the base name plus suffixes 1 to 3.
        ''' </summary>
        Private getDocumentCountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentCount1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentCount2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDocumentCount3OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' getDocumentIds is the last operation with a callback field and has no numbered sibling.
        ''' </summary>
        Private getDocumentIdsOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            ' Visual Basic requires MyBase.New as the first statement of a constructor. It leaves
            ' the SoapHttpClientProtocol defaults in place, and the next two assignments then
            ' overwrite Url and Credentials.
            MyBase.New
            ' Url decides where the base class posts every request from this instance. It is read
            ' only once, here, so changing ea_service_url later affects only proxies created
            ' afterwards.
            Me.Url = AppOptions.GetOption("ea_service_url")
            ' NetworkCredential keeps the username and password strings read at this moment. The
            ' base protocol supplies them when the server asks for HTTP authentication. Like Url,
            ' they do not follow later changes to the options.
            Me.Credentials = New System.Net.NetworkCredential(AppOptions.GetOption("ea_service_username"), AppOptions.GetOption("ea_service_password"))
        End Sub
        
        '''<remarks/>
        Public Event getDocumentCompleted As getDocumentCompletedEventHandler
        
        '''<remarks/>
        Public Event getDocument1Completed As getDocument1CompletedEventHandler
        
        '''<remarks/>
        Public Event getDocument2Completed As getDocument2CompletedEventHandler
        
        '''<remarks/>
        Public Event getDocument3Completed As getDocument3CompletedEventHandler
        
        '''<remarks/>
        Public Event getAttachmentCompleted As getAttachmentCompletedEventHandler
        
        '''<remarks/>
        Public Event getAttachment1Completed As getAttachment1CompletedEventHandler
        
        '''<remarks/>
        Public Event getImagePDFCompleted As getImagePDFCompletedEventHandler
        
        '''<remarks/>
        Public Event getImagePDF1Completed As getImagePDF1CompletedEventHandler
        
        '''<remarks/>
        Public Event putDocumentsCompleted As putDocumentsCompletedEventHandler
        
        '''<remarks/>
        Public Event putDocuments1Completed As putDocuments1CompletedEventHandler
        
        '''<remarks/>
        Public Event putDocuments2Completed As putDocuments2CompletedEventHandler
        
        '''<remarks/>
        Public Event putDocuments3Completed As putDocuments3CompletedEventHandler
        
        '''<remarks/>
        Public Event putDocuments4Completed As putDocuments4CompletedEventHandler
        
        '''<remarks/>
        Public Event putDocuments21Completed As putDocuments21CompletedEventHandler
        
        '''<remarks/>
        Public Event putDocuments22Completed As putDocuments22CompletedEventHandler
        
        '''<remarks/>
        Public Event cascadeFieldChangesCompleted As cascadeFieldChangesCompletedEventHandler
        
        '''<remarks/>
        Public Event convertDocumentTypesCompleted As convertDocumentTypesCompletedEventHandler
        
        '''<remarks/>
        Public Event getAuditHistoryCompleted As getAuditHistoryCompletedEventHandler
        
        '''<remarks/>
        Public Event getAuditHistory1Completed As getAuditHistory1CompletedEventHandler
        
        '''<remarks/>
        Public Event getDocumentAttachmentCompleted As getDocumentAttachmentCompletedEventHandler
        
        '''<remarks/>
        Public Event getDocumentAttachment1Completed As getDocumentAttachment1CompletedEventHandler
        
        '''<remarks/>
        Public Event getDocumentAttachment2Completed As getDocumentAttachment2CompletedEventHandler
        
        '''<remarks/>
        Public Event getDocumentAttachment3Completed As getDocumentAttachment3CompletedEventHandler
        
        '''<remarks/>
        Public Event getDocumentAttachment4Completed As getDocumentAttachment4CompletedEventHandler
        
        '''<remarks/>
        Public Event getDocumentAttachment5Completed As getDocumentAttachment5CompletedEventHandler
        
        '''<remarks/>
        Public Event getDocumentOcrCompleted As getDocumentOcrCompletedEventHandler
        
        '''<remarks/>
        Public Event getDocumentOcr1Completed As getDocumentOcr1CompletedEventHandler
        
        '''<remarks/>
        Public Event getDocumentPermissionsCompleted As getDocumentPermissionsCompletedEventHandler
        
    End Class
    
End Namespace
