Namespace BrateNo.RenvaNor

    ''' <summary>
    ''' Each delegate fixes the handler signature for one web call's completion. The sender is typed
    ''' only as Object, and e has a completion type of its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentCompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentCompletedEventArgs)

    ''' <summary>
    ''' The plain getDocumentCount and getDocumentCount1 to 3 are four unrelated types. A digit
    ''' suffix only keeps a name unique, so renaming or merging one breaks every reference to it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentCount1CompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentCount1CompletedEventArgs)

    ''' <summary>
    ''' A handler binds here only if its e parameter can receive a
    ''' getDocumentCount2CompletedEventArgs. Visual Basic's relaxed delegate conversion also lets a
    ''' Sub with no parameters at all bind to any of these delegates.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentCount2CompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentCount2CompletedEventArgs)

    ''' <summary>
    ''' Numbered variants are listed before the plain name. getDocumentCount3 is followed by
    ''' getDocumentCount because, after the shared prefix, a digit sorts before the letter C.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentCount3CompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentCount3CompletedEventArgs)

    ''' <summary>
    ''' The unsuffixed getDocumentCount is as separate as the numbered ones. Code that reacts to all
    ''' four needs either four typed handlers or one parameterless Sub bound to each delegate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentCountCompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentCountCompletedEventArgs)

    ''' <summary>
    ''' getDocumentIds and getDocumentIds1 are distinct from getDocumentsByIds and
    ''' getDocumentsByIds1 further down. The names differ by an s and a By, and a handler typed for
    ''' one family won't attach to the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentIds1CompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentIds1CompletedEventArgs)

    ''' <summary>
    ''' sender arrives as Object. A handler that needs the raising object must cast it; DirectCast
    ''' throws at run time if another type raised the call, while TryCast yields Nothing instead.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentIdsCompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentIdsCompletedEventArgs)

    ''' <summary>
    ''' Delegates are multicast. With two handlers attached, both run in the order they were added,
    ''' and an exception thrown by the first stops the second from running.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentOcr1CompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentOcr1CompletedEventArgs)

    ''' <summary>
    ''' e is passed ByVal, so a handler that assigns a new object to e changes only its own
    ''' reference. Later handlers in the same invocation still receive the original argument object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentOcrCompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentOcrCompletedEventArgs)

    ''' <summary>
    ''' A Delegate Sub returns nothing to whoever invokes it. Anything a handler works out has to be
    ''' stored somewhere else, because data reaches the handler only through sender and e.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentPermissions1CompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentPermissions1CompletedEventArgs)

    ''' <summary>
    ''' GeneratedCodeAttribute tells code analysis tools to treat the delegate as generated. Its two
    ''' strings name a tool and a version.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentPermissionsCompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentPermissionsCompletedEventArgs)

    ''' <summary>
    ''' getDocuments1 belongs to the plural getDocuments family declared further down, not to the
    ''' singular getDocument delegate at the top of the namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocuments1CompletedEventHandler(ByVal sender As Object, ByVal e As getDocuments1CompletedEventArgs)

    ''' <summary>
    ''' Every delegate here is Public at namespace level, so any assembly that references this one
    ''' can use it. Renaming or re-typing one breaks those callers too, not only code in this
    ''' namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentsAttachments1CompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentsAttachments1CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentsAttachmentsCompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentsAttachmentsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentsByExternalId1CompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentsByExternalId1CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentsByExternalIdCompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentsByExternalIdCompletedEventArgs)

    ''' <summary>
    ''' AddHandler with AddressOf is checked at compile time against this signature. A mismatched
    ''' handler therefore fails the build instead of failing when the call completes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentsByIds1CompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentsByIds1CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentsByIdsCompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentsByIdsCompletedEventArgs)

    ''' <summary>
    ''' The plain getDocuments comes after its ByExternalId and ByIds relatives because of the same
    ''' sort order. Its numbered variant getDocuments1 sits well above it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentsCompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentsCompletedEventArgs)

    ''' <summary>
    ''' getDocumentsCreatedSince has two numbered variants, but getDocumentsDeletedSince below has
    ''' only one. A helper that pairs the two families must not expect a DeletedSince2 type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentsCreatedSince1CompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentsCreatedSince1CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentsCreatedSince2CompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentsCreatedSince2CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentsCreatedSinceCompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentsCreatedSinceCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentsDeletedSince1CompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentsDeletedSince1CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentsDeletedSinceCompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentsDeletedSinceCompletedEventArgs)

    ''' <summary>
    ''' getDocumentsReferenced and getDocumentsReferencing differ only in their endings and make up
    ''' four delegates between them. Check the full name before binding a handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentsReferenced1CompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentsReferenced1CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentsReferencedCompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentsReferencedCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentsReferencing1CompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentsReferencing1CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentsReferencingCompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentsReferencingCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentsRelated1CompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentsRelated1CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getDocumentsRelatedCompletedEventHandler(ByVal sender As Object, ByVal e As getDocumentsRelatedCompletedEventArgs)

    ''' <summary>
    ''' A delegate can also be invoked directly. Calling Invoke, or calling the variable like a
    ''' method, runs every attached handler synchronously on the calling thread.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getFullTextDocuments1CompletedEventHandler(ByVal sender As Object, ByVal e As getFullTextDocuments1CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getFullTextDocumentsCompletedEventHandler(ByVal sender As Object, ByVal e As getFullTextDocumentsCompletedEventArgs)

    ''' <summary>
    ''' A delegate variable with no handlers attached is Nothing, and invoking it directly throws
    ''' NullReferenceException. RaiseEvent on an event with no handlers does nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getImagePDF1CompletedEventHandler(ByVal sender As Object, ByVal e As getImagePDF1CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getImagePDFCompletedEventHandler(ByVal sender As Object, ByVal e As getImagePDFCompletedEventArgs)

    ''' <summary>
    ''' The same suffix rule applies from getMultipleImageTiff1 to 3 through getMultipleImagesPDF1
    ''' to 3. A handler needs the exact delegate type for the call it waits on.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getMultipleImageTiff1CompletedEventHandler(ByVal sender As Object, ByVal e As getMultipleImageTiff1CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getMultipleImageTiff2CompletedEventHandler(ByVal sender As Object, ByVal e As getMultipleImageTiff2CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getMultipleImageTiff3CompletedEventHandler(ByVal sender As Object, ByVal e As getMultipleImageTiff3CompletedEventArgs)

    ''' <summary>
    ''' getMultipleImageTiff uses singular Image while getMultipleImagesPDF uses plural Images. The
    ''' spelling must match exactly when naming either delegate or its argument type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getMultipleImageTiffCompletedEventHandler(ByVal sender As Object, ByVal e As getMultipleImageTiffCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getMultipleImagesPDF1CompletedEventHandler(ByVal sender As Object, ByVal e As getMultipleImagesPDF1CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getMultipleImagesPDF2CompletedEventHandler(ByVal sender As Object, ByVal e As getMultipleImagesPDF2CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getMultipleImagesPDF3CompletedEventHandler(ByVal sender As Object, ByVal e As getMultipleImagesPDF3CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getMultipleImagesPDFCompletedEventHandler(ByVal sender As Object, ByVal e As getMultipleImagesPDFCompletedEventArgs)

    ''' <summary>
    ''' getSearchDocuments follows the getDocumentCount pattern, with three numbered delegates and
    ''' then the plain one, each taking its own argument type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getSearchDocuments1CompletedEventHandler(ByVal sender As Object, ByVal e As getSearchDocuments1CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getSearchDocuments2CompletedEventHandler(ByVal sender As Object, ByVal e As getSearchDocuments2CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getSearchDocuments3CompletedEventHandler(ByVal sender As Object, ByVal e As getSearchDocuments3CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getSearchDocumentsCompletedEventHandler(ByVal sender As Object, ByVal e As getSearchDocumentsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getWorkflowPath1CompletedEventHandler(ByVal sender As Object, ByVal e As getWorkflowPath1CompletedEventArgs)

    ''' <summary>
    ''' Unlike initiateWorkflow below, both getWorkflowPath delegates take a dedicated argument
    ''' type. One Sub can serve both only if it declares no parameters.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub getWorkflowPathCompletedEventHandler(ByVal sender As Object, ByVal e As getWorkflowPathCompletedEventArgs)

    ''' <summary>
    ''' This is the only delegate here whose e is the base AsyncCompletedEventArgs. That type
    ''' exposes Error, Cancelled and UserState but no Result, so a handler learns only whether the
    ''' call finished, failed or was cancelled. Check Error before treating the workflow as started.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub initiateWorkflowCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

    ''' <summary>
    ''' putDocument, in the singular, is its own delegate. The seven putDocuments delegates that
    ''' follow form a separate family.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub putDocumentCompletedEventHandler(ByVal sender As Object, ByVal e As putDocumentCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub putDocuments1CompletedEventHandler(ByVal sender As Object, ByVal e As putDocuments1CompletedEventArgs)

    ''' <summary>
    ''' putDocuments21 and putDocuments22 are names of their own, not putDocuments2 with an extra
    ''' digit. Each has its own argument type, separate from putDocuments2CompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub putDocuments21CompletedEventHandler(ByVal sender As Object, ByVal e As putDocuments21CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub putDocuments22CompletedEventHandler(ByVal sender As Object, ByVal e As putDocuments22CompletedEventArgs)

    ''' <summary>
    ''' putDocuments2 comes after 21 and 22 because names compare character by character. After
    ''' putDocuments2 the next characters are 1, 2 and C, and both digits sort before C.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub putDocuments2CompletedEventHandler(ByVal sender As Object, ByVal e As putDocuments2CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub putDocuments3CompletedEventHandler(ByVal sender As Object, ByVal e As putDocuments3CompletedEventArgs)

    ''' <summary>
    ''' putDocuments is the only family that reaches a suffix of 4. Every other numbered family here
    ''' stops at 3, apart from the separate names putDocuments21 and putDocuments22.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub putDocuments4CompletedEventHandler(ByVal sender As Object, ByVal e As putDocuments4CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub putDocumentsCompletedEventHandler(ByVal sender As Object, ByVal e As putDocumentsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub removeDocument1CompletedEventHandler(ByVal sender As Object, ByVal e As removeDocument1CompletedEventArgs)

    ''' <summary>
    ''' To detach a handler, use RemoveHandler with the same AddressOf target. A handler left
    ''' attached keeps its object reachable for as long as the object holding the delegate lives.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub removeDocumentCompletedEventHandler(ByVal sender As Object, ByVal e As removeDocumentCompletedEventArgs)

    ''' <summary>
    ''' setConfidentialReasons and submitDocuments each have one delegate and no numbered variant,
    ''' so each has exactly one handler type to match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub setConfidentialReasonsCompletedEventHandler(ByVal sender As Object, ByVal e As setConfidentialReasonsCompletedEventArgs)

    ''' <summary>
    ''' Changing the argument type of any delegate here means changing every handler parameter and
    ''' AddHandler target that uses the old type. Parameterless Subs bound through relaxed
    ''' conversion keep compiling.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")> _
    Public Delegate Sub submitDocumentsCompletedEventHandler(ByVal sender As Object, ByVal e As submitDocumentsCompletedEventArgs)

End Namespace
