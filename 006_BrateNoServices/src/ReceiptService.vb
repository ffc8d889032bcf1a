Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.ExportClasses.FeeStructures
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.InitializationInfo
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.POCO.Results
Imports BrateNo.Common.Reports.POCO
Imports BrateNo.Processors


''' <summary>
''' Thin facade over four processors that share one optional connection string. Most members forward
''' unchanged to the receipt processor. The account, utilities and security processors are reached
''' only by the initialization-info builders, so they are never constructed unless one of those
''' runs.
''' </summary>
Public Class ReceiptService

#Region " Private "

    ''' <summary>
    ''' Each constructor calls this before any instance method can run, so none of the four Lazy
    ''' fields is Nothing by the time a public method reads .Value. Creating the Lazy wrappers does
    ''' no work of its own, so building a ReceiptService does not construct any processor and cannot
    ''' fail because a processor constructor fails.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConstructorShouldNotBeTested)>
    Private Sub _InitializeProcessors()
        ' Each processor is built on its first .Value and then reused for the life of this service
        ' instance. Lazy(Of T) given only a factory is thread-safe (ExecutionAndPublication), so
        ' concurrent first calls still construct one processor. If a factory throws, that
        ' exception is cached and rethrown on every later .Value for that processor.
        _receiptProcessor = New Lazy(Of ReceiptProcessor)(Function() _LoadReceiptProcessor())
        ' Each lambda wraps a private loader, so the choice between the parameterless and the
        ' connection-string constructor is made in one method per processor type and not repeated
        ' at every call site.
        _accountProcessor = New Lazy(Of AccountProcessor)(Function() _LoadAccountProcessor())
        ' In the methods shown, GetReceiptAdjustmentInitializationInfo is the only reader of this
        ' processor, and it uses it for four GetBooleanOption calls.
        _utilitiesProcessor = New Lazy(Of UtilitiesProcessor)(Function() _LoadUtilitiesProcessor())
        ' In the methods shown, GetReceiptAdjustmentInitializationInfo is the only reader of this
        ' processor, and it uses it for its two IsUserAuthorized checks.
        _securityProcessor = New Lazy(Of SecurityProcessor)(Function() _LoadSecuirtyProcessor())
    End Sub

    ''' <summary>
    ''' Runs inside the Lazy factory, so on success it executes at most once per service instance.
    ''' An exception thrown here surfaces from the .Value read in whichever public method first
    ''' needed the account processor, not from the ReceiptService constructor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConstructorShouldNotBeTested)>
    Private Function _LoadAccountProcessor() As AccountProcessor
        ' Nothing, empty and whitespace-only strings all fall back to the parameterless
        ' constructor. Any other string is passed on unchanged. The other three loaders follow the
        ' same rule.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            ' Example: New ReceiptService() leaves _connectionString as Nothing, so this branch is
            ' taken. New ReceiptService("   ") also lands here, because a string of spaces counts
            ' as whitespace-only.
            Return New AccountProcessor()
        Else
            ' Reached only with a string that has at least one non-whitespace character. The value
            ' is not trimmed, so leading or trailing spaces reach the processor as given.
            Return New AccountProcessor(_connectionString)
        End If
    End Function

    ''' <summary>
    ''' Follows the same rule as _LoadAccountProcessor. Almost every public member reads this
    ''' processor, so it is normally the factory that runs first, on the first call of any method.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConstructorShouldNotBeTested)>
    Private Function _LoadReceiptProcessor() As ReceiptProcessor
        ' IsNullOrWhiteSpace also counts tabs and line breaks as blank, so a string that holds
        ' only those selects the parameterless constructor.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New ReceiptProcessor()
        Else
            ' The same string is passed to whichever of the four processors get built, so they all
            ' receive identical constructor input from one service instance.
            Return New ReceiptProcessor(_connectionString)
        End If
    End Function

    ''' <summary>
    ''' Same pattern for the security processor. It is built only when
    ''' GetReceiptAdjustmentInitializationInfo reaches its permission checks.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConstructorShouldNotBeTested)>
    Private Function _LoadSecuirtyProcessor() As SecurityProcessor
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New SecurityProcessor()
        Else
            Return New SecurityProcessor(_connectionString)
        End If
    End Function

    ''' <summary>
    ''' Same pattern for the utilities processor, which is used only to read boolean options.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConstructorShouldNotBeTested)>
    Private Function _LoadUtilitiesProcessor() As UtilitiesProcessor
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New UtilitiesProcessor()
        Else
            Return New UtilitiesProcessor(_connectionString)
        End If
    End Function

    ''' <summary>
    ''' Assigned in _InitializeProcessors and never reassigned in this class, so every call on one
    ''' instance reaches the same processor object once that object exists.
    ''' </summary>
    Private _receiptProcessor As Lazy(Of ReceiptProcessor)
    Private _accountProcessor As Lazy(Of AccountProcessor)
    Private _securityProcessor As Lazy(Of SecurityProcessor)
    Private _utilitiesProcessor As Lazy(Of UtilitiesProcessor)
    ''' <summary>
    ''' Set only by the connection-string constructor. The factories read it when a processor is
    ''' first used, not when the Lazy objects are created.
    ''' </summary>
    Private ReadOnly _connectionString As String

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Leaves _connectionString at Nothing, so every processor this instance builds uses its
    ''' parameterless constructor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConstructorShouldNotBeTested)>
    Public Sub New()
        ' Without this call each field would stay Nothing, and the first .Value access in any
        ' method would throw a NullReferenceException.
        _InitializeProcessors()
    End Sub

    ''' <summary>
    ''' Passing Nothing, an empty string or a blank string here behaves the same as the
    ''' parameterless constructor, because the loaders test the value with IsNullOrWhiteSpace.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConstructorShouldNotBeTested)>
    Public Sub New(connectionString As String)
        ' The field is ReadOnly, so every processor this instance creates sees this same value.
        _connectionString = connectionString
        ' No processor is created here, so a bad connection string cannot make this constructor
        ' fail. Any such problem first shows up on a method call.
        _InitializeProcessors()
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' A pure pass-through. The arguments go to the receipt processor and the returned string comes
    ''' back unchanged. Reading .Value constructs the receipt processor on the first call of any
    ''' such method on this instance.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function AddReceipt(receiptEntity As ReceiptEntity, receiptItemEntity As ReceiptItemEntity,
                               transactionEntities As List(Of TransactionEntity), documentId As Integer) As String
        ' No argument is checked here, neither the entities, the list nor documentId. Whatever
        ' validation happens is done by the processor.
        Return _receiptProcessor.Value.AddReceipt(receiptEntity, receiptItemEntity, transactionEntities, documentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetReceiptById(receiptId As Integer) As ReceiptEntity
        ' The entity is returned exactly as the processor gives it, with no mapping or null
        ' handling at this level.
        Return _receiptProcessor.Value.GetReceiptById(receiptId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetReceiptForDocument(docId As Integer, receiptId As Integer,
                                          canViewProtectedDocuments As Boolean) As ReceiptEntity
        ' canViewProtectedDocuments is decided by the caller. This method applies no permission
        ' check of its own and forwards the flag as given.
        Return _receiptProcessor.Value.GetReceiptForDocument(docId, receiptId, canViewProtectedDocuments)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Sub UpdateReceipt(ByRef receipt As ReceiptEntity)
        ' receipt is ByRef here. Because it is passed straight on, a reassignment made by the
        ' processor reaches this method's caller only if the processor's parameter is also ByRef.
        _receiptProcessor.Value.UpdateReceipt(receipt)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Sub UpdateReceiptInput(criteria As UpdateReceiptInputCriteria)
        ' criteria is not checked for Nothing here, unlike GetCashDrawers and the other Get
        ' methods that call Argument.IsNotNull.
        _receiptProcessor.Value.UpdateReceiptInput(criteria)
    End Sub

#End Region

#Region " AddFeeStructureEntities "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Sub AddFeeStructureEntities(feeStructureEntities As List(Of FeeStructureEntity))
        ' The whole list is handed over in one call. There is no per-item loop or filtering at
        ' this level.
        _receiptProcessor.Value.AddFeeStructureEntities(feeStructureEntities)
    End Sub

#End Region

#Region " AddMissingFeeInputsFromFeeStructureImport "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Sub AddMissingFeeInputsFromFeeStructureImport(feeInputsToAdd As List(Of FeeInputExport))
        ' .Value is read before the call, so even an empty or Nothing list constructs the receipt
        ' processor if it does not exist yet.
        _receiptProcessor.Value.AddMissingFeeInputsFromFeeStructureImport(feeInputsToAdd)
    End Sub

#End Region

#Region " AddEventLogReceiptDetail "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Sub AddEventLogReceiptDetail(receiptEvent As EventLogReceiptDetailsEntity)
        ' Returns nothing, so any failure in logging the receipt event reaches the caller only as
        ' an exception from the processor.
        _receiptProcessor.Value.AddEventLogReceiptDetail(receiptEvent)
    End Sub

#End Region

#Region " ConvertFeeInputCodeToName "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function ConvertFeeInputCodeToName(feeInputCode As Char) As String
        ' Takes the code as a Char, unlike DeleteFeeInput and DoesFeeInputExist, which take it as
        ' a String. A caller holding a string code must pass a single character here.
        Return _receiptProcessor.Value.ConvertFeeInputCodeToName(feeInputCode)
    End Function

#End Region

#Region " Delete "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function DeleteCashDrawer(cashDrawerId As Integer) As DeleteModelThatCanBeMadeInactiveResult
        ' Returns the processor's result object directly, so the outcome of the delete is decided
        ' and reported by the processor, not by this service.
        Return _receiptProcessor.Value.DeleteCashDrawer(cashDrawerId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function DeleteFeeInput(feeInputId As Integer, feeInputCode As String) As List(Of ValidationItem)
        ' Both the id and the code are forwarded. The returned validation list is the only result
        ' this method gives back.
        Return _receiptProcessor.Value.DeleteFeeInput(feeInputId, feeInputCode)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function DeleteFeeStructure(feeStructureId As Integer) As DeleteModelThatCanBeMadeInactiveResult
        ' Uses the same result type as DeleteCashDrawer, so callers can handle both deletes
        ' through one code path.
        Return _receiptProcessor.Value.DeleteFeeStructure(feeStructureId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function DeletePaymentType(paymentTypeID As Integer) As List(Of ValidationItem)
        ' Returns a validation list, while DeleteReceiptAdjustmentType below returns nothing.
        Return _receiptProcessor.Value.DeletePaymentType(paymentTypeID)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Sub DeleteReceiptAdjustmentType(receiptAdjustmentTypeID As Integer)
        ' As a Sub it gives the caller no validation list. A failure can reach the caller only as
        ' an exception.
        _receiptProcessor.Value.DeleteReceiptAdjustmentType(receiptAdjustmentTypeID)
    End Sub

#End Region

#Region " IsReceiptNumberUsed "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function IsReceiptNumberUsed(receiptNumber As String) As Boolean
        ' receiptNumber is neither trimmed nor checked here. The Boolean comes straight from the
        ' processor.
        Return _receiptProcessor.Value.IsReceiptNumberUsed(receiptNumber)
    End Function

#End Region

#Region " DoesFeeStructureRequirePagesInput "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function DoesFeeStructureRequirePagesInput(feeStructureId As Integer) As Boolean
        ' feeStructureId goes through unchanged. No lookup or caching of the answer happens in
        ' this service.
        Return _receiptProcessor.Value.DoesFeeStructureRequirePagesInput(feeStructureId)
    End Function

#End Region

#Region " DoesPoaHaveReceipt "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function DoesPoaHaveReceipt(poaId As Integer) As Boolean
        ' Keyed by poaId, the same kind of id that DeleteExistingPoaTransactions takes.
        Return _receiptProcessor.Value.DoesPoaHaveReceipt(poaId)
    End Function

#End Region

#Region " DeleteReceipt "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function DeleteReceipt(receiptId As Integer, reverseAutoNumber As Boolean) As Boolean
        ' reverseAutoNumber is passed through untouched. The Boolean result is the processor's
        ' own.
        Return _receiptProcessor.Value.DeleteReceipt(receiptId, reverseAutoNumber)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Sub DeleteExistingPoaTransactions(poaId As Integer)
        ' Returns nothing, so a caller that needs to know whether any transactions existed must
        ' ask the processor another way, for example through DoesPoaHaveReceipt.
        _receiptProcessor.Value.DeleteExistingPoaTransactions(poaId)
    End Sub

#End Region

#Region " Get "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetCashDrawers(criteria As CashDrawerCriteria) As List(Of CashDrawer)
        ' The argument check runs before .Value, so a rejected criteria does not construct the
        ' receipt processor. The other criteria checks below follow the same order.
        Argument.IsNotNull(criteria, "criteria")
        Return _receiptProcessor.Value.GetCashDrawers(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetCashDrawersForSelection(criteria As CashDrawerCriteria) As List(Of StandardComboBoxItem)
        Argument.IsNotNull(criteria, "criteria")
        ' Returns combo-box items rather than CashDrawer objects.
        ' GetReceiptAdjustmentInitializationInfo builds its drawer list through this same
        ' processor method, with its own criteria.
        Return _receiptProcessor.Value.GetCashDrawersForSelection(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetCashPaymentTypeID() As Integer
        ' Takes no input, and nothing is cached in this service, so each call goes to the
        ' processor again.
        Return _receiptProcessor.Value.GetCashPaymentTypeID()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetCustomFieldGroupsForDropDown(includeAdditionalItemFirst As Boolean,
                                                    additionalItemText As String) As List(Of StandardComboBoxItem)
        ' includeAdditionalItemFirst and additionalItemText are forwarded as a pair. This method
        ' does not look at the text, whatever the flag says.
        Return _receiptProcessor.Value.GetCustomFieldGroupsForDropDown(includeAdditionalItemFirst,
                                                                       additionalItemText)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConstructorShouldNotBeTested)>
    Public Overloads Function GetEditReceiptAdjustmentTypeInitializationInfo() _
        As EditReceiptAdjustmentTypeInitializationInfo
        ' Lookups for editing an adjustment type: refund-flagged payment types and active Revenue
        ' accounts. Each list is headed by an initial entry whose text is "". The first
        ' call also constructs the account processor.
        Dim initInfo As EditReceiptAdjustmentTypeInitializationInfo = New EditReceiptAdjustmentTypeInitializationInfo()
        ' Both criteria objects are created new here, so every property not set below keeps the
        ' value a new object starts with.
        Dim paymentTypeCriteria As PaymentTypeCriteria = New PaymentTypeCriteria()
        Dim accountCriteria As AccountCriteria = New AccountCriteria()
        paymentTypeCriteria.IncludeInitialEntry = True
        paymentTypeCriteria.InitialEntryText = ""
        paymentTypeCriteria.OnlyIncludeFlaggedAsRefund = True
        accountCriteria.IncludeInactive = False
        accountCriteria.RevenueAccountTypeFilter = RevenueAccountTypes.Revenue
        accountCriteria.IncludeInitialEntry = True
        accountCriteria.InitialEntryText = ""
        ' The receipt processor is read first. If that call throws, the account processor is not
        ' constructed by this call.
        initInfo.PaymentTypes = _receiptProcessor.Value.GetPaymentTypesForSelection(paymentTypeCriteria)
        ' Only the payment-type and revenue-account lists are filled. The other members of
        ' initInfo keep the values the new object starts with.
        initInfo.RevenueAccounts = _accountProcessor.Value.GetAccountsForSelection(accountCriteria)
        Return initInfo
    End Function

#End Region

#Region " GetPaymentsTypesForSelection "

    ''' <summary>
    ''' Unlike GetPaymentTypes, this method does not check criteria with Argument.IsNotNull.
    ''' </summary>
    Public Function GetPaymentTypesForSelection(criteria As PaymentTypeCriteria) As List(Of StandardComboBoxItem)
        Return _receiptProcessor.Value.GetPaymentTypesForSelection(criteria)
    End Function

    Public Function GetDistinctPaymentTypesForSelection(criteria As PaymentTypeCriteria) As List(Of StringValueComboBoxItem)
        ' Takes the same criteria type as GetPaymentTypesForSelection but returns
        ' StringValueComboBoxItem rather than StandardComboBoxItem.
        Return _receiptProcessor.Value.GetDistinctPaymentTypesForSelection(criteria)
    End Function

#End Region

#Region " GetFeeInputs "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetFeeInputs() As List(Of FeeInput)
        ' Takes no filter argument. The list the processor returns is passed back whole.
        Return _receiptProcessor.Value.GetFeeInputs()
    End Function

#End Region

#Region " GetFeeStructures "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetFeeStructures() As List(Of FeeStructure)
        ' GetFeeStructuresListInitializationInfo makes this same processor call when it builds its
        ' result.
        Return _receiptProcessor.Value.GetFeeStructures()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetFeeStructuresForDropDown(includeAdditionalItemFirst As Boolean, additionalItemText As String) _
        As List(Of StandardComboBoxItem)
        ' Takes the same flag and text pair as GetCustomFieldGroupsForDropDown, and forwards it
        ' the same way.
        Return _receiptProcessor.Value.GetFeeStructuresForDropDown(includeAdditionalItemFirst, additionalItemText)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConstructorShouldNotBeTested)>
    Public Function GetFeeStructuresListInitializationInfo() As FeeStructuresListInitializationInfo
        ' Three separate reads from the receipt processor. Fee inputs and fee structures are taken
        ' as returned, with no filtering in this method.
        Dim initInfo As FeeStructuresListInitializationInfo = New FeeStructuresListInitializationInfo()
        ' The nested info object is created here, before CustomFields is assigned on it, so that
        ' assignment lands on an object owned by this result.
        initInfo.FeeInputInputInitializationInfo = New EditFeeInputInitializationInfo()
        initInfo.FeeInputInputInitializationInfo.CustomFields = _receiptProcessor.Value.GetCustomFieldsForSelection(
            True)
        ' All three .Value reads in this method return the same processor instance, which is
        ' constructed at most once.
        initInfo.FeeInputs = _receiptProcessor.Value.GetFeeInputs()
        initInfo.FeeStructures = _receiptProcessor.Value.GetFeeStructures()
        Return initInfo
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConstructorShouldNotBeTested)>
    Public Function GetFeeInputSetupDataForExport(feeStructureIds As List(Of Integer)) As FeeSetupExport
        ' Both lists are fetched with the same feeStructureIds, so the exported inputs and
        ' structures cover the same selection.
        Dim exportSection As FeeSetupExport = New FeeSetupExport()
        ' An empty or Nothing feeStructureIds list is forwarded the same way to both export calls.
        ' Neither call's result is checked here.
        exportSection.FeeInputs = _receiptProcessor.Value.GetFeeInputsForExport(feeStructureIds)
        exportSection.FeeStructures = _receiptProcessor.Value.GetFeeStructuresForExport(feeStructureIds)
        Return exportSection
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetFeeItemIDsUsedForReceiptItem(receiptItemID As Integer) As List(Of Integer)
        ' receiptItemID is an Integer here, while GetFeeInputsForReceipt takes a receipt item id
        ' as a Long.
        Return _receiptProcessor.Value.GetFeeItemIDsUsedForReceiptItem(receiptItemID)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetFeeInputEntity(feeInputId As Integer) As FeeInputEntity
        ' Returns the processor's entity for the id as is, with no mapping at this level.
        Return _receiptProcessor.Value.GetFeeInputEntity(feeInputId)
    End Function

#End Region

#Region " GetFeeInputsForReceipt "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetFeeInputsForReceipt(receiptItemId As Long) As List(Of ReceiptInputEntity)
        ' receiptItemId is a Long here, while GetFeeItemIDsUsedForReceiptItem and GetFeeInputValue
        ' take receipt item ids as Integer.
        Return _receiptProcessor.Value.GetFeeInputsForReceipt(receiptItemId)
    End Function

#End Region

#Region " GetFeeItemsToBeViewedAsReceiptLineItems "

    ''' <summary>
    ''' receiptId is typed Object and is forwarded without conversion or check.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetFeeItemsToBeViewedAsReceiptLineItems(receiptId As Object) As List(Of FeeItemAsReceiptItem)
        Return _receiptProcessor.Value.GetFeeItemsToBeViewedAsReceiptLineItems(receiptId)
    End Function

#End Region

#Region " GetIdByNumber "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetIdByNumber(receiptNumber As String) As Integer
        ' This is the reverse lookup of GetReceiptNumberFromId. Both are direct pass-throughs.
        Return _receiptProcessor.Value.GetIdByNumber(receiptNumber)
    End Function

#End Region

#Region " GetMatchingFeeStructures "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetMatchingFeeStructures(feeStructureNamesToFind As List(Of String)) As List(Of String)
        ' Takes a list of names and returns a list of names. Which entries count as matching is
        ' decided by the processor.
        Return _receiptProcessor.Value.GetMatchingFeeStructures(feeStructureNamesToFind)
    End Function

#End Region

#Region " GetAccountsWithAdjustmentsOnlySummary "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetAccountsWithAdjustmentsOnlySummary(criteria As TransactionCriteria) _
        As List(Of RevenueAccountAdjustmentReportItem)
        Argument.IsNotNull(criteria, "criteria")
        ' TransactionCriteria is also the input of GetAdjustmentTotal, so one criteria object can
        ' drive both the summary list and the total.
        Return _receiptProcessor.Value.GetAccountsWithAdjustmentsOnlySummary(criteria)
    End Function

#End Region

#Region " GetReceiptReports "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetActiveReportsCustomReceipts() As List(Of ReceiptReportComboBoxItem)
        ' Takes no arguments, and no filtering happens at this level.
        Return _receiptProcessor.Value.GetActiveReportsCustomReceipts()
    End Function

#End Region

#Region " GetAdjustmentReceipt "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetAdjustmentReceipt(receiptId As Long) As AdjustmentReceipt
        ' receiptId is a Long here, but an Integer in GetReceiptById and GetVoidReceipt.
        Return _receiptProcessor.Value.GetAdjustmentReceipt(receiptId)
    End Function

#End Region

#Region " GetAdjustmentTotal "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetAdjustmentTotal(criteria As TransactionCriteria) As Decimal
        Argument.IsNotNull(criteria, "criteria")
        ' Returns a plain Decimal, not a nullable one as GetChargeTotalForDocument does.
        Return _receiptProcessor.Value.GetAdjustmentTotal(criteria)
    End Function

#End Region

#Region " GetPaymentTypes "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetPaymentTypes(criteria As PaymentTypeCriteria) As List(Of PaymentType)
        Argument.IsNotNull(criteria, "criteria")
        ' The checked criteria is passed on as the same object.
        Return _receiptProcessor.Value.GetPaymentTypes(criteria)
    End Function

#End Region

#Region " GetReceiptAdjustmentInitializationInfo "

    ''' <summary>
    ''' Builds the adjustment form's lookup lists, display options and the given user's void
    ''' permissions in one object. The first call constructs the receipt, utilities and security
    ''' processors of this instance if they do not exist yet.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConstructorShouldNotBeTested)>
    Public Function GetReceiptAdjustmentInitializationInfo(userId As Integer) As ReceiptAdjustmentFormInitializationInfo
        ' The result starts empty. Each lookup call and each option or permission check below
        ' fills exactly one of its properties.
        Dim initInfo As ReceiptAdjustmentFormInitializationInfo = New ReceiptAdjustmentFormInitializationInfo()
        ' Each lookup gets its own criteria object, so settings made for one list cannot leak into
        ' another.
        Dim adjTypeCriteria As ReceiptAdjustmentTypeCriteria = New ReceiptAdjustmentTypeCriteria()
        Dim paymentTypeCriteria As PaymentTypeCriteria = New PaymentTypeCriteria()
        Dim cashDrawerCriteria As CashDrawerCriteria = New CashDrawerCriteria()
        ' Adjustment types and payment types get a leading blank entry. Cash drawers get none,
        ' and inactive drawers are left out.
        adjTypeCriteria.IncludeInitialEntry = True
        adjTypeCriteria.InitialEntryText = ""
        paymentTypeCriteria.IncludeInitialEntry = True
        paymentTypeCriteria.InitialEntryText = ""
        ' Only payment types flagged as refund are offered for adjustments.
        paymentTypeCriteria.OnlyIncludeFlaggedAsRefund = True
        cashDrawerCriteria.IncludeInactive = False
        ' The three receipt-processor reads run first, so the utilities and security processors
        ' are constructed only after these calls succeed.
        initInfo.AdjustmentTypes = _receiptProcessor.Value.GetReceiptAdjustmentTypesForSelection(adjTypeCriteria)
        initInfo.CashDrawers = _receiptProcessor.Value.GetCashDrawersForSelection(cashDrawerCriteria)
        initInfo.PaymentTypes = _receiptProcessor.Value.GetPaymentTypesForSelection(paymentTypeCriteria)
        ' Each option is read by its key in a separate call. Changing a key string changes which
        ' stored option drives the form.
        initInfo.UseLongTimeFormat = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria() With {
                                                                               .OptionKey = "use_long_time_format"
                                                                               })
        initInfo.SetReceiptDateTimeOnSave = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria() With {
            .OptionKey = "receipttime_on_save"
        })
        ' Example for the next step: if both options are off and the property is still False, the
        ' result is Not False AndAlso Not False AndAlso Not False, which is True. With
        ' SetReceiptDateTimeOnSave on, the result is False.
        initInfo.SetReceiptDateTimeOnOpen = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria() With {
            .OptionKey = "default_receipttime"
        })
        ' This reads SetReceiptDateTimeOnSave and SetReceiptDateTimeOnOpen, so it must stay below
        ' the two option reads that fill them. It is True only when both options are off and the
        ' property still holds False at this point. If either option is on, it is False.
        initInfo.LeaveReceiptDateTimeBlank =
            Not initInfo.SetReceiptDateTimeOnSave AndAlso Not initInfo.SetReceiptDateTimeOnOpen AndAlso
            Not initInfo.LeaveReceiptDateTimeBlank
        ' This is filled from its own option read, after LeaveReceiptDateTimeBlank is computed.
        ' Neither blank flag's value feeds into the other.
        initInfo.LeaveReceiptTimeBlank = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria() With {
            .OptionKey = "default_receiptdate"
        })


        ' Permissions are resolved for userId when the form data is built. The two checks are
        ' independent calls, so a user may hold either right, both or neither.
        initInfo.CanVoidOwnAdjustment = _securityProcessor.Value.IsUserAuthorized(userId, "adj_void_own")
        ' userId is not validated here. It goes to both checks exactly as given.
        initInfo.CanVoidOthersAdjustment = _securityProcessor.Value.IsUserAuthorized(userId, "adj_void_otheruser")
        Return initInfo
    End Function

#End Region

#Region " GetReceiptAdjustmentTypes "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetReceiptAdjustmentTypes(criteria As ReceiptAdjustmentTypeCriteria) _
        As List(Of ReceiptAdjustmentType)
        ' criteria is not checked for Nothing here, unlike GetPaymentTypes.
        Return _receiptProcessor.Value.GetReceiptAdjustmentTypes(criteria)
    End Function

#End Region

#Region " GetReceiptReportFeeItems "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetReceiptReportFeeItems(receiptID As Integer) As List(Of ReceiptFeeItemBreakdown)
        ' The breakdown list is returned exactly as the processor builds it.
        Return _receiptProcessor.Value.GetReceiptReportFeeItems(receiptID)
    End Function

#End Region

#Region " GetReceiptTransactionsInfo "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetReceiptTransactionsInfo(receiptId As Integer) As List(Of VoidTransactionInfo)
        ' The list of void transaction info comes straight from the processor for this receipt id.
        Return _receiptProcessor.Value.GetReceiptTransactionsInfo(receiptId)
    End Function

#End Region

#Region " GetReceiptTypes "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetReceiptTypes(includeBlankEntryFirst As Boolean) As List(Of String)
        ' includeBlankEntryFirst is a single flag here, not the IncludeInitialEntry and
        ' InitialEntryText pair that the criteria objects use.
        Return _receiptProcessor.Value.GetReceiptTypes(includeBlankEntryFirst)
    End Function

#End Region

#Region " GetSupportReceiptDetails "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetSupportReceiptDetails(receiptId As Long, receiptType As ReceiptTypes) _
        As SupportReceiptDetails
        ' ReceiptDetails always holds exactly one entry, the single receipt's details. If the
        ' processor returns Nothing, that entry is Nothing; the list is not left empty.
        ' Transactions and items are fetched in separate calls.
        Dim receiptDetails As SupportReceiptDetails = New SupportReceiptDetails()
        ' A new list is created on every call, so results from separate calls never share a list.
        receiptDetails.ReceiptDetails = New List(Of SupportReceiptDetailsGridItem)()
        receiptDetails.ReceiptDetails.Add(_receiptProcessor.Value.GetSupportReceiptDetails(receiptId))
        ' All three processor reads use the same receiptId and run in this order, details first.
        receiptDetails.Transactions = _receiptProcessor.Value.GetSupportTransactionItemsForReciept(receiptId)
        receiptDetails.ReceiptDetailItems = _receiptProcessor.Value.GetSupportReceiptItemsForReceipt(receiptId)
        Return receiptDetails
    End Function

#End Region

#Region " GetUnmatchedFeeInputs "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetUnmatchedFeeInputs(feeInputCodesToCheck As List(Of String)) As List(Of String)
        Return _receiptProcessor.Value.GetUnmatchedFeeInputs(feeInputCodesToCheck)
    End Function

#End Region

#Region " GetVoidReceipt "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetVoidReceipt(receiptId As Integer) As VoidAdjustmentInitializationInfo
        ' Only VoidReceipt is filled. Other members of the result keep the values the new object
        ' starts with.
        Dim initInfo As VoidAdjustmentInitializationInfo = New VoidAdjustmentInitializationInfo()
        initInfo.VoidReceipt = _receiptProcessor.Value.GetVoidReceipt(receiptId)
        Return initInfo
    End Function

#End Region

#Region " IsReferenceRequiredForPaymentType "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function IsReferenceRequiredForPaymentType(paymentTypeId As Integer) As Boolean
        ' The answer comes from the processor on every call. Nothing is cached per payment type.
        Return _receiptProcessor.Value.IsReferenceRequiredForPaymentType(paymentTypeId)
    End Function

#End Region

#Region " RemoveReceipt "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Sub RemoveReceipt(receiptID As Integer)
        ' Takes only the id and returns nothing, while DeleteReceipt also takes reverseAutoNumber
        ' and returns a Boolean.
        _receiptProcessor.Value.RemoveReceipt(receiptID)
    End Sub

#End Region

#Region " IsRevenueAccountSetupForAdjustmentType "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function IsRevenueAccountSetupForAdjustmentType(adjustmentTypeId As Integer) As Boolean
        ' adjustmentTypeId goes through unchanged, and the Boolean comes straight back from the
        ' processor.
        Return _receiptProcessor.Value.IsRevenueAccountSetupForAdjustmentType(adjustmentTypeId)
    End Function

#End Region

#Region " Save "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function SaveCashDrawer(cashDrawer As CashDrawer, doValidation As Boolean) As List(Of ValidationItem)
        ' doValidation is forwarded. This layer never validates a cash drawer on its own.
        Return _receiptProcessor.Value.SaveCashDrawer(cashDrawer, doValidation)
    End Function

    ''' <summary>
    ''' As with UpdateReceipt, feeInput is only passed on here. Any replacement seen by the caller
    ''' comes from the processor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function SaveFeeInput(ByRef feeInput As FeeInput, doValidation As Boolean) As List(Of ValidationItem)
        Return _receiptProcessor.Value.SaveFeeInput(feeInput, doValidation)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function SaveFeeItem(feeItem As FeeItem, doValidation As Boolean) As List(Of ValidationItem)
        ' ValidateFeeItem below sends the same FeeItem type to the processor for validation only,
        ' with no save.
        Return _receiptProcessor.Value.SaveFeeItem(feeItem, doValidation)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function SaveFeeStructure(feeStructure As FeeStructure, doValidation As Boolean) As List(Of ValidationItem)
        ' doValidation is forwarded unchanged, as in the other Save methods.
        Return _receiptProcessor.Value.SaveFeeStructure(feeStructure, doValidation)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function SavePaymentType(paymentType As PaymentType, doValidation As Boolean) As List(Of ValidationItem)
        ' The validation list comes back from the processor unchanged.
        Return _receiptProcessor.Value.SavePaymentType(paymentType, doValidation)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function SaveReceipt(args As SaveReceiptArgs) As SaveReceiptResults
        ' args is not checked for Nothing here, unlike the adjustment passed to
        ' SaveReceiptAdjustment.
        Return _receiptProcessor.Value.SaveReceipt(args)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function SaveReceiptAdjustment(adjustment As AdjustmentReceipt, userId As Integer,
                                          workstation As String) As List(Of ValidationItem)
        ' Only adjustment is checked here. userId and workstation are forwarded without any check.
        Argument.IsNotNull(adjustment, "Adjustment")
        Return _receiptProcessor.Value.SaveReceiptAdjustment(adjustment, userId, workstation)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function SaveReceiptAdjustmentType(receiptAdjustmentType As ReceiptAdjustmentType,
                                              doValidation As Boolean) As List(Of ValidationItem)
        ' doValidation and the adjustment type go through unchanged.
        Return _receiptProcessor.Value.SaveReceiptAdjustmentType(receiptAdjustmentType, doValidation)
    End Function

#End Region

#Region " UpdateFeeItemActiveStatus "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Sub UpdateFeeItemActiveStatus(feeItemId As Integer, isActive As Boolean)
        ' isActive is applied by the processor. This method only forwards the id and the flag.
        _receiptProcessor.Value.UpdateFeeItemActiveStatus(feeItemId, isActive)
    End Sub

#End Region

#Region " ValidateFeeItem "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function ValidateFeeItem(feeItem As FeeItem) As List(Of ValidationItem)
        ' Returns the processor's validation list without saving anything at this level.
        Return _receiptProcessor.Value.ValidateFeeItem(feeItem)
    End Function

#End Region

#Region " VoidAdjustmentAndRelatedTransactions "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Sub VoidAdjustmentAndRelatedTransactions(args As VoidAdjustmentArgs)
        ' args is not checked here, and no permission is read. Void rights are gathered only in
        ' GetReceiptAdjustmentInitializationInfo.
        _receiptProcessor.Value.VoidAdjustmentAndRelatedTransactions(args)
    End Sub

#End Region

#Region " GetFeeInputValue "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetFeeInputValue(receiptItemId As Integer, code As String) As String
        ' Both the receipt item id and the code are forwarded, and the string value comes straight
        ' back.
        Return _receiptProcessor.Value.GetFeeInputValue(receiptItemId, code)
    End Function

#End Region

#Region " GetReturnMethods "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetReturnMethods(sourceId As Integer) As List(Of ReturnMethodEntity)
        ' sourceId goes through unchanged. The list of return methods is the processor's.
        Return _receiptProcessor.Value.GetReturnMethods(sourceId)
    End Function

#End Region

#Region " GetSources "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetSources() As List(Of SourceEntity)
        ' Takes no filter. The full list the processor returns is passed back.
        Return _receiptProcessor.Value.GetSources()
    End Function

#End Region

#Region " GetReturnMethod "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetReturnMethodPrintReturn(sourceName As String,
                                               returnMethodName As String) _
        As Boolean
        ' The source and the return method are identified by name, not by id, unlike
        ' GetReturnMethods, which takes sourceId.
        Return _receiptProcessor.Value.GetReturnMethodPrintReturn(sourceName, returnMethodName)
    End Function

#End Region

#Region " GetReceiptItemReturnTo "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetReceiptItemReturnTo(receiptItemReturnToId As Integer) _
        As ReceiptItemReturnToEntity
        ' Returns the processor's entity for the id as is.
        Return _receiptProcessor.Value.GetReceiptItemReturnTo(receiptItemReturnToId)
    End Function

#End Region

#Region " GetReceiptNumberFromId "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetReceiptNumberFromId(receiptId As Integer) As String
        ' This is the reverse lookup of GetIdByNumber.
        Return _receiptProcessor.Value.GetReceiptNumberFromId(receiptId)
    End Function

#End Region

#Region " GetUserForReceipt "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetUserForReceipt(receiptId As Integer) As UserEntity
        ' The user entity is returned as the processor gives it.
        Return _receiptProcessor.Value.GetUserForReceipt(receiptId)
    End Function

#End Region

#Region " GetReceiptInputFees "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetReceiptInputFees() As List(Of ReceiptInputFee)
        ' Takes no arguments. Nothing is filtered or cached here.
        Return _receiptProcessor.Value.GetReceiptInputFees()
    End Function

#End Region

#Region " GetReceiptInputFeesForDocument "

    Public Function GetReceiptInputFeesForDocument(documentId As Integer, currentUserName As String) _
        As Dictionary(Of String, String)
        ' currentUserName is forwarded unchanged. The string-to-string dictionary is returned as
        ' the processor builds it.
        Return _receiptProcessor.Value.GetReceiptInputFeesForDocument(documentId, currentUserName)
    End Function

#End Region

#Region " GetReceiptInputsForDocument "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetReceiptInputsForDocument(documentId As Integer) As List(Of ReceiptInputEntity)
        ' documentId goes through unchanged. The processor builds the list.
        Return _receiptProcessor.Value.GetReceiptInputsForDocument(documentId)
    End Function

#End Region

#Region " GetFeeInputsForFeeStructure "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetFeeInputsForFeeStructure(feeStructureId As Integer, includeInternalInputs As Boolean) _
        As List(Of FeeInputEntity)
        ' includeInternalInputs is passed through. GetFeeInputCodeForInternalType works with the
        ' internal-type enum separately.
        Return _receiptProcessor.Value.GetFeeInputsForFeeStructure(feeStructureId, includeInternalInputs)
    End Function

#End Region

#Region " GetFeeStructureName "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetFeeStructureName(feeStructureId As Integer) As String
        ' The name is returned as the processor gives it for the id.
        Return _receiptProcessor.Value.GetFeeStructureName(feeStructureId)
    End Function

#End Region

#Region " DoesFeeInputExist "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function DoesFeeInputExist(feeInputCode As String) As Boolean
        ' The code is passed as a String here, unlike ConvertFeeInputCodeToName, which takes a
        ' Char.
        Return _receiptProcessor.Value.DoesFeeInputExist(feeInputCode)
    End Function

#End Region

#Region " GetFeesWithFeeInput "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetFeesWithFeeInput(feeStructureId As Integer, feeInputCode As String) As List(Of String)
        ' Takes the same feeStructureId and feeInputCode pair as DeleteFeeInput and returns a list
        ' of strings from the processor.
        Return _receiptProcessor.Value.GetFeesWithFeeInput(feeStructureId, feeInputCode)
    End Function

#End Region

#Region " GetChargeTotalForDocument "

    ''' <summary>
    ''' The nullable result is forwarded unchanged, so Nothing and 0 remain distinct for the caller.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetChargeTotalForDocument(documentId As Integer) As Nullable(Of Decimal)
        ' documentId goes through unchanged, with no conversion of the result.
        Return _receiptProcessor.Value.GetChargeTotalForDocument(documentId)
    End Function

#End Region

#Region " GetFeeInputCodeForInternalType "

    ''' <summary>
    ''' feeStructureId may be Nothing. It is forwarded without a check.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceLevelMethodForNonSecureMethodsTestedAtProcessorLayer)>
    Public Function GetFeeInputCodeForInternalType(feeStructureId As Integer?,
                                                   feeInputInternalType As FeeInputInternalTypes) As List(Of String)
        ' The enum value is passed on as given. The list of codes comes straight back from the
        ' processor.
        Return _receiptProcessor.Value.GetFeeInputCodeForInternalType(feeStructureId, feeInputInternalType)
    End Function

#End Region

End Class
