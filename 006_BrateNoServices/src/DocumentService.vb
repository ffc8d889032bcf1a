Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.iDocSync
Imports BrateNo.Common.POCO.InitializationInfo
Imports BrateNo.Common.POCO.Results
Imports BrateNo.Common.Query
Imports BrateNo.Processors
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
''' <summary>
''' Facade over the document, utilities, department, user, instrument and related-document
''' processors. Most members forward a single call. The initialization-info methods, the
''' display-options save and resync flagging add their own logic here.
''' </summary>
Public Class DocumentService
    ''' <summary>
    ''' Each processor sits behind a Lazy wrapper. The wrappers are assigned in
    ''' _InitializeProcessors, and VB lets ReadOnly fields be set only inside a constructor, not in
    ''' a Sub it calls, so these fields are not ReadOnly. This wrapper backs nearly every public
    ''' member, so almost any call builds the MelriBexcessor.
    ''' </summary>
    Private _melriBexcessor As Lazy(Of MelriBexcessor)
    ''' <summary>
    ''' Utilities processor. Every option read and write, the system user ID, the override days and
    ''' the event log batch go through it.
    ''' </summary>
    Private _utilitiesProcessor As Lazy(Of UtilitiesProcessor)
    ''' <summary>
    ''' Read only by GetReturnDocumentFormInitializationInfo, which loads the department list for
    ''' the returns screen.
    ''' </summary>
    Private _departmentProcessor As Lazy(Of DepartmentProcessor)
    ''' <summary>
    ''' Read only by GetReturnDocumentFormInitializationInfo. SaveDocumentFormDisplayOptions builds
    ''' a separate UserProcessor and never touches this wrapper.
    ''' </summary>
    Private _userProcessor As Lazy(Of UserProcessor)
    ''' <summary>
    ''' Read only inside the assessor branch of GetReturnDocumentFormInitializationInfo, so an
    ''' instance that never finds an assessor URL never builds it.
    ''' </summary>
    Private _instrumentProcessor As Lazy(Of InstrumentProcessor)
    ''' <summary>
    ''' Serves the related-document members: the add and remove calls, RelatedExists, and the four
    ''' related-from and related-to lookups.
    ''' </summary>
    Private _relatedMelriBexcessor As Lazy(Of RelatedMelriBexcessor)
    ''' <summary>
    ''' Empty when the parameterless constructor is used. The loaders below treat blank or
    ''' whitespace as no connection string and call the processors' parameterless constructors,
    ''' except _LoadMelriBexcessor.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty

    ''' <summary>
    ''' Creates only the Lazy wrappers and calls no processor constructor. Construction therefore
    ''' cannot fail because of a processor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FILE_ACCESS)>
    Public Sub New()
        ' With the empty default connection string, any processor that is built later uses the
        ' parameterless path described on _connectionString.
        _InitializeProcessors()
    End Sub

    ''' <summary>
    ''' A Nothing argument counts as blank for IsNullOrWhiteSpace, so five loaders use parameterless
    ''' constructors, while MelriBexcessor still receives Nothing as its string.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FILE_ACCESS)>
    Public Sub New(connectionString As String)
        ' The factories read _connectionString only when a processor is first used, so this value
        ' is what every loader sees.
        _connectionString = connectionString
        ' _connectionString is ReadOnly and is assigned only here, so every processor this
        ' instance creates, including the one SaveDocumentFormDisplayOptions builds, uses the same
        ' string.
        _InitializeProcessors()
    End Sub
    ''' <summary>
    ''' Runs once per constructor call, so each service instance owns exactly one wrapper, and at
    ''' most one processor, of each of the six types.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FILE_ACCESS)>
    Private Sub _InitializeProcessors()
        ' Each processor is built on its first .Value, not in the constructor, so a caller that
        ' uses only some methods never builds the others. Lazy(Of T) given only a factory uses
        ' ExecutionAndPublication: under concurrent first access the factory runs once, and an
        ' exception from the factory is cached and rethrown on every later .Value.
        _melriBexcessor = New Lazy(Of MelriBexcessor)(Function()
                                                                ' The lambda captures Me and calls the loader only
                                                                ' on first .Value. Until then no MelriBexcessor
                                                                ' exists for this instance.
                                                                Return _LoadMelriBexcessor()
                                                            End Function)
        ' Reused by every later option, event-log and system-user call on this instance once the
        ' first .Value has built it.
        _utilitiesProcessor = New Lazy(Of UtilitiesProcessor)(Function()
                                                                  ' Delegates to the loader, which picks the
                                                                  ' constructor from _connectionString at that moment.
                                                                  Return _LoadUtilitiesProcessor()
                                                              End Function)
        ' First reached through GetReturnDocumentFormInitializationInfo when it loads the
        ' department selection list.
        _departmentProcessor = New Lazy(Of DepartmentProcessor)(Function()
                                                                    ' Delegates to the blank-checking loader for
                                                                    ' departments.
                                                                    Return _LoadDepartmentProcessor()
                                                                End Function)
        ' First reached when GetReturnDocumentFormInitializationInfo asks for the user's
        ' departments.
        _userProcessor = New Lazy(Of UserProcessor)(Function()
                                                        ' Delegates to the blank-checking loader for users.
                                                        Return _LoadUserProcessor()
                                                    End Function)
        ' Built only if an assessor service URL is found, because that is the only branch that
        ' reads the wrapper's Value.
        _instrumentProcessor = New Lazy(Of InstrumentProcessor)(Function()
                                                                    ' Delegates to the blank-checking loader for
                                                                    ' instruments.
                                                                    Return _LoadInstrumentProcessor()
                                                                End Function)
        ' First reached by whichever related-document member is called first.
        _relatedMelriBexcessor = New Lazy(Of RelatedMelriBexcessor)(Function()
                                                                              ' Delegates to the blank-checking loader for related
                                                                              ' documents.
                                                                              Return _LoadRelatedMelriBexcessor()
                                                                          End Function)
    End Sub
    ''' <summary>
    ''' One of five loaders with the same shape: a blank or Nothing string selects the parameterless
    ''' constructor, and any other string is passed through. They differ only in the type they
    ''' build.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FILE_ACCESS)>
    Private Function _LoadDepartmentProcessor() As DepartmentProcessor
        ' IsNullOrWhiteSpace means a string of spaces also counts as absent.
        Return If(String.IsNullOrWhiteSpace(_connectionString), New DepartmentProcessor(), New DepartmentProcessor(_connectionString))
    End Function

    ''' <summary>
    ''' Unlike the other five loaders, this one has no blank check. Whatever _connectionString
    ''' holds, including empty or Nothing, reaches the MelriBexcessor constructor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FILE_ACCESS)>
    Private Function _LoadMelriBexcessor() As MelriBexcessor
        ' MelriBexcessor always receives _connectionString, including the empty default.
        Return New MelriBexcessor(_connectionString)
    End Function
    ''' <summary>
    ''' Same blank-check rule as the department loader, applied to InstrumentProcessor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FILE_ACCESS)>
    Private Function _LoadInstrumentProcessor() As InstrumentProcessor
        ' Example: "   " or Nothing gives New InstrumentProcessor(). Any string with a non-space
        ' character is passed to the one-argument constructor unchanged.
        Return If(String.IsNullOrWhiteSpace(_connectionString), New InstrumentProcessor(), New InstrumentProcessor(_connectionString))
    End Function

    ''' <summary>
    ''' Same blank-check rule, applied to the UserProcessor behind _userProcessor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FILE_ACCESS)>
    Private Function _LoadUserProcessor() As UserProcessor
        ' The blank path here differs from SaveDocumentFormDisplayOptions, which always calls the
        ' one-argument constructor.
        Return If(String.IsNullOrWhiteSpace(_connectionString), New UserProcessor(), New UserProcessor(_connectionString))
    End Function

    ''' <summary>
    ''' Same blank-check rule, applied to the UtilitiesProcessor that handles options and event
    ''' logs.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FILE_ACCESS)>
    Private Function _LoadUtilitiesProcessor() As UtilitiesProcessor
        ' Whichever constructor is chosen here, option reads and writes throughout this class go
        ' through this single instance.
        Return If(String.IsNullOrWhiteSpace(_connectionString), New UtilitiesProcessor(), New UtilitiesProcessor(_connectionString))
    End Function
    ''' <summary>
    ''' Same blank-check rule, applied to RelatedMelriBexcessor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FILE_ACCESS)>
    Private Function _LoadRelatedMelriBexcessor() As RelatedMelriBexcessor
        ' Whichever constructor runs, its result is cached in the Lazy wrapper for the life of
        ' this service instance.
        Return If(String.IsNullOrWhiteSpace(_connectionString), New RelatedMelriBexcessor(), New RelatedMelriBexcessor(_connectionString))
    End Function

    ''' <summary>
    ''' Hands args to the processor and returns its result object directly. Nothing is checked or
    ''' changed at this layer.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function RecycleSVQ(args As RecycleSVQArgs) As RecycleSVQResults
        ' The first call of any MelriBexcessor-backed member builds the processor here and may
        ' surface a constructor exception.
        Return _melriBexcessor.Value.RecycleSVQ(args)
    End Function

    ''' <summary>
    ''' Adds the document through MelriBexcessor. There is no null check here, so a Nothing document
    ''' reaches the processor as is.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Sub AddDocumentEntity(newDocument As DocumentEntity, primaryInstrumentID As Integer)
        ' Only the document entity is passed on.
        _melriBexcessor.Value.AddDocumentEntity(newDocument)
    End Sub
    ''' <summary>
    ''' Carries a different coverage reason from its neighbours but still makes a single forwarding
    ''' call.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.EXCEPTION_THROW)>
    Public Sub AddMyDecDeclarationEntity(newDeclartion As MyDecDeclarationInfoEntity)
        ' The declaration entity is passed through without a check.
        _melriBexcessor.Value.AddMyDecDeclarationEntity(newDeclartion)
    End Sub
    ''' <summary>
    ''' Adds a document-instrument link through the document processor, not the instrument
    ''' processor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Sub AddDocumentInstrumentEntity(newDocumentInstrument As DocumentInstrumentEntity)
        ' Whatever the processor throws propagates to the caller unchanged, because this layer has
        ' no Try block.
        _melriBexcessor.Value.AddDocumentInstrumentEntity(newDocumentInstrument)
    End Sub

    ''' <summary>
    ''' Uses the related-document processor, so this call can be the one that builds
    ''' RelatedMelriBexcessor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Sub AddRelatedDocumentEntity(relatedDocument As RelatedDocumentEntity)
        ' The related entity goes through unchecked.
        _relatedMelriBexcessor.Value.AddRelatedDocumentEntity(relatedDocument)
    End Sub
    ''' <summary>
    ''' Carries both the project's reason-tagged attribute and the framework's
    ''' System.Diagnostics.CodeAnalysis attribute. Coverage tools that know only the framework
    ''' attribute still skip this member.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Function CheckInDocument(documentId As Integer, userID As Integer) As Boolean
        ' Returns the processor's Boolean as is. Its meaning, success or otherwise, is defined by
        ' MelriBexcessor.
        Return _melriBexcessor.Value.CheckInDocument(documentId, userID)
    End Function

    ''' <summary>
    ''' Same pair of coverage attributes as CheckInDocument.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Sub CheckoutDocument(documentCheckoutEntity As DocumentCheckoutEntity)
        ' The checkout entity is passed through. Checkout state can be queried later with
        ' IsDocumentCheckedOut.
        _melriBexcessor.Value.CheckoutDocument(documentCheckoutEntity)
    End Sub
    ''' <summary>
    ''' Takes document identifiers as strings rather than integer IDs. The list goes to the
    ''' processor unchanged.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Sub ClearReleasedByOnDocuments(documentsToClearReleasedByField As List(Of String))
        _melriBexcessor.Value.ClearReleasedByOnDocuments(documentsToClearReleasedByField)
    End Sub

    ''' <summary>
    ''' Returns the processor's ExportDocumentResults object directly.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function ExportDocument(args As ExportDocumentArgs) As ExportDocumentResults
        Return _melriBexcessor.Value.ExportDocument(args)
    End Function
    ''' <summary>
    ''' The four arguments are forwarded in the same order. IsDocumentFlaggedForiDocRemoval reads
    ''' the flag back through the same processor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Sub SetIDocRemovalFlag(removeFromIDoc As Boolean, documentId As Integer, userId As Integer, workstationName As String)
        _melriBexcessor.Value.SetIDocRemovalFlag(removeFromIDoc, documentId, userId, workstationName)
    End Sub

    ''' <summary>
    ''' Deletes by ID through the processor. SaveBookType and GetBookType work on the same records.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Sub DeleteBookType(bookTypeID As Integer)
        _melriBexcessor.Value.DeleteBookType(bookTypeID)
    End Sub
    ''' <summary>
    ''' VB compiles an Optional parameter's default into each call site, so a change to this False
    ''' default takes effect only for callers that are recompiled.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function DeleteDocumentEntityWithRelatedEntities(documentId As Integer, currentUserId As Integer, machineName As String, Optional deleteImageFiles As Boolean = False) As Boolean
        ' The deleteImageFiles value is passed explicitly, so the processor always receives a
        ' definite Boolean.
        Return _melriBexcessor.Value.DeleteDocumentEntityWithRelatedEntities(documentId, currentUserId, machineName, deleteImageFiles)
    End Function

    ''' <summary>
    ''' First of three DoesDocumentExist overloads. VB picks one by argument types: a single Integer
    ''' selects this ID lookup.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function DoesDocumentExist(documentId As Integer) As Boolean
        Return _melriBexcessor.Value.DoesDocumentExist(documentId)
    End Function

    ''' <summary>
    ''' Four strings select this overload. Example: ("123", "10", "5", "") matches here, not the
    ''' department overload.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function DoesDocumentExist(docNumber As String, book As String, page As String, volCert As String) As Boolean
        Return _melriBexcessor.Value.DoesDocumentExist(docNumber, book, page, volCert)
    End Function

    ''' <summary>
    ''' A String followed by an Integer selects this overload, which checks one department's
    ''' numbers.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function DoesDocumentExist(docNumber As String, departmentId As Integer) As Boolean
        Return _melriBexcessor.Value.DoesDocumentExist(docNumber, departmentId)
    End Function
    ''' <summary>
    ''' Returns the processor's list of image entities for one document.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetImagesForDocument(documentId As Integer) As List(Of ImageEntity)
        Return _melriBexcessor.Value.GetImagesForDocument(documentId)
    End Function

    ''' <summary>
    ''' No filter is applied here. The result is whatever full list the processor returns.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetAllDocuments() As List(Of DocumentEntity)
        Return _melriBexcessor.Value.GetAllDocuments()
    End Function
    ''' <summary>
    ''' The ID list is forwarded unchanged. An empty or Nothing list is handled, or not, by
    ''' MelriBexcessor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Function GetDocumentCollateralInformationByDocumentId(documentIds As List(Of Integer)) As List(Of CollateralInformation)
        Return _melriBexcessor.Value.GetDocumentCollateralInformationByDocumentId(documentIds)
    End Function

    ''' <summary>
    ''' Forwards the document ID and canAccessPrivateFees. The Long ID type matches the other fee
    ''' and amount members below.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Function GetFeesForDocument(documentId As Long, canAccessPrivateFees As Boolean, paymentType As String) As List(Of DocumentFee)
        ' The result is the processor's fee list as is.
        Return _melriBexcessor.Value.GetFeesForDocument(documentId, canAccessPrivateFees)
    End Function
    ''' <summary>
    ''' Takes a Long document ID, unlike most ID-based members here, which take Integer.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetFileNumberLabel(documentId As Long) As String
        Return _melriBexcessor.Value.GetFileNumberLabel(documentId)
    End Function

    ''' <summary>
    ''' Batch lookup over a list of IDs, returned as export result objects.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetHomelandSecurityDocuments(documentIds As List(Of Integer)) As List(Of HomelandSecurityExportResult)
        Return _melriBexcessor.Value.GetHomelandSecurityDocuments(documentIds)
    End Function

    ''' <summary>
    ''' Returns the minimal indexing view object from the processor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetMinimalIndexingInfo(documentId As Integer) As DocumentIndexInfoMinimal
        Return _melriBexcessor.Value.GetMinimalIndexingInfo(documentId)
    End Function
    ''' <summary>
    ''' First of three declaration lookups. This one takes a string declaration ID and has no guard.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetMyDecDeclarationInfoByDeclarationId(declarationId As String) As MyDecDeclarationInfoEntity
        Return _melriBexcessor.Value.GetMyDecDeclarationInfoByDeclarationId(declarationId)
    End Function
    ''' <summary>
    ''' Declaration lookup by integer document ID, with no guard.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetMyDecDeclarationInfoByDocumentId(documentId As Integer) As MyDecDeclarationInfoEntity
        Return _melriBexcessor.Value.GetMyDecDeclarationInfoByDocumentId(documentId)
    End Function
    ''' <summary>
    ''' The only declaration lookup that validates its argument before forwarding.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetMyDecDeclarationInfoByPaperDecStampNumber(stampNumber As String) As MyDecDeclarationInfoEntity
        ' The guard runs before _melriBexcessor.Value, so if it throws, the processor is never
        ' built.
        stampNumber.IsNotNullOrWhiteSpace("stampNumber")

        ' Reached only after the stamp number has passed the non-blank guard.
        Return _melriBexcessor.Value.GetMyDecDeclarationInfoByPaperDecStampNumber(stampNumber)
    End Function
    ''' <summary>
    ''' Returns an Integer page count from the processor for a number and department pair.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetPagesInDocument(docNumber As String, departmentId As Integer) As Integer
        Return _melriBexcessor.Value.GetPagesInDocument(docNumber, departmentId)
    End Function
    ''' <summary>
    ''' Looks up by document number within a department rather than by ID.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocument(docNumber As String, departmentId As Integer) As DocumentEntity
        Return _melriBexcessor.Value.GetDocument(docNumber, departmentId)
    End Function

    ''' <summary>
    ''' Batch fetch. The ID list goes through unchanged.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocuments(documentIds As List(Of Integer)) As List(Of DocumentEntity)
        Return _melriBexcessor.Value.GetDocuments(documentIds)
    End Function

    ''' <summary>
    ''' Has no coverage-exclusion attribute, so coverage tools count it. The return type is written
    ''' in full because BrateNo.Common.DocumentSearchResult is qualified to avoid any clash with
    ''' imported namespaces.
    ''' </summary>
    Public Function GetDocumentsForDocumentSearch(criteria As DocSearchEngineCriteria) As BrateNo.Common.DocumentSearchResult
        ' The criteria object goes through unchanged.
        Return _melriBexcessor.Value.GetDocumentsForDocumentSearch(criteria)
    End Function

    ''' <summary>
    ''' Returns the IDs of the documents on a receipt as a list of integers.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentsForReceipt(receiptID As Integer) As List(Of Integer)
        Return _melriBexcessor.Value.GetDocumentsForReceipt(receiptID)
    End Function

    ''' <summary>
    ''' Pairs with DoDocumentsContainAnyPrivateImages. Here the processor answers whether every
    ''' image is private.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function DoDocumentsContainOnlyPrivateImages(documentIds As List(Of Integer)) As Boolean
        Return _melriBexcessor.Value.DoDocumentsContainOnlyPrivateImages(documentIds)
    End Function

    ''' <summary>
    ''' The "any" counterpart: the processor answers whether at least one image is private.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function DoDocumentsContainAnyPrivateImages(documentIds As List(Of Integer)) As Boolean
        Return _melriBexcessor.Value.DoDocumentsContainAnyPrivateImages(documentIds)
    End Function

    ''' <summary>
    ''' Returns every document ID with no filter at this layer.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetAllDocumentIds() As List(Of Integer)
        Return _melriBexcessor.Value.GetAllDocumentIds()
    End Function
    ''' <summary>
    ''' Despite the name, it takes a criteria object, not a bare document ID.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetAssessorNumbersByDocumentId(criteria As AssessorNumberCriteria) As List(Of AssessorNumber)
        Return _melriBexcessor.Value.GetAssessorNumbersByDocumentId(criteria)
    End Function

    ''' <summary>
    ''' Returns a Decimal amount. canAccessPrivateFees is passed through so the processor can decide
    ''' which fees count.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Function GetAmountPaid(documentId As Long, canAccessPrivateFees As Boolean) As Decimal
        ' Both arguments are forwarded in order.
        Return _melriBexcessor.Value.GetAmountPaid(documentId, canAccessPrivateFees)
    End Function

    ''' <summary>
    ''' Returns an integer ID for an assessor number within one document.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetAssessorNumberID(assessorNumber As String, documentId As Integer) As Integer
        Return _melriBexcessor.Value.GetAssessorNumberID(assessorNumber, documentId)
    End Function
    ''' <summary>
    ''' Label text for books. SaveBookType also reads it through this same processor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetBookLabel() As String
        Return _melriBexcessor.Value.GetBookLabel()
    End Function

    ''' <summary>
    ''' Single book type by ID, as a BookType object.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetBookType(bookTypeID As Integer) As BookType
        Return _melriBexcessor.Value.GetBookType(bookTypeID)
    End Function

    ''' <summary>
    ''' All twelve settings are plain arguments, so nothing is computed here. The processor receives
    ''' exactly the values the caller passed.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetBookTypeAutoRollInfo(currentBookNumber As String, currentPageNumber As String,
            nextAvailablePage As Integer, autoRoll As Boolean, allowOverage As Boolean,
             allowSpanMultipleBooks As Boolean, maxPages As Integer, pages As Integer,
             incrementType As IncrementTypes, padPage As Boolean,
             pagePaddingCharacter As String, pagePaddingLength As Integer?) As AutoRollInfo
        ' Twelve positional arguments, several sharing a type. Keep the order identical to the
        ' processor's signature, since swapping maxPages and pages, or two Booleans, still
        ' compiles.
        Return _melriBexcessor.Value.GetBookTypeAutoRollInfo(currentBookNumber, currentPageNumber, nextAvailablePage, autoRoll, allowOverage, allowSpanMultipleBooks, maxPages, pages, incrementType, padPage, pagePaddingCharacter, pagePaddingLength)
    End Function

    ''' <summary>
    ''' List items for book types, with no criteria.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetBookTypesList() As List(Of BookTypeListItem)
        Return _melriBexcessor.Value.GetBookTypesList()
    End Function

    ''' <summary>
    ''' Builds the book dropdown for search. includeAdditionalItemFirst and additionalItemText are
    ''' forwarded so the processor can prepend an extra entry.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetBooksForSearch(departmentFilters As List(Of Integer),
                                       instrumentId As Integer,
                                       instrumentGroupId As Integer,
                                       bookTypeId As Integer,
                                       volCertFilter As String,
                                       includeAdditionalItemFirst As Boolean,
                                       additionalItemText As String) As List(Of String)

        ' Arguments are positional, and several share a type. Keep them in the processor's order.
        Return _melriBexcessor.Value.GetBooksForSearch(departmentFilters, instrumentId, instrumentGroupId, bookTypeId, volCertFilter, includeAdditionalItemFirst, additionalItemText)
    End Function

    ''' <summary>
    ''' Has no coverage-exclusion attribute. It takes the same filters as GetBooksForSearch but has
    ''' no volCertFilter, since it produces the vol/cert values themselves.
    ''' </summary>
    Public Function GetVolCertsForSearch(departmentFilters As List(Of Integer),
                                         instrumentIdFilter As Integer,
                                         instrumentGroupIdFilter As Integer,
                                         bookTypeFilter As Integer,
                                         includeAdditionalItemFirst As Boolean,
                                         additionalItemText As String) As List(Of String)

        ' Arguments are positional, and several share a type. Keep them in the processor's order.
        Return _melriBexcessor.Value.GetVolCertsForSearch(departmentFilters, instrumentIdFilter, instrumentGroupIdFilter, bookTypeFilter, includeAdditionalItemFirst, additionalItemText)
    End Function

    ''' <summary>
    ''' Page dropdown for search. It takes both book and vol/cert filters, narrowing further than
    ''' the book and vol/cert lists.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetPagesForSearch(departmentFilters As List(Of Integer),
                                       instrumentId As Integer,
                                       instrumentGroupId As Integer,
                                       bookTypeId As Integer,
                                       bookFilter As String,
                                       volCertFilter As String,
                                       includeAdditionalItemFirst As Boolean,
                                       additionalItemText As String) As List(Of String)

        ' Arguments are positional, and bookFilter and volCertFilter are both strings. Keep them
        ' in the processor's order, since a swap still compiles.
        Return _melriBexcessor.Value.GetPagesForSearch(departmentFilters, instrumentId, instrumentGroupId, bookTypeId, bookFilter, volCertFilter, includeAdditionalItemFirst, additionalItemText)
    End Function
    ''' <summary>
    ''' Returns BrateNo.Common.iDocSync.DocumentClass. Both iDocSync and POCO are imported and each
    ''' is qualified where it is used, so the two DocumentClass types cannot be confused.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetClassesForDocuments(documentIds As List(Of Integer), canViewProtectedInformation As Boolean) As List(Of BrateNo.Common.iDocSync.DocumentClass)
        ' Both the IDs and the protection flag go through in order.
        Return _melriBexcessor.Value.GetClassesForDocuments(documentIds, canViewProtectedInformation)
    End Function
    ''' <summary>
    ''' Combo box items built from BookTypeCriteria.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetBookTypeComboBoxItems(criteria As BookTypeCriteria) As List(Of StandardComboBoxItem)
        Return _melriBexcessor.Value.GetBookTypeComboBoxItems(criteria)
    End Function

    ''' <summary>
    ''' Returns a Decimal amount taken straight from the processor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Function GetConsideration(documentId As Integer) As Decimal
        Return _melriBexcessor.Value.GetConsideration(documentId)
    End Function

    ''' <summary>
    ''' Returns a Decimal mortgage amount from the processor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Function GetMortgageAmount(documentId As Integer) As Decimal
        Return _melriBexcessor.Value.GetMortgageAmount(documentId)
    End Function

    ''' <summary>
    ''' Returns Date?, so callers must handle Nothing for a document with no expiration date from
    ''' the processor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Function GetExpirationDate(documentId As Integer) As Date?
        Return _melriBexcessor.Value.GetExpirationDate(documentId)
    End Function
    ''' <summary>
    ''' Returns custom field results for a batch of IDs.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetCustomFieldInformationByDocumentId(documentIds As List(Of Integer), canViewProtectedFields As Boolean) As List(Of CustomFieldResult)
        ' Only the ID list is passed on.
        Return _melriBexcessor.Value.GetCustomFieldInformationByDocumentId(documentIds)
    End Function

    ''' <summary>
    ''' Single custom field value by document and field ID.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Function GetCustomFieldValue(documentId As Long, fieldId As Integer, canViewProtectedFields As Boolean) As CustomFieldResult
        Return _melriBexcessor.Value.GetCustomFieldValue(documentId, fieldId)
    End Function
    ''' <summary>
    ''' Returns the department ID stored for a document as an Integer.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDepartmentID(documentId As Integer) As Integer
        Return _melriBexcessor.Value.GetDepartmentID(documentId)
    End Function
    ''' <summary>
    ''' Returns POCO.DocumentClass objects, unlike GetClassesForDocuments, which returns the
    ''' iDocSync type.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentClasses(documentId As Integer, canViewProtectedFields As Boolean) As List(Of BrateNo.Common.POCO.DocumentClass)
        Return _melriBexcessor.Value.GetDocumentClasses(documentId)
    End Function
    ''' <summary>
    ''' includeDocInstruments is forwarded so the processor can decide whether to load instrument
    ''' links.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentEntity(documentId As Integer, includeDocInstruments As Boolean) As DocumentEntity
        Return _melriBexcessor.Value.GetDocumentEntity(documentId, includeDocInstruments)
    End Function
    ''' <summary>
    ''' Variant that loads the document with its children, with no flags.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentEntityWithChildren(documentId As Integer) As DocumentEntity
        Return _melriBexcessor.Value.GetDocumentEntityWithChildren(documentId)
    End Function
    ''' <summary>
    ''' departmentFilter is Integer?, so Nothing can be passed to search without a department
    ''' restriction, as the processor interprets it.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentEntityByNumber(documentNumber As String, departmentFilter As Integer?, includeDocInstruments As Boolean) As DocumentEntity

        ' All three arguments are forwarded in order.
        Return _melriBexcessor.Value.GetDocumentEntityByNumber(documentNumber, departmentFilter, includeDocInstruments)
    End Function

    ''' <summary>
    ''' Returns a Long package ID.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetEPackageIDFromDocumentId(documentId As Integer) As Long
        Return _melriBexcessor.Value.GetEPackageIDFromDocumentId(documentId)
    End Function

    ''' <summary>
    ''' Returns a non-nullable Date, so the processor must supply a value even if no documents
    ''' exist.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetEarliestDocumentRecordedDate() As Date
        Return _melriBexcessor.Value.GetEarliestDocumentRecordedDate()
    End Function

    ''' <summary>
    ''' The criteria object is shared with the caller, so the caller sees the overwritten flag after
    ''' the call returns.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FILE_ACCESS)>
    Public Function GetDocumentsForDocumentGrids(criteria As DocumentSearchCriteria(Of DocumentsGridDocumentQueryableItem)) As List(Of DocumentsGridDocument)
        ' Overwrites any UseLongTimeFormat the caller set, on the caller's own criteria object.
        ' The stored use_long_time_format option is read on every call, so the utilities processor
        ' is created here if it was not already.
        criteria.UseLongTimeFormat = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria() With {
                                                                                .OptionKey = "use_long_time_format"})
        ' Runs after the option has been applied, so the processor sees the stored time-format
        ' setting, not the caller's value.
        Return _melriBexcessor.Value.GetDocumentsForDocumentGrids(criteria)
    End Function
    ''' <summary>
    ''' Criteria object is forwarded as is.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FILE_ACCESS)>
    Public Function GetDocumentsForERequestSearch(criteria As eRequestDocumentSearchCriteria) As List(Of ERequestDocumentSearchResult)
        Return _melriBexcessor.Value.GetDocumentsForERequestSearch(criteria)
    End Function
    ''' <summary>
    ''' Returns an Integer count for the given criteria.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentsRecordedCount(criteria As DocumentsRecordedCriteria) As Integer
        Return _melriBexcessor.Value.GetDocumentsRecordedCount(criteria)
    End Function
    ''' <summary>
    ''' Has no coverage-exclusion attribute. It forwards both arguments, including
    ''' canViewProtectedFields.
    ''' </summary>
    Public Function GetDocumentSearchSideBarInformation(documentId As Integer, canViewProtectedFields As Boolean) As DocumentSearchSideBarInformation
        Return _melriBexcessor.Value.GetDocumentSearchSideBarInformation(documentId, canViewProtectedFields)
    End Function
    ''' <summary>
    ''' Returns Date?. The processor decides when Nothing is returned.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetRecordDateTime(recordDate As Date) As Date?
        Return _melriBexcessor.Value.GetRecordDateTime(recordDate)
    End Function
    ''' <summary>
    ''' Same as GetRecordDateTime, with a receipt ID passed for the processor to exclude.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetRecordDateTimeExcludingReceiptId(recordDate As Date, receiptId As Integer) As Date?
        Return _melriBexcessor.Value.GetRecordDateTimeExcludingReceiptId(recordDate, receiptId)
    End Function
    ''' <summary>
    ''' includeInstrumentEntity is forwarded so the processor can decide whether to attach the
    ''' instrument object.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetPrimaryDocumentInstrumentEntity(documentID As Integer, includeInstrumentEntity As Boolean) As DocumentInstrumentEntity
        Return _melriBexcessor.Value.GetPrimaryDocumentInstrumentEntity(documentID, includeInstrumentEntity)
    End Function

    ''' <summary>
    ''' Chart data points for recording volume, built from the criteria.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetRecordingVolumeBySourceChartData(criteria As RecordingVolumeBySourceCriteria) As List(Of RecordingVolumeBySourceDataPoint)
        Return _melriBexcessor.Value.GetRecordingVolumeBySourceChartData(criteria)
    End Function
    ''' <summary>
    ''' Returns Integer?, so Nothing is possible for a document the processor finds no receipt for.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetReceiptId(documentId As Integer) As Integer?
        Return _melriBexcessor.Value.GetReceiptId(documentId)
    End Function
    ''' <summary>
    ''' The guard runs before .Value, so if it throws, the processor is not built.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentIdsWithNumbers(criteria As DocumentSearchCriteria(Of MinimalDocumentSearchResult)) As List(Of DocumentIDWithNumber)
        criteria.IsNotNull("critera")
        ' Reached only with non-Nothing criteria.
        Return _melriBexcessor.Value.GetDocumentIdsWithNumbers(criteria)
    End Function

    ''' <summary>
    ''' Same guard-then-forward pattern as GetDocumentIdsWithNumbers.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentsForExport(criteria As DocumentExportCriteria) As List(Of DocumentExportResult)
        criteria.IsNotNull("DocumentIds")
        ' Criteria passed through unchanged after the null guard.
        Return _melriBexcessor.Value.GetDocumentsForExport(criteria)
    End Function

    ''' <summary>
    ''' Plain ID query, with no guard at this layer.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentIds(criteria As GetDocumentIdsCriteria) As List(Of Integer)
        Return _melriBexcessor.Value.GetDocumentIds(criteria)
    End Function

    ''' <summary>
    ''' Same criteria type as GetDocumentIds but returns a dedicated result object for that export.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentIdsForDALDADEXExport(criteria As GetDocumentIdsCriteria) As DALDADEXExportGetDocumentIdsResult
        Return _melriBexcessor.Value.GetDocumentIdsForDALDADEXExport(criteria)
    End Function
    ''' <summary>
    ''' Single-document extract object by ID.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentForExtract(documentID As Integer) As DocumentExtract
        Return _melriBexcessor.Value.GetDocumentForExtract(documentID)
    End Function

    ''' <summary>
    ''' Returns a DocumentFormDocument, the object the document form loads.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Function GetDocumentForDocumentForm(documentId As Integer, showProtectedFields As Boolean) As DocumentFormDocument
        ' Only documentId is passed on.
        Return _melriBexcessor.Value.GetDocumentForDocumentForm(documentId)
    End Function

    ''' <summary>
    ''' Returns a Long ID looked up by number across all departments.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentIdByNumber(documentNumber As String) As Long
        Return _melriBexcessor.Value.GetDocumentIdByNumber(documentNumber)
    End Function

    ''' <summary>
    ''' Narrows the number lookup to one department ID.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentIdByNumberAndDepartment(documentNumber As String, departmentID As Integer) As Long
        Return _melriBexcessor.Value.GetDocumentIdByNumberAndDepartment(documentNumber, departmentID)
    End Function

    ''' <summary>
    ''' Narrows the number lookup by department name instead of ID.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentIdByNumberAndDepartmentName(documentNumber As String, departmentName As String) As Long
        Return _melriBexcessor.Value.GetDocumentIdByNumberAndDepartmentName(documentNumber, departmentName)
    End Function

    ''' <summary>
    ''' Guards criteria before use.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentImagesForDocuments(criteria As GetDocumentImagesCriteria) As List(Of BrateNo.Common.POCO.DocumentImage)
        criteria.IsNotNull("criteria")
        ' Reached only with non-Nothing criteria.
        Return _melriBexcessor.Value.GetDocumentImagesForDocuments(criteria)
    End Function
    ''' <summary>
    ''' Returns DocumentInstrument objects for a Long document ID.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Function GetDocumentInstruments(documentId As Long, username As String) As List(Of DocumentInstrument)
        ' Only documentId is passed on.
        Return _melriBexcessor.Value.GetDocumentInstruments(documentId)
    End Function
    ''' <summary>
    ''' Returns the number string for an integer ID.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentNumberForDocumentID(documentID As Integer) As String
        Return _melriBexcessor.Value.GetDocumentNumberForDocumentID(documentID)
    End Function

    ''' <summary>
    ''' Guard, then mutate, then forward. This order is required because the mutation dereferences
    ''' criteria.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentsForDALDADEXExport(criteria As DALDADEXDocumentExportCriteria) As List(Of DocumentExportResult)
        criteria.IsNotNull("Criteria")
        ' Sets the flag on the caller's object. The null check must stay first, since setting a
        ' property on Nothing throws NullReferenceException.
        criteria.IsForDALDADEXExport = True
        ' The processor receives the criteria with IsForDALDADEXExport already True.
        Return _melriBexcessor.Value.GetDocumentsForDALDADEXExport(criteria)
    End Function

    ''' <summary>
    ''' Fee lines for labels by document ID.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetLabelFeesForDocument(docID As Integer) As List(Of LabelFee)
        Return _melriBexcessor.Value.GetLabelFeesForDocument(docID)
    End Function

    ''' <summary>
    ''' Returns a DTO of label fields for one document.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetLabelFieldsForDocument(documentId As Integer) As LabelFieldsDTO
        Return _melriBexcessor.Value.GetLabelFieldsForDocument(documentId)
    End Function

    ''' <summary>
    ''' Label text for pages. It pairs with GetBookLabel and GetVolCertLabel.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetPageLabel() As String
        Return _melriBexcessor.Value.GetPageLabel()
    End Function
    ''' <summary>
    ''' Two guards: the object must exist and its CurrentDocumentNumber must be non-blank.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetPreviousDocumentIdByDocumentNumber(criteria As PreviousDocumentCriteria) As Integer
        criteria.IsNotNull("Criteria")
        ' Reading CurrentDocumentNumber relies on the null check above staying first.
        criteria.CurrentDocumentNumber.IsNotNullOrWhiteSpace("Current Document Number")
        ' Reached only when both guards pass.
        Return _melriBexcessor.Value.GetPreviousDocumentIdByDocumentNumber(criteria)
    End Function
    ''' <summary>
    ''' Year choices for a dropdown, with no arguments.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetRecordingYearsForSelection() As List(Of StandardComboBoxItem)
        Return _melriBexcessor.Value.GetRecordingYearsForSelection()
    End Function
    ''' <summary>
    ''' Reads three per-user options by key through the utilities processor and converts each to its
    ''' property type. The keys match those written by SaveDocumentFormDisplayOptions.
    ''' </summary>
    Public Function GetDocumentFormInitializationInfo(userId As Integer) As DocumentFormInitializationInfo
        ' Each per-user setting is applied only when its stored value is non-blank. Otherwise the
        ' property keeps the default from DocumentFormInitializationInfo.
        Dim _Result As New DocumentFormInitializationInfo
        ' Each option read passes the user ID, so values are per user.
        Dim _Option = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {
                                                            .OptionKey = "doc_frm_image_width",
                                                            .UserId = userId
                                                            })
        ' A stored value that is not numeric throws InvalidCastException here instead of falling
        ' back to the default width.
        If Not String.IsNullOrWhiteSpace(_Option) Then _Result.ImagePaneWidth = CType(_Option, Integer)


        ' Same pattern for the index pane width. Example: a stored "320" becomes 320. Text such as
        ' "wide" throws InvalidCastException just as the image width does.
        Dim _Option2 = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {
                                                            .OptionKey = "doc_frm_index_width",
                                                            .UserId = userId
                                                            })
        ' VB's string-to-Integer conversion parses the text as a number and rounds, so a stored
        ' "320.6" reads back as 321.
        If Not String.IsNullOrWhiteSpace(_Option2) Then _Result.IndexPaneWidth = CType(_Option2, Integer)


        ' Thumbnail panel state, read under the same key SaveDocumentFormDisplayOptions writes.
        Dim _Option3 = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {
                                                            .OptionKey = "doc_frm_thumbnails_open",
                                                            .UserId = userId
                                                            })
        ' CType from String to Boolean accepts "True"/"False" and numeric text, so the "1" or "0"
        ' written by SaveDocumentFormDisplayOptions reads back as True or False. Text that is
        ' neither throws InvalidCastException.
        If Not String.IsNullOrWhiteSpace(_Option3) Then _Result.ThumbnailViewOpened = CType(_Option3, Boolean)

        ' Properties whose option was blank keep the defaults of a new
        ' DocumentFormInitializationInfo.
        Return _Result
    End Function

    ''' <summary>
    ''' Writes the three document-form settings for this user under the same keys that
    ''' GetDocumentFormInitializationInfo reads.
    ''' </summary>
    Public Sub SaveDocumentFormDisplayOptions(initializationinfo As DocumentFormInitializationInfo, userId As Integer)
        ' This builds its own UserProcessor and always passes _connectionString, even when it is
        ' blank. _LoadUserProcessor, by contrast, uses the parameterless constructor for a blank
        ' string.
        Dim _UserProcessor As New UserProcessor(_connectionString)
        ' The user lookup builds a processor per call because the local _UserProcessor is not
        ' cached.
        Dim _User = _UserProcessor.GetUserById(userId)
        ' An unknown user ID saves nothing and raises no error. The options are stored under the
        ' user's name, so a user record is needed.
        If _User Is Nothing Then
            ' Returning here skips all three SetOption calls, so nothing is partly saved for a
            ' missing user.
            Return
        End If

        ' The index width is always written, unlike the image width below.
        _utilitiesProcessor.Value.SetOption(New OptionCriteria() With {
                                            .OptionKey = "doc_frm_index_width",
                                            .OptionValue = initializationinfo.IndexPaneWidth.ToString(),
                                            .UserId = userId
                                             }, _User.UserName)

        ' The image width is nullable and is written only when it has a value. An unset width
        ' keeps the previously stored option instead of overwriting it, since an empty Nullable's
        ' ToString gives "".
        If initializationinfo.ImagePaneWidth.HasValue Then
            ' Example: ImagePaneWidth = 410 stores "410". Nothing skips this call and keeps the
            ' older stored value.
            _utilitiesProcessor.Value.SetOption(New OptionCriteria() With {
                                            .OptionKey = "doc_frm_image_width",
                                            .OptionValue = initializationinfo.ImagePaneWidth.ToString(),
                                            .UserId = userId
                                             }, _User.UserName)
        End If


        ' Convert.ToInt32 on a Boolean gives 1 or 0, so the option is stored as "1" or "0", which
        ' is the form GetDocumentFormInitializationInfo converts back.
        _utilitiesProcessor.Value.SetOption(New OptionCriteria() With {
                                            .OptionKey = "doc_frm_thumbnails_open",
                                            .OptionValue = Convert.ToInt32(initializationinfo.ThumbnailViewOpened).ToString(),
                                            .UserId = userId
                                             }, _User.UserName)
    End Sub

    ''' <summary>
    ''' Returns a String from the processor. Its content is defined there.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function TruncateDocumentDataWithChildren() As String
        Return _melriBexcessor.Value.TruncateDocumentDataWithChildren()
    End Function

    ''' <summary>
    ''' Related-from links for a batch of document IDs, through the related-document processor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetRelatedFromDocumentsByDocumentId(documentIds As List(Of Integer)) As List(Of RelatedFromDocument)
        ' The ID list goes through unchanged.
        Return _relatedMelriBexcessor.Value.GetRelatedFromDocumentsByDocumentId(documentIds)
    End Function

    ''' <summary>
    ''' Related-to counterpart of GetRelatedFromDocumentsByDocumentId.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetRelatedToDocumentsByDocumentId(documentIds As List(Of Integer)) As List(Of RelatedToDocument)
        ' The ID list goes through unchanged.
        Return _relatedMelriBexcessor.Value.GetRelatedToDocumentsByDocumentId(documentIds)
    End Function

    ''' <summary>
    ''' UI-shaped related-to rows for a single Long document ID.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Function GetRelatedToDocumentsForUI(documentId As Long) As List(Of RelatedToDocumentUI)
        ' Uses the related-document processor, not MelriBexcessor.
        Return _relatedMelriBexcessor.Value.GetRelatedToDocumentsForUI(documentId)
    End Function

    ''' <summary>
    ''' UI-shaped related-from rows, the mirror of GetRelatedToDocumentsForUI.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Function GetRelatedFromDocumentsForUI(documentId As Long) As List(Of RelatedFromDocumentUI)
        ' Uses the related-document processor, not MelriBexcessor.
        Return _relatedMelriBexcessor.Value.GetRelatedFromDocumentsForUI(documentId)
    End Function

    ''' <summary>
    ''' Builds the returns-screen settings: the assessor service type and connection details, the
    ''' user's departments, and the saved control state with unavailable departments blanked.
    ''' </summary>
    Public Function GetReturnDocumentFormInitializationInfo(userId As Integer) As ReturnDocumentsFormInitializationInfo
        ' Filled step by step below. Any property not set keeps the default of a new
        ' ReturnDocumentsFormInitializationInfo.
        Dim _Result As New ReturnDocumentsFormInitializationInfo
        ' Starts empty so that a blank service type leaves IsAssesorServiceDefined False.
        Dim _AssessorURL As String = String.Empty
        ' The service type is a global option, read with no UserId, unlike the per-user control
        ' state below.
        Dim _ServiceType = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {
                                                               .OptionKey = "ea_service_type"
                                                               })
        ' Read whether or not an assessor service is configured.
        _Result.OverrideDaysRemaining = _utilitiesProcessor.Value.GetOverrideDaysRemaining()
        ' Example: "eagle" selects Eagle, then reads ea_service_url. "Orion" selects Orion, then
        ' reads orion_service_url.
        If Not String.IsNullOrWhiteSpace(_ServiceType) Then
            ' Any non-blank value other than "Eagle", in any case, selects Orion. "EAGLE" gives
            ' Eagle; "Orion" or a misspelling gives Orion. A blank value leaves
            ' AssessorServiceType at its default and _AssessorURL empty.
            _Result.AssessorServiceType = If(_ServiceType.Equals("Eagle", StringComparison.OrdinalIgnoreCase), AssessorServiceTypes.Eagle, AssessorServiceTypes.Orion)


            ' Because the If above assigns either Eagle or Orion, exactly one of these two
            ' branches runs whenever the service type is non-blank.
            If _Result.AssessorServiceType = AssessorServiceTypes.Eagle Then
                ' Eagle's URL option key.
                _AssessorURL = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {
                                                                    .OptionKey = "ea_service_url"
                                                                    })
            ElseIf _Result.AssessorServiceType = AssessorServiceTypes.Orion Then
                ' Orion's URL option key.
                _AssessorURL = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {
                                                                    .OptionKey = "orion_service_url"
                                                                    })
            End If
        End If

        ' The service counts as defined only when the URL for the selected type is non-blank. With
        ' no service type the URL stays empty, so the whole assessor block below is skipped.
        _Result.IsAssesorServiceDefined = Not String.IsNullOrWhiteSpace(_AssessorURL)

        ' Per-user state string. The check further down skips it when it is Nothing.
        _Result.ControlState = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {
                                                                    .OptionKey = "rtn_doc_state",
                                                                    .UserId = userId
                                                                    })

        ' The user's department IDs, used below as the filter for the selection list.
        Dim _UserDepartments = _userProcessor.Value.GetUserDepartments(userId)
        ' Only the user's own departments are offered, with an empty first item added ahead of
        ' them. The loop below checks the saved state against this list.
        _Result.Departments = _departmentProcessor.Value.GetDepartmentsForSelection(New DepartmentCriteria() With
                                                                           {
                                                                           .DepartmentIDFilters = _UserDepartments,
                                                                            .IncludeAdditionalItemFirst = True,
                                                                           .AdditionalFirstItemText = String.Empty
                                                                           })


        ' Instrument groups, the image flag, the system user and the credentials are filled only
        ' when a service URL exists. Otherwise they keep their default values.
        If _Result.IsAssesorServiceDefined Then
            ' All instrument groups, through an empty InstrumentGroupCriteria.
            _Result.InstrumentGroups = _instrumentProcessor.Value.GetInstrumentGroupComboBoxItems(New InstrumentGroupCriteria())
            ' Passes True as the default value, so the include-images setting falls back to True
            ' under whatever rule GetBooleanOption applies.
            _Result.SendImagesToAssessor = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria() With {
                                                                                                                    .OptionKey = "ea_service_include_images",
                                                                                                                    .DefaultBooleanValue = True
                                                                                                                    })
            ' System user ID from the utilities processor, set only in this branch.
            _Result.SystemUserId = _utilitiesProcessor.Value.GetSystemUserId()
            ' Eagle gets a username and password, and Orion gets a site ID and user ID. The other
            ' pair stays unset.
            If _Result.AssessorServiceType = AssessorServiceTypes.Eagle Then
                ' Eagle credentials are two global options, read with no UserId.
                _Result.AssessorServicePassword = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {
                                                                                      .OptionKey = "ea_service_password"
                                                                                      })
                ' Username is read after the password. The order has no effect on the result.
                _Result.AssessorServiceUsername = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {
                                                                                      .OptionKey = "ea_service_username"
                                                                                      })
            ElseIf _Result.AssessorServiceType = AssessorServiceTypes.Orion Then
                ' Orion site ID, a global option.
                _Result.OrionSiteID = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {
                                                                          .OptionKey = "orion_service_siteid"
                                                                          })
                ' Orion user ID, a global option.
                _Result.OrionUserID = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {
                                                                          .OptionKey = "orion_service_userid"
                                                                          })
            End If
        End If



        ' ControlState is the user's saved screen state as '|'-separated name=value tokens, for
        ' example "cboDepartments=Recorder|chkAll=1". A saved department that is not in the user's
        ' department list below is blanked to "cboDepartments=", so the screen does not restore a
        ' department the user can no longer pick.
        If _Result.ControlState IsNot Nothing Then
            ' Example: "cboDepartments=Treasurer|chkAll=1", where Treasurer is not in Departments,
            ' becomes "cboDepartments=|chkAll=1".
            Dim _Tokens = _Result.ControlState.Split("|"c)
            If _Tokens.Length > 0 Then
                ' Walks every token, so more than one department token can be blanked in one call.
                For Each _Token In _Tokens
                    ' The match ignores case and looks for a substring, so any token whose name or
                    ' value contains "cbodepartments" is treated as the department entry. ToLower
                    ' uses the current culture.
                    If _Token.ToLower().Contains("cbodepartments") Then
                        ' Splits on every '=' in the token, which is why the count check below
                        ' matters.
                        Dim _Pieces = _Token.Split("="c)
                        ' Only tokens with exactly one '=' are checked. "cboDepartments=A=B"
                        ' splits into three pieces and is left unchanged, and so is a bare
                        ' "cboDepartments".
                        If _Pieces.Length = 2 Then
                            ' The second piece is the saved department's display text.
                            Dim _DepartmentName As String = _Pieces(1)
                            ' Department names match ignoring case. SingleOrDefault throws
                            ' InvalidOperationException if two departments have the same display
                            ' text, including text that differs only in case.
                            Dim _Department = _Result.Departments.SingleOrDefault(Function(dept) dept.DisplayText.Equals(_DepartmentName, StringComparison.OrdinalIgnoreCase))
                            ' Only an unmatched name is replaced. A name found among the user's
                            ' departments is left as saved.
                            If _Department Is Nothing Then
                                ' String.Replace swaps every occurrence of this token's text
                                ' anywhere in the state string, not only this token. _Tokens was
                                ' split from the earlier value, so the loop keeps walking the old
                                ' tokens while ControlState changes.
                                _Result.ControlState = _Result.ControlState.Replace(_Token, "cboDepartments=")
                            End If
                        End If
                    End If
                Next
            End If
        End If
        ' ControlState now has unavailable departments blanked, alongside the service, credential
        ' and department data gathered above.
        Return _Result
    End Function
    ''' <summary>
    ''' includePrivateImages is forwarded so the processor can decide whether private images count
    ''' toward the total.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetTotalImageCountForDocuments(documentIds As List(Of Integer), includePrivateImages As Boolean) As Integer
        Return _melriBexcessor.Value.GetTotalImageCountForDocuments(documentIds, includePrivateImages)
    End Function
    ''' <summary>
    ''' Both date bounds are nullable and go through as given. How Nothing is treated is up to the
    ''' processor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentsByDateDepartment(recordDateStart As Date?, recordDateEnd As Date?, departments As List(Of Integer)) As IEnumerable(Of DocumentDatesAndDepartmentEntity)
        Return _melriBexcessor.Value.GetDocumentsByDateDepartment(recordDateStart, recordDateEnd, departments)
    End Function
    ''' <summary>
    ''' ID, number and record date rows for one department.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentIdNumberRecordDateForDepartment(departmentId As Integer) As List(Of DocumentIdNumberRecordDate)
        Return _melriBexcessor.Value.GetDocumentIdNumberRecordDateForDepartment(departmentId)
    End Function

    ''' <summary>
    ''' Notes text for one document.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentNotes(documentID As Integer) As String
        Return _melriBexcessor.Value.GetDocumentNotes(documentID)
    End Function
    ''' <summary>
    ''' Returns Date?, so Nothing is possible.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetDocumentDate(documentID As Integer) As Date?
        Return _melriBexcessor.Value.GetDocumentDate(documentID)
    End Function
    ''' <summary>
    ''' Returns Date?, so Nothing is possible.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetReceivedDate(documentID As Integer) As Date?
        Return _melriBexcessor.Value.GetReceivedDate(documentID)
    End Function
    ''' <summary>
    ''' Returns the received-from text as a String.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetReceivedFrom(documentID As Integer) As String
        Return _melriBexcessor.Value.GetReceivedFrom(documentID)
    End Function
    ''' <summary>
    ''' Returns the return-to text as a String.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetReturnTo(documentID As Integer) As String
        Return _melriBexcessor.Value.GetReturnTo(documentID)
    End Function

    ''' <summary>
    ''' The processor method name differs: it calls GetReturnToCustomerByDocumentId.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetReturnToCustomer(documentID As Integer) As CustomerInfo
        Return _melriBexcessor.Value.GetReturnToCustomerByDocumentId(documentID)
    End Function
    ''' <summary>
    ''' Customer info by document ID. It is a separate lookup from the return-to customer.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetCustomerInfo(documentID As Integer) As CustomerInfo
        Return _melriBexcessor.Value.GetCustomerInfo(documentID)
    End Function
    ''' <summary>
    ''' Returns a method name for an ID.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetReturnMethodName(returnMethodId As Integer) As String
        Return _melriBexcessor.Value.GetReturnMethodName(returnMethodId)
    End Function
    ''' <summary>
    ''' Returns all return methods, unfiltered.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetReturnMethods() As List(Of DocumentReturnMethod)
        Return _melriBexcessor.Value.GetReturnMethods()
    End Function
    ''' <summary>
    ''' Combo items for return methods, filtered by criteria.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetReturnMethodsForSelection(criteria As ReturnMethodCriteria) As List(Of StandardComboBoxItem)
        Return _melriBexcessor.Value.GetReturnMethodsForSelection(criteria)
    End Function
    ''' <summary>
    ''' Returns all document sources, unfiltered.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetSources() As List(Of DocumentSource)
        Return _melriBexcessor.Value.GetSources()
    End Function
    ''' <summary>
    ''' Returns a source name for an ID.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetSourceName(sourceId As Integer) As String
        Return _melriBexcessor.Value.GetSourceName(sourceId)
    End Function
    ''' <summary>
    ''' Items in a date range, returned as SVQ removal entries.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetSVQsToPurge(beginDate As Date, endDate As Date) As List(Of SVQRemovalItem)
        Return _melriBexcessor.Value.GetSVQsToPurge(beginDate, endDate)
    End Function
    ''' <summary>
    ''' Returns description text for one document.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetUCCDescription(documentId As Integer) As String
        Return _melriBexcessor.Value.GetUCCDescription(documentId)
    End Function

    ''' <summary>
    ''' Returns the UserEntity associated with the document.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetUserForDocument(documentId As Integer) As UserEntity
        Return _melriBexcessor.Value.GetUserForDocument(documentId)
    End Function

    ''' <summary>
    ''' Label text for the vol/cert field.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function GetVolCertLabel() As String
        Return _melriBexcessor.Value.GetVolCertLabel()
    End Function
    ''' <summary>
    ''' Returns a String, not a Boolean. Callers get the processor's text as is.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function IsDocumentAssociatedWithReceipt(documentId As Integer) As String
        Return _melriBexcessor.Value.IsDocumentAssociatedWithReceipt(documentId)
    End Function

    ''' <summary>
    ''' Boolean answer from the processor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Function IsDocumentRelatedToProtectedDocument(documentId As Integer) As Boolean
        Return _melriBexcessor.Value.IsDocumentRelatedToProtectedDocument(documentId)
    End Function

    ''' <summary>
    ''' Takes criteria and returns a CheckoutResponse, not a bare Boolean.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function IsDocumentCheckedOut(checkoutCriteria As DocumentCheckoutCriteria) As CheckoutResponse
        Return _melriBexcessor.Value.IsDocumentCheckedOut(checkoutCriteria)
    End Function

    ''' <summary>
    ''' Both arguments are validated here before forwarding.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function IsDocumentNumberInUseForDepartment(documentNumberToCheck As String, departmentId As Integer) As Boolean
        ' Both guards run before the processor is touched.
        documentNumberToCheck.IsNotNullOrWhiteSpace("documentNumberToCheck")
        ' The department ID must be numeric and above zero, so 0 or a negative ID fails before the
        ' lookup.
        Argument.IsNumericAndGreaterThanZero(departmentId, "departmentId")
        ' Reached only when both guards pass.
        Return _melriBexcessor.Value.IsDocumentNumberInUseForDepartment(documentNumberToCheck, departmentId)
    End Function
    ''' <summary>
    ''' Reads the sync flag. Its Integer ID differs from the Long used by
    ''' IsDocumentFlaggedForiDocRemoval.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function IsDocumentFlaggedForIDoc(documentId As Integer) As Boolean
        Return _melriBexcessor.Value.IsDocumentFlaggedForIDoc(documentId)
    End Function

    ''' <summary>
    ''' Takes a Long ID. SetIDocRemovalFlag writes the flag this reads.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Function IsDocumentFlaggedForiDocRemoval(documentId As Long) As Boolean
        Return _melriBexcessor.Value.IsDocumentFlaggedForiDocRemoval(documentId)
    End Function
    ''' <summary>
    ''' Boolean public print queue check for one document.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function IsDocumentInPublicPrintQueue(documentId As Integer) As Boolean
        Return _melriBexcessor.Value.IsDocumentInPublicPrintQueue(documentId)
    End Function

    ''' <summary>
    ''' Receipt-wide check: true from the processor if any of the receipt's documents is queued.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function IsAnyReceiptDocumentInPublicPrintQueue(receiptId As Integer) As Boolean
        Return _melriBexcessor.Value.IsAnyReceiptDocumentInPublicPrintQueue(receiptId)
    End Function

    ''' <summary>
    ''' The public name differs from the processor's
    ''' SaveDataIntegrationWizardDocumentAndChildRecords. All seven arguments are forwarded in
    ''' order.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function SaveDataIntegrationWizardDocument(documentEntity As DocumentEntity, parties As List(Of PartyWithAddressAndPt55Party), legalEntities As List(Of LegalEntity), relatedDocumentEntity As RelatedDocumentEntity, pt55Entity As Pt55Entity, birthAndDeathEntity As BirthAndDeathEntity, removeChildRecords As Boolean) As String
        ' Returns the processor's String result as is.
        Return _melriBexcessor.Value.SaveDataIntegrationWizardDocumentAndChildRecords(documentEntity, parties, legalEntities, relatedDocumentEntity, pt55Entity, birthAndDeathEntity, removeChildRecords)
    End Function

    ''' <summary>
    ''' Makes two processor calls on the same cached MelriBexcessor: a read, then the save.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function SaveBookType(bookType As BookType, doValidation As Boolean) As SaveBookTypeResponse
        ' The current book label is fetched first and passed to SaveBookType, which costs a
        ' separate processor call on every save.
        Dim _BookLabel = _melriBexcessor.Value.GetBookLabel()
        ' The label read just before is passed as the third argument.
        Return _melriBexcessor.Value.SaveBookType(bookType, doValidation, _BookLabel)
    End Function

    ''' <summary>
    ''' Boolean answer from the processor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function HasAnyAutoBook() As Boolean
        Return _melriBexcessor.Value.HasAnyAutoBook()
    End Function

    ''' <summary>
    ''' Uses the related-document processor for the existence check.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function RelatedExists(documentId As Integer, relatedId As Integer) As Boolean
        Return _relatedMelriBexcessor.Value.RelatedExists(documentId, relatedId)
    End Function
    ''' <summary>
    ''' docIDToIgnore is forwarded so the processor can leave the document's own number out of the
    ''' check.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function IsPT55SequenceNumberUsed(sequenceNumber As String, docIDToIgnore As Integer) As Boolean
        Return _melriBexcessor.Value.IsPT55SequenceNumberUsed(sequenceNumber, docIDToIgnore)
    End Function

    ''' <summary>
    ''' Removes by ID through the document processor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Sub RemoveDocument(documentId As Integer)
        _melriBexcessor.Value.RemoveDocument(documentId)
    End Sub

    ''' <summary>
    ''' Removes one related link, identified by document ID and related document number.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Sub RemoveRelatedDocumentRecord(documentId As Integer, relatedDocNumber As String)
        _relatedMelriBexcessor.Value.RemoveRelatedDocumentRecord(documentId, relatedDocNumber)
    End Sub

    ''' <summary>
    ''' Has no coverage-exclusion attribute.
    ''' </summary>
    Public Sub RemovePT55(documentId As Integer)
        _melriBexcessor.Value.RemovePT55(documentId)
    End Sub

    ''' <summary>
    ''' Has no coverage-exclusion attribute. Pairs with RemovePT55.
    ''' </summary>
    Public Function HasPT55(documentId As Integer) As Boolean
        Return _melriBexcessor.Value.HasPT55(documentId)
    End Function

    ''' <summary>
    ''' Writes a new file number for the document.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Sub UpdateFileNumber(documentId As Integer, fileNumber As String)
        _melriBexcessor.Value.UpdateFileNumber(documentId, fileNumber)
    End Sub

    ''' <summary>
    ''' Takes a Long ID, unlike UpdateFileNumber.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Sub UpdateDocumentReturnToSelectionName(documentId As Long, returnToSelectionName As String)
        _melriBexcessor.Value.UpdateDocumentReturnToSelectionName(documentId, returnToSelectionName)
    End Sub

    ''' <summary>
    ''' The processor sets the timestamp. No time value is passed from here.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Sub UpdateLastModifiedDateToNow(documentId As Integer)
        _melriBexcessor.Value.UpdateLastModifiedDateToNow(documentId)
    End Sub
    ''' <summary>
    ''' Both lists go to the processor in a single call.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Sub UpdateSourcesAndReturnMethods(documentSources As List(Of DocumentSource), documentReturnMethods As List(Of DocumentReturnMethod))
        _melriBexcessor.Value.UpdateSourcesAndReturnMethods(documentSources, documentReturnMethods)
    End Sub
    ''' <summary>
    ''' Parent ID and SVQ number are forwarded in order.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Sub UpdateSVQSourceFromParentDocument(parentDocumentID As Integer, svqDocumentNumber As String)
        _melriBexcessor.Value.UpdateSVQSourceFromParentDocument(parentDocumentID, svqDocumentNumber)
    End Sub
    ''' <summary>
    ''' The processor method name differs: it calls ValidateDocumentReturnMethod.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function ValidateReturnMethod(returnMethod As DocumentReturnMethod) As List(Of ValidationItem)

        ' Returns the validation item list from the processor.
        Return _melriBexcessor.Value.ValidateDocumentReturnMethod(returnMethod)
    End Function
    ''' <summary>
    ''' Returns validation items for a source.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function ValidateDocumentSource(documentSource As DocumentSource) As List(Of ValidationItem)
        Return _melriBexcessor.Value.ValidateDocumentSource(documentSource)
    End Function
    ''' <summary>
    ''' The reset comes first. Event entries are built only from the documents it returns.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function FlagItemsForResyncing(criteria As DocumentResyncCriteria) As DocumentResyncResult
        ' ResetModifiedDate is called even when CountOnly is set. The result object is returned in
        ' both cases.
        Dim _Result = _melriBexcessor.Value.ResetModifiedDate(criteria)
        ' With CountOnly set, no event log entries are written.
        If Not criteria.CountOnly Then
            ' Collected in memory and written in one batch.
            Dim _Events As New List(Of EventLogEntity)
            ' Looked up once and shared by every event in the batch.
            Dim _MachineName = _GetMachineName()
            ' One entry per document in the reset result. Example: three documents give three
            ' entries with the same Reason and workstation.
            For Each _Document In _Result.Documents
                ' Each entry carries criteria.Reason as its details, the fixed ItemType Document and
                ' UserId 1 rather than a caller's user, and local time from Now, taken separately
                ' for each entry.
                Dim _EventEntity As New EventLogEntity() With {
                    .Title = "Modified",
                    .Details = criteria.Reason,
                    .ItemId = _Document.DocumentId,
                    .ItemType = EventItemTypes.Document,
                    .EventDateTime = Now,
                    .UserId = 1,
                    .Workstation = _MachineName
                }
                ' Nothing is written until the loop ends.
                _Events.Add(_EventEntity)
            Next
            ' All entries go in one call after the loop. An empty Documents list passes an empty
            ' list.
            _utilitiesProcessor.Value.AddEventLogEntities(_Events)
        End If

        ' The processor's result is returned unchanged, whether or not events were logged.
        Return _Result
    End Function
    ''' <summary>
    ''' Returns the processor's Boolean for the recycle args.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function RecycleDocuments(args As RecycleDocumentArgs) As Boolean
        Return _melriBexcessor.Value.RecycleDocuments(args)
    End Function
    ''' <summary>
    ''' Boolean answer from the processor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function WasDocumentReceipted(documentId As Integer) As Boolean
        Return _melriBexcessor.Value.WasDocumentReceipted(documentId)
    End Function
    ''' <summary>
    ''' Saves the entity through the document processor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Sub SaveDocument(documentEntity As DocumentEntity)
        _melriBexcessor.Value.SaveDocument(documentEntity)
    End Sub
    ''' <summary>
    ''' Saves the declaration entity.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Sub SaveMyDecDeclarationEntity(entity As MyDecDeclarationInfoEntity)
        _melriBexcessor.Value.SaveMyDecDeclarationEntity(entity)
    End Sub
    ''' <summary>
    ''' Nine arguments forwarded in order, including a resource path for the image files.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function SaveNewDocumentWithImages(imagesToAdd As List(Of DataIntegrationWizardImageToAdd), documentNumber As String, departmentId As Integer, documentNotes As String, documentDate As Date?, dateRecorded As Date, instrumentId As Integer, imageNameFormat As ImageFileNameFormat, resourcePath As String) As String

        ' Returns the processor's String result as is.
        Return _melriBexcessor.Value.SaveNewDocumentWithImages(imagesToAdd, documentNumber, departmentId, documentNotes, documentDate, dateRecorded, instrumentId, imageNameFormat, resourcePath)

    End Function
    ''' <summary>
    ''' Removes the document's images under the given resource path and returns the processor's
    ''' Boolean.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function DeleteDocumentImages(documentId As Integer, resourcePath As String) As Boolean
        Return _melriBexcessor.Value.DeleteDocumentImages(documentId, resourcePath)

    End Function

    ''' <summary>
    ''' pageNumber is Integer? in this overload, so Nothing can be passed.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function DoesPageExist(documentId As Integer, pageNumber As Integer?) As Boolean
        Return _melriBexcessor.Value.DoesPageExist(documentId, pageNumber)
    End Function

    ''' <summary>
    ''' Overload by number and department with a required page number.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function DoesPageExist(documentNumber As String, departmentId As Integer, pageNumber As Integer) As Boolean
        Return _melriBexcessor.Value.DoesPageExist(documentNumber, departmentId, pageNumber)
    End Function

    ''' <summary>
    ''' Removes existing images, then adds the new ones, in one processor call.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TRUSTED)>
    Public Function RemoveExistingImagesAndAddNew(documentId As Integer, resourcePath As String, imagesToAdd As List(Of DataIntegrationWizardImageToAdd)) As String
        Return _melriBexcessor.Value.RemoveExistingImagesAndAddNew(documentId, resourcePath, imagesToAdd)

    End Function
    ''' <summary>
    ''' Used only by FlagItemsForResyncing to fill each event's Workstation.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ENVIRONMENT_VARIABLES)>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Private Function _GetMachineName() As String
        ' Set on every path below before it is returned.
        Dim _Result As String
        ' Reading the environment can throw, for example SecurityException without permission. Any
        ' failure falls back to the machine name.
        Try
            ' In a Remote Desktop session, Windows sets CLIENTNAME to the connecting client's
            ' computer name, so the client's name is preferred over the server's.
            _Result = Environment.GetEnvironmentVariable("CLIENTNAME")
            ' A local console session reports "Console". Clearing it forces the MachineName
            ' fallback below.
            If _Result = "Console" Then _Result = ""
        Catch ex As Exception
            ' Clearing the value here also leads to the MachineName fallback.
            _Result = ""
        End Try

        ' GetEnvironmentVariable returns Nothing when the variable is unset, and VB's = on strings
        ' treats Nothing as equal to "". An unset variable therefore also falls back to
        ' Environment.MachineName.
        If _Result = "" Then
            ' Name of the machine this code runs on.
            _Result = Environment.MachineName
        End If

        ' Returns the client name, or this machine's name when no client name was found.
        Return _Result
    End Function
End Class
