' Applies receipting rules on top of a set of data-access objects. Many public members pass
' straight through to ReceiptDal, while members such as DeleteCashDrawer, SaveFeeStructure and
' SaveReceiptAdjustment check rules first and return ValidationItem lists, writing only when the
' list is empty. SaveReceipt is the main path: inside one context and transaction it writes the
' receipt header, then runs _ProcessReceiptItems over each entry in order, which resolves or
' creates the document, saves the receipt item, writes negative charge rows, saves fee inputs
' (possibly creating certificates and SVQ documents) and allocates payments against the charges.
' The payment position (index and amount left) is threaded by reference through every entry and
' then into the change and refund step, so entry order decides which payment covers which charge.
' Debit payoff, document deletions, number counters and event logs follow, and the whole save
' commits or rolls back as one.
Imports System.Text.RegularExpressions
Imports BrateNo.Common.Entities
Imports BrateNo.DataAccess.DAL
Imports BrateNo.DataAccess.Data
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Reports.POCO
Imports BrateNo.Common.Enums
Imports BrateNo.Common.ExportClasses.FeeStructures
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.POCO.Results
Imports BrateNo.Common.Core
Imports ExpEval

Public Class ReceiptProcessor

  ''' <summary>
  ''' Set only by the connection-string constructor. SaveReceipt and many helpers build their own
  ''' DAL objects and a BrateNoDataContext from this field, so with the parameterless constructor
  ''' those receive Nothing as their connection string.
  ''' </summary>
  Private ReadOnly _connectionString As String
  ''' <summary>
  ''' Shared DAL instances, built once per processor. DAL calls that accept a dbContext are handed
  ''' SaveReceipt's context and so write inside its transaction; calls made without one are not
  ''' given that context.
  ''' </summary>
  Private ReadOnly _receiptDal As ReceiptDal
  Private ReadOnly _transactionDal As TransactionDal
  Private ReadOnly _optionsDal As OptionsDal
  Private ReadOnly _utilitiesDal As UtilitiesDal
  Private ReadOnly _departmentDal As DepartmentDal
  Private ReadOnly _eventLogReceiptDetailsDal As EventLogReceiptDetailsDal
  Private ReadOnly _eventLogDal As EventLogDal

#Region " Constructors "
  ''' <summary>
  ''' Parameterless form: each shared DAL uses its own default constructor and _connectionString
  ''' stays Nothing.
  ''' </summary>
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoBusinessLogic)>
  Public Sub New()
    _receiptDal = New ReceiptDal()
    _eventLogDal = New EventLogDal()
    _optionsDal = New OptionsDal()
    _utilitiesDal = New UtilitiesDal()
    _departmentDal = New DepartmentDal()
    _eventLogReceiptDetailsDal = New EventLogReceiptDetailsDal()
    _transactionDal = New TransactionDal()
  End Sub

  ''' <summary>
  ''' Passes one connection string to every shared DAL and keeps it for the DALs and data context
  ''' that methods create later.
  ''' </summary>
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoBusinessLogic)>
  Public Sub New(connectionString As String)
    _connectionString = connectionString
    _receiptDal = New ReceiptDal(connectionString)
    _optionsDal = New OptionsDal(connectionString)
    _utilitiesDal = New UtilitiesDal(connectionString)
    _departmentDal = New DepartmentDal(connectionString)
    _eventLogReceiptDetailsDal = New EventLogReceiptDetailsDal(connectionString)
    _transactionDal = New TransactionDal(connectionString)
    _eventLogDal = New EventLogDal(connectionString)
  End Sub
#End Region

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetReceiptById(receiptId As Integer) As ReceiptEntity
    Return _receiptDal.GetReceiptById(receiptId)
  End Function

  ''' <summary>
  ''' Each entity goes to its own AddFeeStructureEntity call, in list order.
  ''' </summary>
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoBusinessLogic)>
  Public Sub AddFeeStructureEntities(feeStructureEntities As List(Of FeeStructureEntity))
    For Each feeStructureEntity As FeeStructureEntity In feeStructureEntities
      _receiptDal.AddFeeStructureEntity(feeStructureEntity)
    Next
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Sub AddEventLogReceiptDetail(receiptEvent As EventLogReceiptDetailsEntity)
    _eventLogReceiptDetailsDal.InsertLog(receiptEvent)
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Sub UpdateReceipt(ByRef receipt As ReceiptEntity)
    _receiptDal.UpdateReceipt(receipt)
  End Sub

  ''' <summary>
  ''' Copies each imported FeeInputExport into a new FeeInputEntity field by field, with the
  ''' export's CustomField going into CustomFieldID, and adds it through ReceiptDal. No check for an
  ''' existing code is made here.
  ''' </summary>
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoBusinessLogic)>
  Public Sub AddMissingFeeInputsFromFeeStructureImport(feeInputsToAdd As List(Of FeeInputExport))
    For Each feeInput As FeeInputExport In feeInputsToAdd
      Dim bratenoFeeInput As New FeeInputEntity()
      bratenoFeeInput.Code = feeInput.Code
      bratenoFeeInput.CustomFieldID = feeInput.CustomField
      bratenoFeeInput.InternalType = feeInput.InternalType
      bratenoFeeInput.LookupGroup = feeInput.LookupGroup
      bratenoFeeInput.MaxLength = feeInput.MaxLength
      bratenoFeeInput.Name = feeInput.Name
      bratenoFeeInput.SortOrder = feeInput.SortOrder
      bratenoFeeInput.Type = feeInput.Type
      _receiptDal.AddFeeInputEntity(bratenoFeeInput)
    Next
  End Sub

  ''' <summary>
  ''' Maps a fee input type code to its display name. Matching is exact and case-sensitive, so "B"
  ''' or "tm " falls to "Undefined"; the argument is first passed to Argument.IsNotNullOrWhiteSpace.
  ''' </summary>
  Public Function ConvertFeeInputCodeToName(feeInputCode As String) As String
    Argument.IsNotNullOrWhiteSpace(feeInputCode, "feeInputCode")
    Dim feeInputType As String
    Select Case feeInputCode
      Case "b"
        feeInputType = "Boolean"
      Case "d"
        feeInputType = "Date"
      Case "i"
        feeInputType = "Integer"
      Case "n"
        feeInputType = "Numeric"
      Case "t"
        feeInputType = "Text"
      Case "tm"
        feeInputType = "Time"
      Case "p"
        feeInputType = "Party"
      Case Else
        feeInputType = "Undefined"
    End Select
    Return feeInputType
  End Function

  ''' <summary>
  ''' When only a start date is given, EndDate = Now is written onto the caller's criteria object
  ''' itself, so the query runs up to the current time and the caller sees the filled value. With no
  ''' BeginDate, or both dates set, the criteria go through unchanged.
  ''' </summary>
  Public Function GetAccountsWithAdjustmentsOnlySummary(criteria As TransactionCriteria) As List(Of RevenueAccountAdjustmentReportItem)

    If criteria.BeginDate.HasValue AndAlso Not criteria.EndDate.HasValue Then
      criteria.EndDate = Now

    End If
    Return _receiptDal.GetAccountsWithAdjustmentsOnlySummary(criteria)

  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetActiveReportsCustomReceipts() As List(Of ReceiptReportComboBoxItem)
    Return _receiptDal.GetActiveReportsCustomReceipts()
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetAdjustmentReceipt(receiptId As Long) As AdjustmentReceipt
    Return _receiptDal.GetAdjustmentReceipt(receiptId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetAdjustmentTotal(criteria As TransactionCriteria) As Decimal
    Return _receiptDal.GetAdjustmentTotal(criteria)
  End Function

  ''' <summary>
  ''' Two separate checks feed the result. Users linked to the drawer block both deletion and making
  ''' it inactive (CanDisable False); receipts linked to it block deletion only, so CanDisable stays
  ''' True and the caller may disable the drawer instead. The drawer is deleted only when neither
  ''' check added an item.
  ''' </summary>
  Public Function DeleteCashDrawer(cashDrawerId As Integer) As DeleteModelThatCanBeMadeInactiveResult

    Dim deleteResult As New DeleteModelThatCanBeMadeInactiveResult()
    deleteResult.ValidationItems = New List(Of ValidationItem)()
    deleteResult.CanDisable = True

    If _receiptDal.DoesCashDrawerHaveUsersAssociated(cashDrawerId) Then
      deleteResult.ValidationItems.Add(New ValidationItem("This cash drawer is associated with one or more users and cannot be deleted or made inactive.", ErrorSeverity.Blocking))
      deleteResult.CanDisable = False
    End If

    If _receiptDal.DoesCashDrawerHaveReceiptsAssociated(cashDrawerId) Then
      deleteResult.ValidationItems.Add(New ValidationItem("This cash drawer is associated with one or more receipts and cannot be deleted.", ErrorSeverity.Blocking))
    End If

    If Not deleteResult.ValidationItems.Any() Then
      _receiptDal.DeleteCashDrawer(cashDrawerId)
    End If

    Return deleteResult

  End Function

  ''' <summary>
  ''' Usage is checked by feeinputCode but the delete is by feeInputId, so both must describe the
  ''' same fee input. A code used by any fee structure returns one blocking item and nothing is
  ''' deleted; otherwise the list comes back empty after the delete.
  ''' </summary>
  Public Function DeleteFeeInput(feeInputId As Integer, feeinputCode As String) As List(Of ValidationItem)


    Dim isInUse As Boolean = _receiptDal.IsFeeInputUsedInAnyFeeStructures(feeinputCode)
    Dim validationItems As New List(Of ValidationItem)()

    If isInUse Then
      validationItems.Add(New ValidationItem("This Fee Input is is used on one or more fee items and cannot be deleted.", ErrorSeverity.Blocking))
    End If

    If Not validationItems.Any() Then
      _receiptDal.DeleteFeeInput(feeInputId)
    End If

    Return validationItems

  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Sub DeleteFeeItem(feeItemId As Integer)
    _receiptDal.DeleteFeeItem(feeItemId)
  End Sub

  ''' <summary>
  ''' Same pattern as DeleteCashDrawer: department instruments block both deletion and disabling,
  ''' while fee items used in transactions block deletion only and leave CanDisable True. On success
  ''' the structure row is deleted first, then its fee items.
  ''' </summary>
  Public Function DeleteFeeStructure(feeStructureId As Integer) As DeleteModelThatCanBeMadeInactiveResult

    Dim deleteResult As New DeleteModelThatCanBeMadeInactiveResult()
    deleteResult.ValidationItems = New List(Of ValidationItem)()
    deleteResult.CanDisable = True

    If _receiptDal.IsFeeStructureAssociatedWithDepartmentInstruments(feeStructureId) Then
      deleteResult.ValidationItems.Add(New ValidationItem("This Fee Structure is associated with one or more department instruments and cannot be deleted or disabled.", ErrorSeverity.Blocking))
      deleteResult.CanDisable = False
    End If

    If _receiptDal.IsFeeStructureUsedInTransactions(feeStructureId) Then
      deleteResult.ValidationItems.Add(New ValidationItem("This Fee Structure contains fee items that are used in transactions and cannot be deleted.", ErrorSeverity.Blocking))
    End If

    If Not deleteResult.ValidationItems.Any() Then
      _receiptDal.DeleteFeeStructure(feeStructureId)
      _receiptDal.DeleteFeeItemsForFeeStructure(feeStructureId)
    End If

    Return deleteResult
  End Function

  ''' <summary>
  ''' Deletion is blocked only by a link to an adjustment type; an empty result means the payment
  ''' type was deleted.
  ''' </summary>
  Public Function DeletePaymentType(paymentTypeId As Integer) As List(Of ValidationItem)
    Dim validationItems As New List(Of ValidationItem)()

    Dim isAssociatedWithAdjustmentType As Boolean = _receiptDal.IsPaymentTypeAssociatedWithAdjustmentType(paymentTypeId)

    If isAssociatedWithAdjustmentType Then
      validationItems.Add(New ValidationItem("This payment type is associated with one or more Adjustment Types and cannot be deleted.", ErrorSeverity.Blocking))
    End If

    If Not validationItems.Any() Then
      _receiptDal.DeletePaymentType(paymentTypeId)
    End If

    Return validationItems
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Sub DeleteReceiptAdjustmentType(receiptAdjustmentTypeID As Integer)
    _receiptDal.DeleteReceiptAdjustmentType(receiptAdjustmentTypeID)
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function DeleteReceipt(receiptId As Integer, reverseAutoNumber As Boolean) As Boolean
    Return _receiptDal.DeleteReceipt(receiptId, reverseAutoNumber)
  End Function


  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Sub DeleteExistingPoaTransactions(poaId As Integer)
    _receiptDal.DeleteExistingPoaTransactions(poaId)
  End Sub

  ''' <summary>
  ''' Spreads each debit payoff amount of this receipt over the customer's POA balances in the order
  ''' GetPOAReceiptItems returns them, writing one "On Account" transaction per balance used.
  ''' poaMarker (1-based index into transItems) and payoffValue (what is left of the current
  ''' balance) start at 0 and carry over from one payoff item to the next, so a balance only partly
  ''' used by one item is drawn on first by the next. When balances run out the loop stops and the
  ''' rest of that item's amount gets no transaction.
  ''' </summary>
  Private Sub _DoDebitPayoff(customerId As Integer, receiptId As Integer, receiptItems As List(Of SaveReceiptItem), dbContext As BrateNoDataContext)

    Dim debitPayoffs As List(Of ReceiptDebitPayoff),
        transItems As List(Of ReceiptPOABalance),
        payoffValue As Decimal,
        poaMarker As Integer,
        transType As String,
        accountId As Integer,
        transactionEntity As TransactionEntity,
        poaActivityItem As ReceiptPOABalance,
        poaPayoff As Decimal

    transItems = _transactionDal.GetPOAReceiptItems(customerId, False, dbContext)

    debitPayoffs = _transactionDal.GetDebitPayoffItems(receiptId, dbContext)

    For Each debitPayoffItem As ReceiptDebitPayoff In debitPayoffs
      ' EntryID is looked up from the saved receipt items by ReceiptItemID; it is 0 when no item
      ' matches.
      debitPayoffItem.EntryID = _GetEntryID(debitPayoffItem.ReceiptItemID, receiptItems)
      ' The payoff is handled as a positive amount whatever sign Total has; a zero total writes
      ' nothing.
      poaPayoff = Math.Abs(debitPayoffItem.Total)
      If poaPayoff > 0 Then

        transType = debitPayoffItem.TransactionType
        accountId = debitPayoffItem.AccountID

        While True

          ' Moves to the next POA balance at the very start (marker 0) or when the current balance
          ' is used up. Example: balances [40, 30] and payoffs [50, 10]: the first payoff takes 40
          ' from balance 1 and 10 from balance 2, leaving 20; the second payoff takes 10 of that,
          ' leaving 10 for any later item.
          If poaMarker = 0 Or payoffValue = 0 Then

            poaMarker += 1

            If poaMarker <= transItems.Count Then
              poaActivityItem = transItems(poaMarker - 1)
              payoffValue = poaActivityItem.Balance
            Else
              Exit While
            End If

          End If

          ' The balance covers the rest of the payoff: write the remaining payoff against it, keep
          ' what is left of the balance for the next item, and finish this item.
          If payoffValue >= poaPayoff Then

            transactionEntity = New TransactionEntity()

            transactionEntity.ReceiptId = receiptId
            transactionEntity.ReceiptItemId = debitPayoffItem.ReceiptItemID
            transactionEntity.AccountId = accountId
            transactionEntity.Amount = poaPayoff
            transactionEntity.DocumentId = debitPayoffItem.DocumentID
            transactionEntity.TransactionType = transType
            transactionEntity.PaymentType = "On Account"
            transactionEntity.RefTransId = 0
            transactionEntity.POAReceiptId = poaActivityItem.POAReceiptID
            transactionEntity.ReceiptVoid = False
            transactionEntity.CreatedDateStamp = Now

            _transactionDal.AddTransaction(transactionEntity, dbContext)

            payoffValue -= poaPayoff
            poaPayoff = 0
            Exit While

          ElseIf payoffValue > 0 Then

            ' The balance is smaller than the payoff: use all of it, reduce the payoff by that
            ' much, and loop to fetch the next balance.
            transactionEntity = New TransactionEntity()

            transactionEntity.ReceiptId = receiptId
            transactionEntity.ReceiptItemId = debitPayoffItem.ReceiptItemID
            transactionEntity.AccountId = accountId
            transactionEntity.Amount = payoffValue
            transactionEntity.DocumentId = debitPayoffItem.DocumentID
            transactionEntity.TransactionType = transType
            transactionEntity.PaymentType = "On Account"
            transactionEntity.RefTransId = 0
            transactionEntity.POAReceiptId = poaActivityItem.POAReceiptID
            transactionEntity.ReceiptVoid = False
            transactionEntity.CreatedDateStamp = Now

            _transactionDal.AddTransaction(transactionEntity, dbContext)

            poaPayoff -= payoffValue
            payoffValue = 0

          End If

        End While

      End If

    Next

  End Sub
  ''' <summary>
  ''' Linear search of the saved items for the given ReceiptItemId; returns the first match's
  ''' EntryId, or 0 when nothing matches or the list is empty.
  ''' </summary>
  Public Function _GetEntryID(receiptItemId As Integer, saveReceiptItems As List(Of SaveReceiptItem)) As Integer

    Dim entryID As Integer = 0

    For Each i As SaveReceiptItem In saveReceiptItems
      If i.ReceiptItemId = receiptItemId Then
        entryID = i.EntryId
        Exit For
      End If
    Next

    Return entryID

  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function IsReceiptNumberUsed(receiptNumber As String) As Boolean
    Return _receiptDal.IsReceiptNumberUsed(receiptNumber)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function DoPaymentTypesHaveDefaultRefundTypeSet(paymentTypeIdToExclude As Integer) As Boolean
    Return _receiptDal.DoPaymentTypesHaveDefaultRefundTypeSet(paymentTypeIdToExclude)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function DoPaymentTypesHaveNonChargeDefaultSet(paymentTypeIdToExclude As Integer) As Boolean
    Return _receiptDal.DoPaymentTypesHaveNonChargeDefaultSet(paymentTypeIdToExclude)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function DoesFeeStructureRequirePagesInput(feeStructureId As Integer) As Boolean
    Return _receiptDal.DoesFeeStructureRequirePagesInput(feeStructureId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function DoesPoaHaveReceipt(poaId As Integer) As Boolean
    Return _receiptDal.DoesPoaHaveReceipt(poaId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetCashDrawers(cashDrawerCriteria As CashDrawerCriteria) As List(Of CashDrawer)
    Return _receiptDal.GetCashDrawers(cashDrawerCriteria)
  End Function

  ''' <summary>
  ''' When an initial entry is requested, a blank InitialEntryText is replaced with "Select Cash
  ''' Drawer" on the criteria object itself, and that entry is inserted at index 0 with value 0
  ''' ahead of the DAL's drawers.
  ''' </summary>
  Public Function GetCashDrawersForSelection(criteria As CashDrawerCriteria) As List(Of StandardComboBoxItem)
    Dim cashDrawers As List(Of StandardComboBoxItem) = _receiptDal.GetCashDrawersForSelection(criteria)
    If criteria.IncludeInitialEntry Then
      If String.IsNullOrWhiteSpace(criteria.InitialEntryText) Then
        criteria.InitialEntryText = "Select Cash Drawer"
      End If
      cashDrawers.Insert(0, New StandardComboBoxItem(0, criteria.InitialEntryText))
    End If
    Return cashDrawers
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetCashPaymentTypeID() As Integer
    Return _receiptDal.GetCashPaymentTypeID()
  End Function

  ''' <summary>
  ''' The optional blank choice has value 0 and empty text and sits ahead of the DAL's items.
  ''' </summary>
  Public Function GetCustomFieldsForSelection(includeBlankInitialEntry As Boolean) As List(Of StandardComboBoxItem)
    Dim customFields As List(Of StandardComboBoxItem) = _receiptDal.GetCustomFieldsForSelection()
    If includeBlankInitialEntry Then
      Dim blankEntry As New StandardComboBoxItem(0, String.Empty)
      customFields.Insert(0, blankEntry)
    End If
    Return customFields
  End Function

  ''' <summary>
  ''' additionalItemText is used as given, even when empty, with value 0 at index 0.
  ''' </summary>
  Public Function GetCustomFieldGroupsForDropDown(includeAdditionalItemFirst As Boolean, additionalItemText As String) As List(Of StandardComboBoxItem)
    Dim customFieldGroups As List(Of StandardComboBoxItem) = _receiptDal.GetCustomFieldGroupsForSelection()
    If includeAdditionalItemFirst Then
      Dim additionalItem As New StandardComboBoxItem(0, additionalItemText)
      customFieldGroups.Insert(0, additionalItem)
    End If
    Return customFieldGroups
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetFeeItemEntitiesForFeeStructure(feeStructureId As Integer) As List(Of FeeItemEntity)
    Return _receiptDal.GetFeeItemEntitiesForFeeStructure(feeStructureId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetFeeItemIDsUsedForReceiptItem(receiptItemID As Integer) As List(Of Integer)
    Return _receiptDal.GetFeeItemIDsUsedForReceiptItem(receiptItemID)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetFeeInputsForReceipt(receiptItemId As Long) As List(Of ReceiptInputEntity)
    Return _receiptDal.GetFeeInputsForReceipt(receiptItemId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetFeeInputValue(receiptItemId As Integer, code As String) As String
    Return _receiptDal.GetFeeInputValue(receiptItemId, code)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetFeeItemsToBeViewedAsReceiptLineItems(receiptId) As List(Of FeeItemAsReceiptItem)
    Return _receiptDal.GetFeeItemsToBeViewedAsReceiptLineItems(receiptId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetFeeStructures() As List(Of FeeStructure)
    Return _receiptDal.GetFeeStructures()
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetFeeInputEntity(feeInputId As Integer) As FeeInputEntity
    Return _receiptDal.GetFeeInputEntity(feeInputId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetFeeInputs() As List(Of FeeInput)
    Return _receiptDal.GetFeeInputs()
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetFeeInputsForExport(feeStructureIds As List(Of Integer)) As List(Of FeeInputExport)
    ' Two lookups: first the fee input codes used by the given structures, then the export rows
    ' for those codes; the variable named feeInputIds holds those codes.
    Dim feeInputIds As List(Of String) = _receiptDal.GetFeeInputCodesForFeeStructures(feeStructureIds)
    Dim result As List(Of FeeInputExport) = _receiptDal.GetFeeInputsForExport(feeInputIds)
    Return result
  End Function


  ''' <summary>
  ''' Same leading-entry pattern with value 0; additionalItemText is not defaulted.
  ''' </summary>
  Public Function GetFeeStructuresForDropDown(includeAdditionalItemFirst As Boolean, additionalItemText As String) As List(Of StandardComboBoxItem)
    Dim feeStructures As List(Of StandardComboBoxItem) = _receiptDal.GetFeeStructuresForDropDown()
    If includeAdditionalItemFirst Then
      feeStructures.Insert(0, New StandardComboBoxItem(0, additionalItemText))
    End If
    Return feeStructures
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetFeeStructuresForExport(feeStructureIds As List(Of Integer)) As List(Of FeeStructureExport)
    Return _receiptDal.GetFeeStructuresForExport(feeStructureIds)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetIdByNumber(receiptNumber As String) As Integer
    Return _receiptDal.GetIdByNumber(receiptNumber)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetMatchingFeeStructures(feeStructureNamesToFind As List(Of String)) As List(Of String)
    Return _receiptDal.GetMatchingFeeStructures(feeStructureNamesToFind)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetPaymentTypes(criteria As PaymentTypeCriteria) As List(Of PaymentType)
    Return _receiptDal.GetPaymentTypes(criteria)
  End Function

  ''' <summary>
  ''' Unlike GetCashDrawersForSelection, InitialEntryText is used as given here, even when blank.
  ''' </summary>
  Public Function GetPaymentTypesForSelection(criteria As PaymentTypeCriteria) As List(Of StandardComboBoxItem)
    Dim paymentTypes As List(Of StandardComboBoxItem) = _receiptDal.GetPaymentTypesForSelection(criteria)
    If criteria.IncludeInitialEntry Then
      paymentTypes.Insert(0, New StandardComboBoxItem With {
       .DisplayText = criteria.InitialEntryText,
       .Value = 0
     })
    End If
    Return paymentTypes
  End Function

  ''' <summary>
  ''' Sorts the DAL's distinct payment types by DisplayText. The optional first entry is
  ''' string-valued, so its Value is the same text as its DisplayText rather than 0. Only
  ''' IncludeInitialEntry and InitialEntryText are read from criteria.
  ''' </summary>
  Public Function GetDistinctPaymentTypesForSelection(criteria As PaymentTypeCriteria) As List(Of StringValueComboBoxItem)
    Dim paymentTypes As List(Of StringValueComboBoxItem) = _receiptDal.GetDistinctPaymentTypes()
    Dim result = paymentTypes.OrderBy(Function(i) i.DisplayText).ToList
    If criteria.IncludeInitialEntry Then
      result.Insert(0, New StringValueComboBoxItem With {
       .DisplayText = criteria.InitialEntryText,
       .Value = criteria.InitialEntryText
     })
    End If
    Return result
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetReceiptAdjustmentTypes(criteria As ReceiptAdjustmentTypeCriteria) As List(Of ReceiptAdjustmentType)
    Return _receiptDal.GetReceiptAdjustmentTypes(criteria)
  End Function

  ''' <summary>
  ''' Only IncludeInitialEntry and InitialEntryText are read from criteria; the DAL call takes none.
  ''' The inserted placeholder has id 0 and empty or Nothing values for its other fields.
  ''' </summary>
  Public Function GetReceiptAdjustmentTypesForSelection(criteria As ReceiptAdjustmentTypeCriteria) As List(Of AdjustmentTypeComboBoxItem)
    Dim adjustmentTypes As List(Of AdjustmentTypeComboBoxItem) = _receiptDal.GetReceiptAdjustmentTypesForSelection()
    If criteria.IncludeInitialEntry Then
      adjustmentTypes.Insert(0, New AdjustmentTypeComboBoxItem(0, criteria.InitialEntryText, 0, Nothing, String.Empty, Nothing, Nothing, String.Empty, String.Empty))
    End If
    Return adjustmentTypes
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetReceiptReportFeeItems(receiptID As Integer) As List(Of ReceiptFeeItemBreakdown)
    Return _receiptDal.GetReceiptReportFeeItems(receiptID)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetReceiptTransactionsInfo(receiptId As Integer) As List(Of VoidTransactionInfo)
    Return _receiptDal.GetReceiptTransactionsInfo(receiptId)
  End Function

  ''' <summary>
  ''' An empty string at index 0 serves as the blank choice.
  ''' </summary>
  Public Function GetReceiptTypes(includeBlankEntryFirst As Boolean) As List(Of String)
    Dim receiptTypes As List(Of String) = _receiptDal.GetReceiptTypes()
    If includeBlankEntryFirst Then
      receiptTypes.Insert(0, String.Empty)
    End If
    Return receiptTypes
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetSupportReceiptDetails(receiptId As Long) As SupportReceiptDetailsGridItem
    Return _receiptDal.GetSupportReceiptDetails(receiptId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetSupportReceiptItemsForReceipt(receiptId As Long) As List(Of SupportReceiptItemGridItem)
    Return _receiptDal.GetSupportReceiptItemsForReceipt(receiptId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetSupportTransactionItemsForReciept(receiptId As Long) As List(Of SupportTransactionGridItem)
    Return _receiptDal.GetSupportTransactionItemsForReciept(receiptId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetUnmatchedFeeInputs(feeInputCodesToCheck As List(Of String)) As List(Of String)
    Return _receiptDal.GetUnmatchedFeeInputs(feeInputCodesToCheck)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetVoidReceipt(receiptId As Integer) As VoidReceipt
    Return _receiptDal.GetVoidReceipt(receiptId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function IsCashDrawerNameUsed(cashDrawerNameToCheck As String, cashDrawerIdToExclude As Integer) As Boolean
    Return _receiptDal.IsCashDrawerNameUsed(cashDrawerNameToCheck, cashDrawerIdToExclude)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function IsFeeInputCodeUsed(codeToCheck As String, feeInputIdToExclude As Integer) As Boolean
    Return _receiptDal.IsFeeInputCodeUsed(codeToCheck, feeInputIdToExclude)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function IsFeeInputNameUsed(feeInputNameToCheck As String, feeInputIdToExclude As Integer) As Boolean
    Return _receiptDal.IsFeeInputNameUsed(feeInputNameToCheck, feeInputIdToExclude)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function IsFeeItemNameUsedWithinFeeStructure(feeItemNameToCheck As String, feeItemIdToExclude As Integer, feeStructureId As Integer) As Boolean
    ' This wrapper takes the excluded id before the structure id while the DAL takes them the
    ' other way round, so the arguments are reordered here; ValidateFeeItem calls the DAL directly
    ' in the DAL's order.
    Return _receiptDal.IsFeeItemNameUsedWithinFeeStructure(feeItemNameToCheck, feeStructureId, feeItemIdToExclude)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function IsFeeStructureAssociatedWithDepartmentInstruments(feeStructureId As Integer) As Boolean
    Return _receiptDal.IsFeeStructureAssociatedWithDepartmentInstruments(feeStructureId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function IsFeeStructureNameUsed(feeStructureNameToCheck As String, feeStructureIdToExclude As Integer) As Boolean
    Return _receiptDal.IsFeeStructureNameUsed(feeStructureNameToCheck, feeStructureIdToExclude)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage> Public Function IsPaymentTypeNameUsed(paymentTypeNameToCheck As String, paymentTypeIDToExclude As Integer) As Boolean
    Return _receiptDal.IsPaymentTypeNameUsed(paymentTypeNameToCheck, paymentTypeIDToExclude)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function IsReceiptAdjustmentTypeNameUsed(adjustmentTypeNameToCheck As String, adjustmentTypeIDToExclude As Integer) As Boolean
    Return _receiptDal.IsReceiptAdjustmentTypeNameUsed(adjustmentTypeNameToCheck, adjustmentTypeIDToExclude)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function IsReferenceRequiredForPaymentType(paymentTypeId As Integer) As Boolean
    Return _receiptDal.IsReferenceRequiredForPaymentType(paymentTypeId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function IsRevenueAccountSetupForAdjustmentType(adjustmentTypeId As Integer) As Boolean
    Return _receiptDal.IsRevenueAccountSetupForAdjustmentType(adjustmentTypeId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Sub RemoveReceipt(receiptID As Integer)
    _receiptDal.RemoveReceipt(receiptID)
  End Sub

  ''' <summary>
  ''' Save pattern shared by the Save* members below: when doValidation is False the list stays
  ''' empty and the write always runs; id 0 means a new row (Add), any other id an update. The
  ''' returned list holds every failed rule, and nothing is written while it has any item.
  ''' </summary>
  Public Function SaveCashDrawer(cashDrawer As CashDrawer, doValidation As Boolean) As List(Of ValidationItem)

    Dim validationItems As New List(Of ValidationItem)()

    If doValidation Then
      validationItems = _ValidateCashDrawer(cashDrawer)
    End If

    If Not validationItems.Any() Then
      If cashDrawer.CashDrawerId = 0 Then
        _receiptDal.AddCashDrawer(cashDrawer)
      Else
        _receiptDal.UpdateCashDrawer(cashDrawer)
      End If
    End If

    Return validationItems

  End Function

  ''' <summary>
  ''' Follows the SaveCashDrawer pattern with _ValidateFeeInput as the rule set.
  ''' </summary>
  Public Function SaveFeeInput(ByRef feeInput As FeeInput, doValidation As Boolean) As List(Of ValidationItem)

    Dim validationItems As New List(Of ValidationItem)()

    If doValidation Then
      validationItems = _ValidateFeeInput(feeInput)
    End If

    If Not validationItems.Any() Then
      If feeInput.FeeInputId = 0 Then
        _receiptDal.AddFeeInput(feeInput)
      Else
        _receiptDal.UpdateFeeInput(feeInput)
      End If
    End If

    Return validationItems

  End Function

  ''' <summary>
  ''' Uses the public ValidateFeeItem. SaveFeeStructure calls this with doValidation False for each
  ''' of its items, so items saved that way skip the name, formula and account checks.
  ''' </summary>
  Public Function SaveFeeItem(feeItem As FeeItem, doValidation As Boolean) As List(Of ValidationItem)

    Dim validationItems As New List(Of ValidationItem)()

    If doValidation Then
      validationItems = Me.ValidateFeeItem(feeItem)
    End If

    If Not validationItems.Any() Then
      If feeItem.FeeItemId = 0 Then
        _receiptDal.AddFeeItem(feeItem)
      Else
        _receiptDal.UpdateFeeItem(feeItem)
      End If
    End If

    Return validationItems

  End Function

  ''' <summary>
  ''' Validation covers the structure only (name, at least one item, active state); its items are
  ''' then saved without item validation.
  ''' </summary>
  Public Function SaveFeeStructure(feeStructure As FeeStructure, doValidation As Boolean) As List(Of ValidationItem)

    Dim validationItems As New List(Of ValidationItem)()

    If doValidation Then
      validationItems = _ValidateFeeStructure(feeStructure)
    End If

    If Not validationItems.Any() Then

      If feeStructure.FeeStructureId = 0 Then
        ' After AddFeeStructure the new FeeStructureId is copied onto every item so each is saved
        ' under the new structure; on update the items keep whatever FeeStructureId they already
        ' hold.
        _receiptDal.AddFeeStructure(feeStructure)

        For Each fi As FeeItem In feeStructure.FeeItems
          fi.FeeStructureId = feeStructure.FeeStructureId
        Next

      Else
        _receiptDal.UpdateFeeStructure(feeStructure)
      End If

      ' Each item is added or updated by its own FeeItemId; items no longer in the list are not
      ' deleted here.
      For Each fi As FeeItem In feeStructure.FeeItems
        Me.SaveFeeItem(fi, False)
      Next

    End If

    Return validationItems

  End Function

  ''' <summary>
  ''' Besides the name rules, _ValidatePaymentType keeps the non-charge default and the default
  ''' refund on one payment type each.
  ''' </summary>
  Public Function SavePaymentType(paymentType As PaymentType, doValidation As Boolean) As List(Of ValidationItem)

    Dim validationItems As New List(Of ValidationItem)()

    If doValidation Then
      validationItems = _ValidatePaymentType(paymentType)
    End If

    If Not validationItems.Any() Then
      If paymentType.PaymentTypeID = 0 Then
        _receiptDal.AddPaymentType(paymentType)
      Else
        _receiptDal.UpdatePaymentType(paymentType)
      End If
    End If

    Return validationItems

  End Function

  ''' <summary>
  ''' SaveReceipt writes everything for one receipt through a single BrateNoDataContext and one
  ''' database transaction. Each helper below gets that dbContext, so any exception rolls back the
  ''' receipt, its items, documents, fees, payments, counters and event logs together, and the
  ''' exception is then rethrown. Three flags steer it. IsEditMode means the receipt already
  ''' exists. IsSuspending means it is being saved as suspended, with no document number, record
  ''' date or receipt-number advance. IsSuspended means it was suspended before and is now being
  ''' completed.
  ''' </summary>
  Public Function SaveReceipt(args As SaveReceiptArgs) As SaveReceiptResults

    Dim results As New SaveReceiptResults()

    ' The context is built from _connectionString, so SaveReceipt needs the connection-string
    ' constructor.
    Using dbContext = New BrateNoDataContext(_connectionString)
      Using transaction = dbContext.Database.BeginTransaction

        Try

          ' paymentId (1-based index into args.NewPayments), paymentAmount and currentPayment come
          ' back from _ProcessReceiptItems holding the allocation position and feed the change
          ' step below; documentId ends as the id of the last entry processed.
          ' use_long_time_format counts as on for "yes" or "true" in any case.
          Dim changeAmount As Decimal,
              paymentAmount As Decimal,
              documentId As Integer,
              recordTimeOffset As Integer,
              paymentId As Integer,
              currentPayment As ReceiptPayment,
              nextTask As WorkflowTaskKeys,
              changeEntries As New List(Of ReceiptChangeEntry),
              certificatesCreated As New List(Of String),
              torrensDal As New ReceiptItemReturnToDal(_connectionString),
              sLTime = _optionsDal.GetOptionValue(New OptionCriteria("use_long_time_format")),
              bUseLongTimeFormat As Boolean = sLTime.Equals("yes", StringComparison.OrdinalIgnoreCase) OrElse sLTime.Equals("true", StringComparison.OrdinalIgnoreCase)

          'Insert Receipt 
          If args.IsEditMode Then
            ' Changes are collected before UpdateReceipt and before any item is deleted, because
            ' _LookForReceiptItemChanges reads the stored receipt and items to compare against the
            ' new values.
            changeEntries = _LookForReceiptItemChanges(args.Receipt, args.ReceiptItems, args.OriginalPayments, args.NewPayments)
            _receiptDal.UpdateReceipt(args.Receipt, dbContext)
          Else
            ' For a new receipt only the header row is added here; results.ReceiptId and every
            ' later row read args.Receipt.ReceiptId after this call.
            _receiptDal.AddReceiptWithNoChildren(args.Receipt, dbContext)
          End If

          'Save updated receipt id to "results" attribute
          results.ReceiptId = args.Receipt.ReceiptId

          Dim documentDal As New DocumentDal(_connectionString)

          ' Edit mode clears the old state before the items are saved again: all transactions on
          ' the receipt are voided rather than deleted, old receipt inputs are deleted, removed
          ' entries lose their return-to and item rows, and documents are unlinked.
          ' _ProcessReceiptDocument then sets ReceiptId again on each document still on the
          ' receipt.
          If args.IsEditMode Then

            'Void all transactions on this receipt
            _transactionDal.VoidTransactionByReceiptId(args.Receipt.ReceiptId, False, dbContext)

            'Delete all old Receipt Details by ReceiptID
            _receiptDal.DeleteReceiptInputs(args.Receipt.ReceiptId, dbContext)
            'Delete Return To records
            If args.RemovedItems.Count > 0 Then
              For Each removedItem As EntryDetails In args.RemovedItems
                torrensDal.DeleteReceiptItemReturnTo(removedItem.EntryID, dbContext)
                'Delete Receipt Item records
                _receiptDal.DeleteReceiptItem(removedItem.EntryID, dbContext)
              Next
            End If

            'Clear receipt id from documents
            documentDal.RemoveReceiptIdForAssociatedDocuments(args.Receipt.ReceiptId, dbContext)

          End If

          Dim description As String,
              useReceiptNumber As Boolean,
              sOption As String,
              eventId As Integer,
              useTrackingNo As String

          ' Exactly one receipt-level event is logged: Suspended when saving as suspended,
          ' Modified when editing a receipt that was not suspended, otherwise Created (new
          ' receipts and suspended ones being completed). Only the Modified branch keeps eventId,
          ' which later becomes the EntryID of each field-change detail row.
          If args.IsSuspending Then

            useTrackingNo = _optionsDal.GetOptionValue(New OptionCriteria("use_receipt_tracking_number"))
            ' With use_receipt_tracking_number set to "yes" or "true", a suspended receipt's
            ' ReceiptNumber is a tracking number, so the message names it that way.
            useReceiptNumber = useTrackingNo.Equals("yes", StringComparison.OrdinalIgnoreCase) OrElse useTrackingNo.Equals("true", StringComparison.OrdinalIgnoreCase)

            If useReceiptNumber Then
              description = String.Format("Receipt (tracking # {0}) was suspended", args.Receipt.ReceiptNumber)
            Else
              description = "Receipt was suspended."
            End If

            'Log event of the save (Suspended)
            _LogEvent(args.Receipt.ReceiptId, args.UserId, "Suspended", description, args.MachineName, EventItemTypes.Receipt, dbContext)

          ElseIf args.IsEditMode And Not args.IsSuspended Then
            'Log event of the save (Modified)

            description = String.Format("Receipt {0} was modified.", args.Receipt.ReceiptNumber)
            eventId = _LogEvent(args.Receipt.ReceiptId, args.UserId, "Modified", description, args.MachineName, EventItemTypes.Receipt, dbContext)

          Else
            'Log event of the save (Created)

            description = String.Format("Receipt {0} was created via Receipting.", args.Receipt.ReceiptNumber)
            _LogEvent(args.Receipt.ReceiptId, args.UserId, "Created", description, args.MachineName, EventItemTypes.Receipt, dbContext)

          End If

          'Get the receipt record time offset
          sOption = _optionsDal.GetOptionValue(New OptionCriteria("receipting_time_offset"))

          ' A non-numeric or missing receipting_time_offset leaves recordTimeOffset at 0, which
          ' makes _DetermineRecordDateTime use each entry's recdate and rectime inputs instead of
          ' spacing documents by seconds.
          If IsNumeric(sOption) Then
            recordTimeOffset = CInt(sOption)
          End If

          ' Processes every entry in order. The ByRef arguments come back updated: payment
          ' position, last documentId, the certificate numbers created, and nextTask from the last
          ' document whose workflow step was completed.
          _ProcessReceiptItems(dbContext, args, recordTimeOffset, bUseLongTimeFormat, results, documentId, paymentId, paymentAmount, currentPayment, certificatesCreated, nextTask)
          'Set the next task variable to the results attribute
          results.NextTask = nextTask

          'Deal with Change
          While True
            ' Whatever payment is left after all charges becomes change: the unused rest of the
            ' current payment and every later payment in full each get a Change row, summed into
            ' changeAmount. Example: payments 30 and 20 against charges of 25 and 15 leave
            ' paymentId 2 with 10 unused, so one Change of 10 is written; with no charges at all,
            ' paymentId is still 0, so the loop moves to payment 1 and both payments become change
            ' (50). Here the raw Amount is used, so a negative payment adds no change, while the
            ' allocation step used its absolute value.
            If paymentId <= args.NewPayments.Count Then
              If paymentAmount > 0 Then
                Dim changeEntry As New TransactionEntity
                changeEntry.ReceiptId = args.Receipt.ReceiptId
                changeEntry.Amount = paymentAmount

                changeEntry.DocumentId = 0
                changeEntry.TransactionType = "Change"
                changeEntry.PaymentType = currentPayment.PaymentType
                changeEntry.PaymentReference = currentPayment.Reference
                changeEntry.RefTransId = 0
                changeEntry.POAReceiptId = 0
                changeEntry.CreatedDateStamp = Now

                _transactionDal.AddTransaction(changeEntry, dbContext)

                changeAmount += paymentAmount
                paymentAmount = 0
              End If
              paymentId += 1
              If paymentId <= args.NewPayments.Count Then
                currentPayment = args.NewPayments(paymentId - 1)
                paymentAmount = currentPayment.Amount
              Else
                Exit While
              End If
            Else
              Exit While
            End If
          End While

          ' All change goes back as one Refund row of the negative total in
          ' args.ChangePaymentType; its reference comes from currentPayment, which at this point
          ' is the last payment the loop reached.
          If changeAmount > 0 Then

            Dim refund = New TransactionEntity

            refund.ReceiptId = args.Receipt.ReceiptId
            refund.Amount = -changeAmount
            refund.DocumentId = 0
            refund.TransactionType = "Refund"
            refund.PaymentType = args.ChangePaymentType
            refund.PaymentReference = currentPayment.Reference
            refund.RefTransId = 0
            refund.POAReceiptId = 0
            refund.CreatedDateStamp = Now

            _transactionDal.AddTransaction(refund, dbContext)

          End If

          'Handle debit custom with edits in doPayoff
          Dim cDal As New CustomerDal(_connectionString)

          ' And evaluates both operands, so IsDebitCustomer is called even when CustomerId is 0;
          ' payoff runs only for a positive id whose customer is a debit customer.
          If args.CustomerId > 0 And cDal.IsDebitCustomer(args.CustomerId, dbContext) Then
            _DoDebitPayoff(args.CustomerId, args.Receipt.ReceiptId, args.ReceiptItems, dbContext)
          End If

          'Delete Old Recycled Documents
          If args.IsEditMode Then

            ' Documents removed during an edit are recycled or reclassified only after all items
            ' and transactions are written, still within the same transaction.
            _HandleDocumentDeletions(dbContext, args)

          End If

          'update next available receipt number in brateno options database
          If Not args.IsSuspending And (Not args.IsEditMode Or args.IsSuspended) Then

            ' A receipt that gets its final number here (new and not suspending, or a suspended
            ' one being completed) sets next_receipt_number to args.NextReceiptNumber + 1, so 1500
            ' stores "1501"; a new receipt being suspended advances next_receipt_tracking_number
            ' the same way from args.NextTrackingNumber. Edits of completed receipts, and
            ' suspending an existing one again, change neither counter.
            _optionsDal.SetOption(New OptionCriteria("next_receipt_number") With {.OptionValue = (args.NextReceiptNumber + 1).ToString()}, dbContext)

          ElseIf args.IsSuspending And Not args.IsEditMode And (Not args.IsEditMode Or args.IsSuspended) Then

            _optionsDal.SetOption(New OptionCriteria("next_receipt_tracking_number") With {.OptionValue = (args.NextTrackingNumber + 1).ToString()}, dbContext)

          End If

          ' Item and field-level logs are written only for edits of receipts that were not
          ' suspended, the same case in which eventId was set.
          If args.IsEditMode And Not args.IsSuspended Then

            ' Log events for added and/or removed entries
            For Each addEvent As EntryDetails In args.AddedItems
              ' Entries tied to a document (DocID > 0) name the document number in the message;
              ' others use only the description.
              If addEvent.DocID > 0 Then
                _LogEvent(args.Receipt.ReceiptId, args.UserId, "Item Added", "Document " & addEvent.DocNumber & " " & addEvent.Description & " was added to the receipt.", args.MachineName, EventItemTypes.Receipt, dbContext)
              Else
                _LogEvent(args.Receipt.ReceiptId, args.UserId, "Item Added", addEvent.Description & " item added to receipt.", args.MachineName, EventItemTypes.Receipt, dbContext)
              End If
            Next

            For Each removeEvent As EntryDetails In args.RemovedItems
              If removeEvent.DocID > 0 Then
                _LogEvent(args.Receipt.ReceiptId, args.UserId, "Item Removed", "Document " & removeEvent.DocNumber & " " & removeEvent.Description & " removed from receipt.", args.MachineName, EventItemTypes.Receipt, dbContext)
              Else
                _LogEvent(args.Receipt.ReceiptId, args.UserId, "Item Removed", removeEvent.Description & " item removed from receipt.", args.MachineName, EventItemTypes.Receipt, dbContext)
              End If
            Next

            'Add log entry for edit events
            Dim eldDal As New EventLogReceiptDetailsDal(_connectionString)
            Dim eventDetails As EventLogReceiptDetailsEntity
            ' One detail row per change found by _LookForReceiptItemChanges, each pointing at the
            ' Modified event through eventId.
            For Each changeEntry As ReceiptChangeEntry In changeEntries
              eventDetails = New EventLogReceiptDetailsEntity
              eventDetails.EntryID = eventId
              eventDetails.FieldID = changeEntry.FieldID
              eventDetails.ReceiptItemID = changeEntry.ReceiptItemID
              eventDetails.OldValue = changeEntry.OldValue
              eventDetails.NewValue = changeEntry.NewValue

              eldDal.InsertLog(eventDetails, dbContext)
            Next

            'Log the deleted documents and note instrument changes
            Dim sChangeInstr As String = _optionsDal.GetOptionValue(New OptionCriteria("change_instrument"))

            ' change_instrument also decided how _HandleDocumentDeletions treated the removed
            ' documents, so it picks the logging here: without it each is logged as deleted; with
            ' it, as an instrument change plus a void from this receipt.
            Dim changeInstrument As Boolean = sChangeInstr.Equals("yes", StringComparison.OrdinalIgnoreCase) OrElse sChangeInstr.Equals("true", StringComparison.OrdinalIgnoreCase)

            For Each pair As NameValuePair In args.DocumentsToDelete

              If Not changeInstrument Then
                ' pair.Value is the document id and pair.Name a label whose square brackets are
                ' stripped for the message, so "12 [ABC]" becomes "12 ABC".
                _LogEvent(CType(pair.Value, Integer), args.UserId, "Document Deleted", "Document " & pair.Name.Replace("[", "").Replace("]", "") & " was deleted via receipt.", args.MachineName, EventItemTypes.Document, dbContext)
              Else
                ' The regex takes the text inside the brackets of pair.Name as the original
                ' instrument name, e.g. "ABC" from "12 [ABC]"; with no brackets the match fails
                ' and the name is empty.
                Dim instrName As String = (Regex.Match(pair.Name, "\[([^)]*)\]").Groups(1)).Value
                _LogEvent(CType(pair.Value, Integer), args.UserId, "Instrument Changed", "Indexing information removed and primary instrument changed from " & instrName & " to " & args.ReclassifyInstrumentName & " via receipt.", args.MachineName, EventItemTypes.Document, dbContext)
                _LogEvent(CType(pair.Value, Integer), args.UserId, "Item Removed", "Document " & instrName & " voided from receipt " & args.Receipt.ReceiptNumber & ".", args.MachineName, EventItemTypes.Document, dbContext)

                'TD-27425
                Dim instrumentDal As New InstrumentDal(_connectionString)
                Dim departmentDal As New DepartmentDal(_connectionString)
                ' The original instrument is looked up by that parsed name and the new one by
                ' args.ReclassifyInstrumentId; these reads are not given dbContext.
                Dim originalInstrument As InstrumentEntity = instrumentDal.GetInstrumentByName(instrName)
                Dim reclassInstrument As InstrumentEntity = instrumentDal.GetInstrumentEntity(args.ReclassifyInstrumentId)

                ' An instrument counts as exportable when ExportToiDoc is set and it is not
                ' Restricted, and then only if the receipt's department also has ExportToiDoc.
                Dim originalInstrumentAllowsIdoc As Boolean? = originalInstrument.ExportToiDoc AndAlso Not originalInstrument.Restricted
                Dim originalInstrumentDepartmentAllowsDto As Boolean? = originalInstrumentAllowsIdoc AndAlso departmentDal.GetDepartment(args.DepartmentId).ExportToiDoc

                Dim reclassInstrumentAllowsIdoc As Boolean? = reclassInstrument.ExportToiDoc AndAlso Not reclassInstrument.Restricted
                Dim reclassInstrumentDepartmentAllowsDto As Boolean? = reclassInstrumentAllowsIdoc AndAlso departmentDal.GetDepartment(args.DepartmentId).ExportToiDoc

                ' The prompt is raised when the document was exportable before the change and is
                ' not after it. Each qualifying pair overwrites the message and id, so only the
                ' last one is kept.
                If (originalInstrumentDepartmentAllowsDto AndAlso Not reclassInstrumentDepartmentAllowsDto) Then
                  results.PromptForInstrumentTypeChangedNotGoingToIDoc = True
                  results.PromptForInstrumentTypeChangeNotGoingtoIDocMessage = "Flagged for iDoc Removal: " & instrName
                  results.PromptForInstrumentTypeChangeNotGoingtoIDocEventLogEntryid = CType(pair.Value, Integer)
                End If

              End If

            Next
          End If

          ' Builds a comma list of certificate numbers. Example: "A1" and "A2" give "The following
          ' Torrens Certificates were created: A1, A2", since Trim and TrimEnd drop the trailing
          ' ", "; a single number uses the singular heading.
          If certificatesCreated.Any Then
            results.CertificatesCreatedString = If(certificatesCreated.Count > 1,
                                                                "The following Torrens Certificates were created: ",
                                                                "Torrens Certificate was created: ")

            For Each certificate In certificatesCreated
              results.CertificatesCreatedString &= $"{certificate}, "
            Next

            results.CertificatesCreatedString = results.CertificatesCreatedString.Trim().TrimEnd(","c)
            results.CertificatesCreatedCount = certificatesCreated.Count
          End If

          ' For each SVQ created during item processing, the parent document's file number and the
          ' SVQ source are updated from the SVQ's document number, once all documents exist.
          For Each svq In results.CreatedSVQs

            documentDal.UpdateFileNumber(svq.ParentDocumentID, svq.SVQDocumentNumber, dbContext)
            documentDal.UpdateSVQSourceFromParentDocument(svq.ParentDocumentID, svq.SVQDocumentNumber, dbContext)

          Next

          ' Commit happens only after every step; results.DocumentId is then the last entry's
          ' documentId, which is 0 when that entry was not a document.
          transaction.Commit()
          results.DocumentId = documentId
        Catch ex As Exception
          transaction.Rollback()
          Throw
        End Try
      End Using
    End Using

    Return results

  End Function

  ''' <summary>
  ''' With change_instrument off, each document in args.DocumentsToDelete is recycled through
  ''' MelriBexcessor one at a time with a full export (data, images, extended fields, legals,
  ''' parties, relating) using args.ResourcePath. With it on, all of them go to
  ''' ReclassifyRemovedItem in one call together with the page count and target instrument.
  ''' </summary>
  Private Sub _HandleDocumentDeletions(dbContext As BrateNoDataContext, args As SaveReceiptArgs)

    Dim documentDal As New DocumentDal(_connectionString)

    Dim sChangeInstr As String = _optionsDal.GetOptionValue(New OptionCriteria("change_instrument"))
    Dim changeInstrument As Boolean = sChangeInstr.Equals("yes", StringComparison.OrdinalIgnoreCase) OrElse sChangeInstr.Equals("true", StringComparison.OrdinalIgnoreCase)

    'Remove receipt doc_id
    If Not changeInstrument Then
      Dim melriBexcessor As New MelriBexcessor(_connectionString)
      For Each pair As NameValuePair In args.DocumentsToDelete
        ' A new RecycleDocumentArgs per document, so DocumentIds holds just that one id.
        Dim recycleArgs As New RecycleDocumentArgs
        recycleArgs.DocumentIds.Add(CType(pair.Value, Integer))
        recycleArgs.UserId = args.UserId
        recycleArgs.MachineName = args.MachineName

        With recycleArgs.ExportArgs

          .ShouldExportData = True
          .ShouldExportImages = True
          .ShouldIncludeExtendedFields = True
          .ShouldIncludeLegals = True
          .ShouldIncludeParties = True
          .ShouldIncludeRelating = True
          .DocumentId = CType(pair.Value, Integer)
          .HandleExporterImageCopy = True
          .ResourcePath = args.ResourcePath

        End With
        melriBexcessor.RecycleDocumentsWithDbContext(recycleArgs, dbContext)
      Next
    Else
      documentDal.ReclassifyRemovedItem(args.IndexedPageCount, args.ReclassifyInstrumentId, args.DocumentsToDelete, args.Receipt.ReceiptId, dbContext)
    End If
  End Sub

  ''' <summary>
  ''' Runs per entry in args.ReceiptItems order: document entries first resolve or create their
  ''' document, then every entry saves its receipt item, its charge rows, its fee inputs and its
  ''' payment allocations. The item must be saved before those last three steps because they all
  ''' need its ReceiptItemId.
  ''' </summary>
  Private Sub _ProcessReceiptItems(dbContext As BrateNoDataContext, args As SaveReceiptArgs, ByRef recordTimeOffset As Integer, ByRef useLongTimeFormat As Boolean, ByRef results As SaveReceiptResults, ByRef documentId As Integer, ByRef paymentId As Integer, ByRef paymentAmount As Decimal, ByRef currentPayment As ReceiptPayment, ByRef certificatesCreated As List(Of String), ByRef nextTask As WorkflowTaskKeys)

    ' These locals are declared once for the whole loop. A non-document entry resets only
    ' documentNumber and documentId, so values such as recordDateTime, document and iAutoBook
    ' passed to later steps still hold those of the last document entry, or their defaults if none
    ' came before.
    Dim documentExists As Boolean,
        accountId As Integer,
        document As DocumentEntity,
        recordDateTime As Date?,
        mortgageValue As Decimal?,
        documentNumber As String = String.Empty,
        iAutoBook As New AutoBookInfo(),
        chargeAmount As Decimal,
        considerationValue As Decimal?,
        volCert As String = String.Empty,
        book As String = String.Empty,
        page As String = String.Empty,
        grantor As String = String.Empty,
        grantee As String = String.Empty,
        assessorNumbers As List(Of String),
        receiptItem As ReceiptItemEntity,
        currentReturnTo As EntryReturnTo

    Dim documentDal As New DocumentDal(_connectionString)

    For Each currentReceiptItem As SaveReceiptItem In args.ReceiptItems

      ' EntryType "Document" in any case marks an entry that carries a recorded document; anything
      ' else is a plain charge line.
      If currentReceiptItem.EntryType.Equals("Document", StringComparison.OrdinalIgnoreCase) Then

        _ProcessReceiptDocument(dbContext, args, currentReceiptItem, considerationValue, recordTimeOffset, useLongTimeFormat, documentExists, document, mortgageValue, volCert, book, page, grantor, grantee, assessorNumbers, currentReturnTo, iAutoBook, recordDateTime, documentNumber, documentId)

        ' Every document id on the receipt is added here, existing ones included; SVQ ids are
        ' appended later by _ProcessFeeInputs.
        results.DocumentIds.Add(documentId)

        ' Three cases after the document is resolved: a new document gets its instrument, parties,
        ' assessor numbers and optional CPL or business registration rows; an existing document on
        ' a suspended receipt being completed gets the book, page and vol/cert just assigned; any
        ' other existing document is updated from the inputs only when args.ShouldUpdateDocument
        ' is set.
        If Not documentExists Then
          _AddReceiptDocumentChildren(dbContext, currentReceiptItem, documentId, iAutoBook.VolCert, iAutoBook.Book, iAutoBook.Page, grantor, grantee, assessorNumbers)
        ElseIf args.IsSuspended And Not args.IsSuspending Then
          Dim docInst As DocumentInstrumentEntity = documentDal.GetPrimaryDocumentInstrumentEntity(documentId, False, dbContext)
          docInst.Book = iAutoBook.Book
          docInst.Page = iAutoBook.Page
          docInst.VolCert = iAutoBook.VolCert
          documentDal.UpdateDocumentInstrument(docInst, dbContext)
        Else
          If args.ShouldUpdateDocument Then
            _UpdateReceiptDocumentChildren(dbContext, args, documentId, volCert, book, page, grantor, grantee)
          End If
        End If

        'Document Return To
        If documentId > 0 Then
          ' Links this entry's return-to detail to the document id, which is known by now even for
          ' a document created in this pass.
          Dim returnTo As EntryReturnTo = args.DetailReturnToItems.FirstOrDefault(Function(entry) entry.EntryId = currentReceiptItem.EntryId)
          If returnTo IsNot Nothing Then
            returnTo.DocumentId = documentId
          End If
        End If

        ' Only complete the workflow step if were not suspending or if we were suspended in which case we are completing the step
        If (Not documentExists And Not args.IsSuspending) Or (args.IsSuspended And Not args.IsSuspending) Then

          ' The workflow step is completed for a new document on a non-suspending save, or for any
          ' document when a suspended receipt is being completed; suspending never completes it.
          ' Each completion overwrites nextTask.
          Dim workflowDal As New WorkflowDal(_connectionString)

          nextTask = workflowDal.WorkflowTaskComplete(documentId, 1, args.UserId, args.MachineName, True, String.Empty, dbContext)

        End If

        ' Custom field inputs are saved against the document, for document entries only.
        _receiptDal.SaveCustomFieldInputs(currentReceiptItem.EntryId, documentId, args.Inputs, dbContext)

      Else

        ' Non-document entries have no document, so their rows below carry documentId 0.
        documentNumber = String.Empty
        documentId = 0

      End If

      receiptItem = _SaveReceiptItem(dbContext, args, currentReceiptItem, documentId, currentReturnTo)
      ' Copied back onto the entry so later lookups, such as _GetEntryID in _DoDebitPayoff, can
      ' map receipt item ids to entries.
      currentReceiptItem.ReceiptItemId = receiptItem.ReceiptItemId

      _ProcessReceiptFees(dbContext, args, currentReceiptItem, documentId, receiptItem)

      ' Save Receipt Inputs
      _ProcessFeeInputs(dbContext, args, currentReceiptItem, documentId, currentReturnTo, iAutoBook, results, receiptItem, certificatesCreated, recordDateTime, document?.DocumentDate, document?.CustomerId)

      ' Payment position and the last charge and account are passed ByRef so allocation continues
      ' where the previous entry stopped.
      _ProcessReceiptTransactions(dbContext, args, currentReceiptItem, documentId, receiptItem, paymentId, paymentAmount, currentPayment, chargeAmount, accountId)

    Next

  End Sub

  ''' <summary>
  ''' Sums this entry's non-deleted fees into one record per run of consecutive fees with the same
  ''' AccountId; a change of account closes the current run, so an account can appear more than
  ''' once. Example: fees on accounts 10 (3.00), 10 (2.00), 20 (4.00), 10 (1.00) give 10:5.00,
  ''' 20:4.00, 10:1.00. AccountId 0 serves as the "no run yet" marker, and an entry with no fees
  ''' returns an empty list.
  ''' </summary>
  Private Function _GetChargeFeesByAccount(entryId As Integer, ByRef fees As List(Of ReceiptCreationFeeItem)) As List(Of ChargeFeeByAccount)

    Dim chargeFeesByAccount As New List(Of ChargeFeeByAccount)

    Dim currentAccountId As Integer
    Dim runningTotal As Decimal = 0D

    For Each fee As ReceiptCreationFeeItem In fees
      If Not fee.WasDeleted Then
        If fee.EntryId = entryId Then
          If currentAccountId = 0 Then
            'First one
            currentAccountId = fee.AccountId
            runningTotal = 0
          Else
            If fee.AccountId <> currentAccountId Then
              'Changing accounts, create the record for the last account
              Dim chargeFeeByAccount As New ChargeFeeByAccount()
              chargeFeeByAccount.EntryId = entryId
              chargeFeeByAccount.AccountId = currentAccountId
              chargeFeeByAccount.Total = runningTotal
              chargeFeesByAccount.Add(chargeFeeByAccount)

              currentAccountId = fee.AccountId
              runningTotal = 0
            End If
          End If
          'Collect running total
          runningTotal += fee.Total
        End If
      End If
    Next

    ' Closes the final run, which no later change of account closes inside the loop.
    If currentAccountId <> 0 Then
      'Make the last account record, if needed
      Dim chargeFeeByAccount As New ChargeFeeByAccount()
      chargeFeeByAccount.EntryId = entryId
      chargeFeeByAccount.AccountId = currentAccountId
      chargeFeeByAccount.Total = runningTotal
      chargeFeesByAccount.Add(chargeFeeByAccount)
    End If

    Return chargeFeesByAccount

  End Function

  ''' <summary>
  ''' Covers each account total of this entry from args.NewPayments in order. iPaymentID (1-based)
  ''' and paymentAmount (what is left of the current payment) persist across accounts and entries.
  ''' When a payment covers the rest of the charge, one row for that amount is written and the
  ''' leftover payment stays for the next charge; otherwise the whole remaining payment is used and
  ''' the next payment is fetched. If payments run out, the rest of the charge gets no payment row.
  ''' </summary>
  Private Sub _ProcessReceiptTransactions(dbContext As BrateNoDataContext, args As SaveReceiptArgs, ByRef currentReceiptItem As SaveReceiptItem, ByRef documentId As Integer, ByRef receiptItem As ReceiptItemEntity, ByRef iPaymentID As Integer, ByRef paymentAmount As Decimal, ByRef currentPayment As ReceiptPayment, ByRef dChargeAmount As Decimal, ByRef accountId As Integer)

    Dim chgFeesByAcct = _GetChargeFeesByAccount(currentReceiptItem.EntryId, args.Fees)

    For Each ChgFBA As ChargeFeeByAccount In chgFeesByAcct

      dChargeAmount = ChgFBA.Total
      accountId = ChgFBA.AccountId

      While True

        ' Example: payments [30, 20] and charges 25 then 15: payment 1 writes 25 and keeps 5; the
        ' 15 charge takes those 5, then payment 2 is loaded and writes 10, leaving 10 for the
        ' change step in SaveReceipt.
        If iPaymentID = 0 Or paymentAmount = 0 Then
          iPaymentID += 1
          If iPaymentID <= args.NewPayments.Count Then
            currentPayment = args.NewPayments(iPaymentID - 1)
            ' The absolute amount is used, so a negative payment entry still counts as money
            ' available here.
            paymentAmount = Math.Abs(currentPayment.Amount)
          Else
            Exit While
          End If
        End If

        Dim transDal As New TransactionDal(_connectionString)

        If paymentAmount >= dChargeAmount Then

          ' "On Account" payments reduce the charge like any payment but write no transaction row.
          If Not currentPayment.PaymentType.Equals("On Account", StringComparison.OrdinalIgnoreCase) Then

            Dim chargeEntry As New TransactionEntity

            chargeEntry.ReceiptId = args.Receipt.ReceiptId
            chargeEntry.ReceiptItemId = receiptItem.ReceiptItemId
            chargeEntry.AccountId = accountId
            chargeEntry.Amount = dChargeAmount
            chargeEntry.DocumentId = documentId

            ' Payment rows take the entry's EntryType as TransactionType and are positive,
            ' offsetting the negative Charge rows from _ProcessReceiptFees.
            chargeEntry.TransactionType = currentReceiptItem.EntryType
            chargeEntry.PaymentType = currentPayment.PaymentType
            chargeEntry.PaymentReference = currentPayment.Reference

            chargeEntry.RefTransId = 0
            chargeEntry.POAReceiptId = 0
            chargeEntry.CreatedDateStamp = Now
            chargeEntry.Private = False

            transDal.AddTransaction(chargeEntry, dbContext)
          End If

          paymentAmount -= dChargeAmount
          dChargeAmount = 0
          Exit While

        ElseIf paymentAmount > 0 Then

          If Not currentPayment.PaymentType.Equals("On Account", StringComparison.OrdinalIgnoreCase) Then

            Dim chargeEntry As New TransactionEntity

            chargeEntry.ReceiptId = args.Receipt.ReceiptId
            chargeEntry.ReceiptItemId = receiptItem.ReceiptItemId
            chargeEntry.AccountId = accountId
            chargeEntry.Amount = paymentAmount
            chargeEntry.DocumentId = documentId

            chargeEntry.TransactionType = currentReceiptItem.EntryType
            chargeEntry.PaymentType = currentPayment.PaymentType
            chargeEntry.PaymentReference = currentPayment.Reference

            chargeEntry.RefTransId = 0
            chargeEntry.POAReceiptId = 0
            chargeEntry.CreatedDateStamp = Now
            chargeEntry.Private = False

            transDal.AddTransaction(chargeEntry, dbContext)

          End If

          dChargeAmount = dChargeAmount - paymentAmount
          paymentAmount = 0

        End If

      End While

    Next

  End Sub

  ''' <summary>
  ''' Not part of SaveReceipt's transaction: every DAL call here is made without a dbContext. An
  ''' existing adjustment (ReceiptId &gt; 0) is updated as given; a new one takes
  ''' next_receipt_number, is refused if that number is already used, and otherwise is added, the
  ''' option advanced by one and a Created event logged. Whenever no blocking item was added, every
  ''' update included, one transaction row is added.
  ''' </summary>
  Public Function SaveReceiptAdjustment(adjustment As AdjustmentReceipt, userId As Integer, workstation As String) As List(Of ValidationItem)

    Dim validationItems As New List(Of ValidationItem)()

    If adjustment.ReceiptId.HasValue AndAlso adjustment.ReceiptId > 0 Then
      _receiptDal.UpdateReceiptAdjustment(adjustment)
    Else
      ' CInt on the option value, so next_receipt_number must hold a whole number.
      Dim nextReceiptNumber = CInt(_optionsDal.GetOptionValue(New OptionCriteria() With {.OptionKey = "next_receipt_number"}))
      Dim receiptNumberUsed As Boolean = _receiptDal.IsReceiptNumberUsed(nextReceiptNumber)

      If receiptNumberUsed Then
        validationItems.Add(New ValidationItem("The next available receipt number has already been used on a receipt, adjustment or POA", ErrorSeverity.Blocking))
      Else
        adjustment.ReceiptNumber = nextReceiptNumber
        _receiptDal.AddReceiptAdjustment(adjustment)
        ' The option is advanced from the number just used, so 1500 stores "1501".
        _optionsDal.SetOption(New OptionCriteria() With {.OptionKey = "next_receipt_number", .OptionValue = CStr(CInt(adjustment.ReceiptNumber) + 1)})

        _utilitiesDal.AddEventLog(New EventLogArgs() With {
          .Details = String.Format("Adjustment {0} was created.", adjustment.ReceiptNumber),
          .EntryDateTime = DateTime.Now,
          .ItemId = adjustment.ReceiptId,
          .ItemType = EventItemTypes.Receipt,
          .Title = "Created",
          .UserId = userId,
          .Workstation = workstation
        })
      End If
    End If

    If validationItems.Any = False Then
      Dim transaction As New TransactionEntity
      Dim adjustmentType As ReceiptAdjustmentTypeEntity = _receiptDal.GetAdjustmentTypeEntity(adjustment.AdjustmentTypeId)
      Dim paymentType As String = _receiptDal.GetPaymentTypeDescription(adjustment.PaymentTypeId)
      Dim adjustmentAmount As Decimal = Math.Abs(adjustment.Amount)

      ' The sign comes from the adjustment type, not from the entered amount: an Amount of -25 or
      ' 25 becomes 25, or -25 when IsNegative is set. Without an adjustment type, the account,
      ' type name and amount are left at their defaults.
      If adjustmentType IsNot Nothing Then
        transaction.AccountId = adjustmentType.RevenueAccountID
        transaction.AffectsCash = adjustmentType.AffectsCash
        transaction.TransactionType = adjustmentType.Name
        transaction.Amount = If(adjustmentType.IsNegative, -adjustmentAmount, adjustmentAmount)
      End If

      transaction.POAReceiptId = 0
      transaction.PaymentReference = adjustment.ReferenceNumber
      transaction.PaymentType = paymentType
      transaction.ReceiptId = adjustment.ReceiptId
      transaction.ReceiptVoid = False
      transaction.Void = False

      _transactionDal.AddTransaction(transaction)
    End If

    Return validationItems

  End Function

  Public Function SaveReceiptAdjustmentType(adjustmentType As ReceiptAdjustmentType, doValidation As Boolean) As List(Of ValidationItem)

    Dim validationItems As New List(Of ValidationItem)()

    If doValidation Then
      validationItems = _ValidateAdjustmentType(adjustmentType)
    End If

    ' Any() counts every item, including the Informational one for a blank description, so with
    ' validation on that item alone stops the save.
    If Not validationItems.Any() Then

      ' An id of 0 is stored as Nothing, meaning no payment type.
      If adjustmentType.PaymentTypeID = 0 Then
        adjustmentType.PaymentTypeID = Nothing
      End If

      If adjustmentType.ReceiptAdjustmentTypeID = 0 Then
        _receiptDal.AddReceiptAdjustmentType(adjustmentType)
      Else
        _receiptDal.UpdateReceiptAdjustmentType(adjustmentType)
      End If

    End If

    Return validationItems

  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Sub UpdateFeeItemActiveStatus(feeItemId As Integer, isActive As Boolean)
    _receiptDal.UpdateFeeItemActiveStatus(feeItemId, isActive)
  End Sub

  ''' <summary>
  ''' Collects every failed rule rather than stopping at the first. The uniqueness lookup runs
  ''' before the blank-name check, so it is called even for a blank name.
  ''' </summary>
  Public Function ValidateFeeItem(feeItem As FeeItem) As List(Of ValidationItem)

    Dim validationItems As New List(Of ValidationItem)()

    Dim isNameUsed As Boolean = _receiptDal.IsFeeItemNameUsedWithinFeeStructure(feeItem.Name, feeItem.FeeStructureId, feeItem.FeeItemId)

    If isNameUsed Then
      validationItems.Add(New ValidationItem("Fee Item name already exists. Please enter another name.", ErrorSeverity.Blocking))
    End If

    If String.IsNullOrWhiteSpace(feeItem.Name) Then
      validationItems.Add(New ValidationItem("Name is required. Please enter a name for this fee.", ErrorSeverity.Blocking))
    End If

    If String.IsNullOrWhiteSpace(feeItem.Formula) Then
      validationItems.Add(New ValidationItem("Formula is required. Please enter a formula for this fee.", ErrorSeverity.Blocking))
    End If

    If Not feeItem.AccountId.HasValue Then
      validationItems.Add(New ValidationItem("Account is required. Please select an account for this fee.", ErrorSeverity.Blocking))
    End If

    Return validationItems

  End Function

  ''' <summary>
  ''' Voids the receipt row with the given reason, logs "Adjustment Voided", then voids each listed
  ''' transaction id in turn; these calls share no transaction, and only ids in TransactionIds are
  ''' voided.
  ''' </summary>
  Public Sub VoidAdjustmentAndRelatedTransactions(voidAdjustmentArgs As VoidAdjustmentArgs)

    Dim adjustmentVoided As New EventLogArgs()

    _receiptDal.VoidReceipt(voidAdjustmentArgs.ReceiptId, voidAdjustmentArgs.VoidReason)

    adjustmentVoided.Details = "Adjustment was voided by user."
    adjustmentVoided.EntryDateTime = DateTime.Now
    adjustmentVoided.ItemId = voidAdjustmentArgs.ReceiptId
    adjustmentVoided.ItemType = EventItemTypes.Receipt
    adjustmentVoided.Title = "Adjustment Voided"
    adjustmentVoided.UserId = voidAdjustmentArgs.UserId
    adjustmentVoided.Workstation = voidAdjustmentArgs.Workstation

    _utilitiesDal.AddEventLog(adjustmentVoided)

    For Each transactionId As Integer In voidAdjustmentArgs.TransactionIds
      _transactionDal.VoidTransaction(transactionId)
    Next

  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetReturnMethods(sourceId As Integer) As List(Of ReturnMethodEntity)
    Return _receiptDal.GetReturnMethods(sourceId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetSources() As List(Of SourceEntity)
    Return _receiptDal.GetSources()
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetReturnMethodPrintReturn(sourceName As String, returnMethodName As String) As Boolean
    Return _receiptDal.GetReturnMethodPrintReturn(sourceName, returnMethodName)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetReceiptItemReturnTo(receiptItemReturnToId As Integer) As ReceiptItemReturnToEntity
    Return _receiptDal.GetReceiptItemReturnTo(receiptItemReturnToId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetUserForReceipt(receiptId As Integer) As UserEntity
    Return _receiptDal.GetUserForReceipt(receiptId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetReceiptInputFees() As List(Of ReceiptInputFee)
    Return _receiptDal.GetReceiptInputFees()
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetReceiptInputsForDocument(documentId As Integer) As List(Of ReceiptInputEntity)
    Return _receiptDal.GetReceiptInputsForDocument(documentId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetFeeInputsForFeeStructure(feeStructureId As Integer, includeInternalInputs As Boolean) As List(Of FeeInputEntity)
    Return _receiptDal.GetFeeInputsForFeeStructure(feeStructureId, includeInternalInputs)
  End Function

  ''' <summary>
  ''' Decides whether this entry gets an automatic file number from the file number group found for
  ''' the instrument, and returns that number through autoFileNumber. No group means False. A group
  ''' without a ConditionalStatement allows its NextAvailFileNumber outright. With a condition, the
  ''' bracketed code at its start names the fee input whose value is compared, and the built
  ''' expression is passed to val.evaluate. Outside edit mode an allowed number also advances the
  ''' group's NextAvailFileNumber by one.
  ''' </summary>
  Private Function _HasAutoFileNumber(instrumentId As Integer, entryId As Integer, inputs As List(Of ReceiptFeeInput), isEditMode As Boolean, ByRef autoFileNumber As String, Optional dbContext As BrateNoDataContext = Nothing) As Boolean

    Dim integerString As String,
        integer1 As String = String.Empty,
        operator1 As String,
        operator2 As String,
        numOperator As Integer

    Dim parseString As String = String.Empty
    Dim evalString As String = String.Empty
    Dim numericValue As String = String.Empty
    Dim allowFileNo As Boolean
    Dim condition As String = String.Empty
    Dim val As New ExpEval.mcCalc()
    Dim ret_val As Double

    Dim fileNumberGroup = _utilitiesDal.GetFileNumberGroup(True, instrumentId, dbContext)

    If fileNumberGroup IsNot Nothing Then

      numOperator = fileNumberGroup.Id
      numericValue = If(fileNumberGroup.NextAvailFileNumber.HasValue, fileNumberGroup.NextAvailFileNumber.Value.ToString(), String.Empty)

      condition = If(Not String.IsNullOrWhiteSpace(fileNumberGroup.ConditionalStatement),
                                          fileNumberGroup.ConditionalStatement.Trim(),
                                          String.Empty)

      If String.IsNullOrWhiteSpace(condition) Then

        autoFileNumber = numericValue
        allowFileNo = True

      Else

        parseString = condition

        ' Expects the condition to start with the bracketed code. Example: for "[qty] > 5", '[' at
        ' 0 and ']' at 4 give integerString "[qty]", and the rest " > 5" splits at its last space
        ' into operator1 " > " and operator2 "5".
        integerString = parseString.Substring(
          parseString.IndexOf("["),
          parseString.IndexOf("[") + (parseString.IndexOf("]") + 1))
        parseString = parseString.Substring(integerString.Length, parseString.Length - integerString.Length)

        operator2 = Trim(Right(parseString, parseString.Length - parseString.LastIndexOf(" ")))
        operator1 = parseString.Substring(0, parseString.LastIndexOf(" ") + 1)

        ' The value comes from the first non-deleted input of this entry whose Code equals the
        ' bracketed code, ignoring case; with an input value of 8 the expression becomes "8 > 5".
        For Each fi As ReceiptFeeInput In inputs
          If Not fi.WasDeleted AndAlso fi.Code.Equals(integerString, StringComparison.OrdinalIgnoreCase) AndAlso fi.EntryId = entryId Then
            integer1 = fi.Value
            Exit For
          End If
        Next

        ' No matching input, or a blank value, refuses the file number.
        If Not String.IsNullOrWhiteSpace(integer1) Then

          evalString = String.Format("{0}{1}{2}", integer1, operator1, operator2)
          ret_val = val.evaluate(evalString)

          ' Only a result of exactly -1 allows the number; any other result refuses it.
          If ret_val = -1 Then
            allowFileNo = True
          Else
            allowFileNo = False
          End If

        Else
          allowFileNo = False
        End If

      End If

    End If

    ' autoFileNumber is written only when a number is allowed, so on False the caller's variable
    ' keeps whatever it held before.
    If allowFileNo Then

      autoFileNumber = numericValue

      ' In edit mode the number is handed out without advancing the group; otherwise
      ' NextAvailFileNumber 42 yields "42" and the group moves to 43.
      If Not isEditMode Then

        fileNumberGroup.NextAvailFileNumber = CInt(numericValue) + 1
        _utilitiesDal.UpdateFileNumberGroup(fileNumberGroup, dbContext)

      End If

    End If

    Return allowFileNo

  End Function

  ''' <summary>
  ''' Collects every failed rule; only the blank description is Informational, the rest are
  ''' Blocking. RevenueAccountID 0 means none was chosen, and AffectsCash and IsNegative must hold a
  ''' value, where False counts as set.
  ''' </summary>
  Private Function _ValidateAdjustmentType(adjustmentType As ReceiptAdjustmentType) As List(Of ValidationItem)

    Dim validationItems As New List(Of ValidationItem)()

    Dim isNameUsed As Boolean = _receiptDal.IsReceiptAdjustmentTypeNameUsed(adjustmentType.Name, adjustmentType.ReceiptAdjustmentTypeID)

    If isNameUsed Then
      validationItems.Add(New ValidationItem("Adjustment Type name already exists. Please enter another name.", ErrorSeverity.Blocking))
    End If

    If String.IsNullOrWhiteSpace(adjustmentType.Name) Then
      validationItems.Add(New ValidationItem("Name is required. Please enter a name.", ErrorSeverity.Blocking))
    End If

    If String.IsNullOrWhiteSpace(adjustmentType.Description) Then
      validationItems.Add(New ValidationItem("Description is blank.", ErrorSeverity.Informational))
    End If

    If adjustmentType.RevenueAccountID = 0 Then
      validationItems.Add(New ValidationItem("Revenue Account is required. Please select a revenue account.", ErrorSeverity.Blocking))
    End If

    If Not adjustmentType.AffectsCash.HasValue Then
      validationItems.Add(New ValidationItem("Affects Cash is required. Please indicate if this adjustment affects cash.", ErrorSeverity.Blocking))
    End If

    If Not adjustmentType.IsNegative.HasValue Then
      validationItems.Add(New ValidationItem("Positive or Negative is required. Please indicate if this adjustment is positive or negative.", ErrorSeverity.Blocking))
    End If

    Return validationItems

  End Function

  ''' <summary>
  ''' A drawer with users may stay active but cannot be switched to inactive; the users lookup runs
  ''' even for a new drawer with id 0.
  ''' </summary>
  Private Function _ValidateCashDrawer(cashDrawer As CashDrawer) As List(Of ValidationItem)

    Dim validationItems As New List(Of ValidationItem)()

    Dim isNameUsed As Boolean = _receiptDal.IsCashDrawerNameUsed(cashDrawer.Name, cashDrawer.CashDrawerId)

    If isNameUsed Then
      validationItems.Add(New ValidationItem("Cash Drawer name already exists. Please enter another name.", ErrorSeverity.Blocking))
    End If

    If String.IsNullOrWhiteSpace(cashDrawer.Name) Then
      validationItems.Add(New ValidationItem("Name is required. Please enter a name.", ErrorSeverity.Blocking))
    End If

    Dim usersAssociated As Boolean = _receiptDal.DoesCashDrawerHaveUsersAssociated(cashDrawer.CashDrawerId)

    If Not cashDrawer.IsActive AndAlso usersAssociated Then
      validationItems.Add(New ValidationItem("This cash drawer is associated with one or more users and cannot be made inactive.", ErrorSeverity.Blocking))
    End If

    Return validationItems

  End Function

  ''' <summary>
  ''' Name and code are each checked for uniqueness excluding this input's own id, and separately
  ''' for blankness; both lookups run before any rule is tested.
  ''' </summary>
  Private Function _ValidateFeeInput(feeInput As FeeInput) As List(Of ValidationItem)

    Dim validationItems As New List(Of ValidationItem)()

    Dim isNameUsed As Boolean = _receiptDal.IsFeeInputNameUsed(feeInput.Name, feeInput.FeeInputId)
    Dim isCodeUsed As Boolean = _receiptDal.IsFeeInputCodeUsed(feeInput.Code, feeInput.FeeInputId)

    If isNameUsed Then
      validationItems.Add(New ValidationItem("Fee Input name already exists. Please enter another name.", ErrorSeverity.Blocking))
    End If

    If String.IsNullOrWhiteSpace(feeInput.Name) Then
      validationItems.Add(New ValidationItem("Name is required. Please enter a name.", ErrorSeverity.Blocking))
    End If

    If isCodeUsed Then
      validationItems.Add(New ValidationItem("Fee Input code already in use by another input. Please enter another code.", ErrorSeverity.Blocking))
    End If

    If String.IsNullOrWhiteSpace(feeInput.Code) Then
      validationItems.Add(New ValidationItem("Code is required. Please enter a code.", ErrorSeverity.Blocking))
    End If

    If String.IsNullOrWhiteSpace(feeInput.Type) Then
      validationItems.Add(New ValidationItem("Type is required. Please select a type.", ErrorSeverity.Blocking))
    End If

    If Not feeInput.SortOrder.HasValue Then
      validationItems.Add(New ValidationItem("Sort Order is required. Please enter a sort order.", ErrorSeverity.Blocking))
    End If

    Return validationItems

  End Function

  ''' <summary>
  ''' Making the structure inactive is refused while the structure's own DepartmentInstruments list
  ''' has entries; this reads the object passed in, whereas DeleteFeeStructure asks the database.
  ''' </summary>
  Private Function _ValidateFeeStructure(feeStructure As FeeStructure) As List(Of ValidationItem)

    Dim validationItems As New List(Of ValidationItem)()

    Dim isNameUsed As Boolean = _receiptDal.IsFeeStructureNameUsed(feeStructure.Name, feeStructure.FeeStructureId)

    If isNameUsed Then
      validationItems.Add(New ValidationItem("Fee Structure name already exists. Please enter another name.", ErrorSeverity.Blocking))
    End If

    If String.IsNullOrWhiteSpace(feeStructure.Name) Then
      validationItems.Add(New ValidationItem("Name is required. Please enter a name.", ErrorSeverity.Blocking))
    End If

    If feeStructure.FeeItems.Count = 0 Then
      validationItems.Add(New ValidationItem("Fee structures must contain at least one fee item. Please add at least one fee item.", ErrorSeverity.Blocking))
    End If

    If feeStructure.DepartmentInstruments.Any AndAlso Not feeStructure.IsActive Then
      validationItems.Add(New ValidationItem("This Fee Structure is associated with one or more department instruments and cannot be made inactive.", ErrorSeverity.Blocking))
    End If

    Return validationItems

  End Function

  ''' <summary>
  ''' The non-charge default and the default refund may each sit on one payment type only; the DAL
  ''' lookups exclude this type's own id. A default refund type must also be a refund type, but that
  ''' message is added only when no other type already holds the default.
  ''' </summary>
  Private Function _ValidatePaymentType(paymentType As PaymentType) As List(Of ValidationItem)

    Dim validationItems As New List(Of ValidationItem)()

    Dim isNameUsed As Boolean = _receiptDal.IsPaymentTypeNameUsed(paymentType.Name, paymentType.PaymentTypeID)

    If isNameUsed Then
      validationItems.Add(New ValidationItem("Payment Type name already exists. Please enter another name.", ErrorSeverity.Blocking))
    End If

    If String.IsNullOrWhiteSpace(paymentType.Name) Then
      validationItems.Add(New ValidationItem("Name is required. Please enter a name.", ErrorSeverity.Blocking))
    End If

    If paymentType.NonChargeDefault Then
      Dim differentPaymentTypeIsNonChargeDefault As Boolean = _receiptDal.DoPaymentTypesHaveNonChargeDefaultSet(paymentType.PaymentTypeID)
      If differentPaymentTypeIsNonChargeDefault Then
        validationItems.Add(New ValidationItem("Another payment type is set as the non charge default.", ErrorSeverity.Blocking))
      End If
    End If

    If paymentType.DefaultRefund Then
      Dim differentPaymentTypeIsDefaultRefund As Boolean = _receiptDal.DoPaymentTypesHaveDefaultRefundTypeSet(paymentType.PaymentTypeID)
      If differentPaymentTypeIsDefaultRefund Then
        validationItems.Add(New ValidationItem("Another payment type is set as the default refund.", ErrorSeverity.Blocking))
      ElseIf Not paymentType.IsRefundType Then
        validationItems.Add(New ValidationItem("Payment type is set as default refund but the Refund box is not checked.", ErrorSeverity.Blocking))
      End If
    End If

    Return validationItems

  End Function


  ''' <summary>
  ''' Compares stored values with the edited ones and returns change rows whose FieldID codes are
  ''' noted on each branch. The stored receipt and items are read without dbContext and before
  ''' SaveReceipt writes anything, so they are the pre-edit values.
  ''' </summary>
  Private Function _LookForReceiptItemChanges(updatedReceipt As ReceiptEntity, updatedItems As List(Of SaveReceiptItem), originalPayments As List(Of ReceiptPayment), newPayments As List(Of ReceiptPayment)) As List(Of ReceiptChangeEntry)

    Dim returnList As New List(Of ReceiptChangeEntry)

    Dim changeEntry As ReceiptChangeEntry

    Dim originalReceipt As ReceiptEntity = _receiptDal.GetReceiptById(updatedReceipt.ReceiptId)

    If originalReceipt IsNot Nothing Then

      ' Names are compared trimmed and ignoring case, so a change only in letter case or outer
      ' spaces is not logged.
      If Not originalReceipt.CustomerName.Trim.Equals(updatedReceipt.CustomerName.Trim, StringComparison.OrdinalIgnoreCase) Then
        changeEntry = New ReceiptChangeEntry
        changeEntry.FieldID = 1 ' Customer Name
        changeEntry.OldValue = originalReceipt.CustomerName.Trim
        changeEntry.NewValue = updatedReceipt.CustomerName.Trim
        returnList.Add(changeEntry)
      End If

      ' For these nullable values, <> yields Nothing when either side is Nothing, and If treats
      ' that as False, so a change to or from an empty value is not recorded; the item charge
      ' comparison below behaves the same way.
      If originalReceipt.ReceiptDateTime <> updatedReceipt.ReceiptDateTime Then
        changeEntry = New ReceiptChangeEntry
        changeEntry.FieldID = 2  ' Receipt Date & Time
        changeEntry.OldValue = If(Not originalReceipt.ReceiptDateTime.HasValue, String.Empty, originalReceipt.ReceiptDateTime.Value.ToString)
        changeEntry.NewValue = If(Not updatedReceipt.ReceiptDateTime.HasValue, String.Empty, updatedReceipt.ReceiptDateTime.Value.ToString)
        returnList.Add(changeEntry)
      End If

    End If

    Dim originalChargeItems As List(Of ReceiptItemEntity) = _receiptDal.GetReceiptItems(updatedReceipt.ReceiptId)

    ' Only items present both before and after, matched by ReceiptItemId, are compared; added and
    ' removed items are logged by SaveReceipt from AddedItems and RemovedItems.
    For Each origItem As ReceiptItemEntity In originalChargeItems

      For Each updItem As SaveReceiptItem In updatedItems
        If origItem.ReceiptItemId = updItem.ReceiptItemId Then

          Dim origValue As Nullable(Of Decimal) = origItem.ChargeTotal, updValue As Nullable(Of Decimal) = updItem.ChargeTotal

          If origValue <> updValue Then
            changeEntry = New ReceiptChangeEntry
            changeEntry.FieldID = 3 ' Item Charge
            changeEntry.ReceiptItemID = origItem.ReceiptItemId
            changeEntry.OldValue = Format(origItem.ChargeTotal, "Currency")
            changeEntry.NewValue = Format(updItem.ChargeTotal, "Currency")
            returnList.Add(changeEntry)
          End If

        End If
      Next

    Next

    Dim foundIt As Boolean

    ' Payments are matched by PaymentID in both directions: an original missing from the new list
    ' is a deletion, and a new one missing from the originals is an insertion. Negative amounts
    ' pick the other FieldID and are shown as positive, so a removed cash payment of -20 gives
    ' FieldID 7 with OldValue of 20 in currency format followed by type and reference.
    For Each origPayment As ReceiptPayment In originalPayments
      foundIt = False
      For Each updPayment As ReceiptPayment In newPayments
        If origPayment.PaymentID = updPayment.PaymentID Then
          foundIt = True
          Exit For
        End If
      Next

      If Not foundIt Then
        changeEntry = New ReceiptChangeEntry
        changeEntry.ReceiptItemID = 0 ' original and updated items can be at different levels, so not using an item
        'this table is used for other changes as well, but we already know the change type at this point
        Dim paymentAmount As Decimal = origPayment.Amount

        If origPayment.Amount < 0 Then
          changeEntry.FieldID = 7 ' Payment Deleted
          paymentAmount = Math.Abs(paymentAmount)
        Else
          changeEntry.FieldID = 5 ' Original Payment Deleted
        End If

        changeEntry.OldValue = Format(paymentAmount, "Currency") & " " & origPayment.PaymentType & " " & origPayment.Reference
        changeEntry.NewValue = "" 'don't want to show the amount as a credit when displaying
        returnList.Add(changeEntry)
      End If
    Next

    ' Mirror of the loop above, for payments that are new on the receipt.
    For Each updPayment As ReceiptPayment In newPayments
      foundIt = False
      For Each origPayment As ReceiptPayment In originalPayments
        If origPayment.PaymentID = updPayment.PaymentID Then
          foundIt = True
          Exit For
        End If
      Next
      If Not foundIt Then
        changeEntry = New ReceiptChangeEntry
        changeEntry.ReceiptItemID = 0 'original and updated items can be at different levels, so not using an item
        'this table is used for other changes as well, but we already know the change type at this point
        Dim paymentAmount As Decimal = updPayment.Amount
        If paymentAmount < 0 Then
          changeEntry.FieldID = 6 ' Payment Inserted
          paymentAmount = Math.Abs(paymentAmount)
        Else
          changeEntry.FieldID = 4 ' Original Payment Inserted
        End If
        changeEntry.OldValue = "" 'don't display amount as credit
        changeEntry.NewValue = Format(paymentAmount, "Currency") & " " & updPayment.PaymentType & " " & updPayment.Reference
        returnList.Add(changeEntry)
      End If
    Next

    Return returnList

  End Function

  ''' <summary>
  ''' Entry and event times are both Now, and ItemType stores the enum's integer value. Returns
  ''' EntryId as it stands after AddEventLogEntity, which SaveReceipt uses to link change detail
  ''' rows.
  ''' </summary>
  Private Function _LogEvent(itemId As Integer, userId As Integer, title As String, details As String, workstationName As String, itemType As EventItemTypes, Optional dbContext As BrateNoDataContext = Nothing) As Integer

    Dim eventLog As New EventLogEntity

    eventLog.EntryDateTime = Now
    eventLog.EventDateTime = Now
    eventLog.ItemId = itemId
    eventLog.ItemType = CInt(itemType)
    eventLog.UserId = userId
    eventLog.Workstation = workstationName
    eventLog.Title = title
    eventLog.Details = details

    _eventLogDal.AddEventLogEntity(eventLog, dbContext)

    Return eventLog.EntryId

  End Function

  ''' <summary>
  ''' Returns the value of this entry's non-deleted input with the given InternalType, in any case,
  ''' or an empty string when none matches or the value is blank. SingleOrDefault throws when more
  ''' than one input matches, so each internal type may appear at most once per entry; multi-valued
  ''' types such as a_num go through _GetInternalInputValues.
  ''' </summary>
  Public Function GetInternalInputValue(inputType As String, entryId As Integer, inputs As List(Of ReceiptFeeInput)) As String

    Dim sReturn As String = Nothing

    sReturn = (From fi As ReceiptFeeInput In inputs
               Where Not fi.WasDeleted AndAlso fi.InternalType.Equals(inputType, StringComparison.OrdinalIgnoreCase) AndAlso fi.EntryId = entryId).Select(Function(fi) fi.Value).SingleOrDefault()
    If String.IsNullOrWhiteSpace(sReturn) Then sReturn = String.Empty
    Return sReturn

  End Function

  ''' <summary>
  ''' Returns all matching values in input order, blank ones included.
  ''' </summary>
  Private Function _GetInternalInputValues(inputType As String, entryId As Integer, inputs As List(Of ReceiptFeeInput)) As List(Of String)
    Return (From fi As ReceiptFeeInput In inputs
            Where Not fi.WasDeleted AndAlso fi.InternalType.Equals(inputType, StringComparison.OrdinalIgnoreCase) AndAlso fi.EntryId = entryId).Select(Function(fi) fi.Value).ToList()
  End Function

  ''' <summary>
  ''' Settles documentNumber and the book and page in autoBookInfo for one document entry. For a new
  ''' document, or any document when a suspended receipt is being completed, an entry that already
  ''' has a number keeps it and only reads auto-book data; otherwise a non-suspending save takes the
  ''' department's next number, while a suspending save gets an empty AutoBookInfo. For an existing
  ''' document on other saves, the number is kept or only read from the department, and the book
  ''' type is left alone.
  ''' </summary>
  Private Sub _DetermineNextDocumentNumber(dbContext As BrateNoDataContext, args As SaveReceiptArgs, ByRef currentReceiptItem As SaveReceiptItem, ByRef book As String, ByRef page As String, ByRef documentExists As Boolean, autoBookArgs As AutoBookArgs, ByRef pages As Integer, ByRef autoBookInfo As AutoBookInfo, ByRef documentNumber As String)

    Dim bookTypeDal As New BookTypeDal(_connectionString)

    If Not documentExists Or (args.IsSuspended AndAlso Not args.IsSuspending) Then

      If Not String.IsNullOrWhiteSpace(currentReceiptItem.DocumentNumber) Then

        documentNumber = currentReceiptItem.DocumentNumber
        autoBookArgs.InstrumentId = currentReceiptItem.InstrumentId
        autoBookArgs.PageCount = pages
        autoBookArgs.AutoBookEnabled = True
        autoBookInfo = bookTypeDal.GetAutoBook(autoBookArgs, dbContext)

      Else

        If Not args.IsSuspending Then
          Dim argsDept As New GetNextDocNumberArgs

          argsDept.DepartmentId = currentReceiptItem.DepartmentId
          ' UpdateNextAvailable True advances the department counter as the number is taken; the
          ' existing-document branch below passes False to only read it.
          argsDept.UpdateNextAvailable = True
          argsDept.Count = 0
          argsDept.AutoBookArgs = New AutoBookArgs()
          argsDept.AutoBookArgs.InstrumentId = currentReceiptItem.InstrumentId
          argsDept.AutoBookArgs.PageCount = pages
          argsDept.AutoBookArgs.AutoBookEnabled = True

          documentNumber = _departmentDal.GetNextDocumentNumber(argsDept, autoBookInfo, dbContext)
        ElseIf args.IsSuspending Then

          autoBookInfo = New AutoBookInfo

        End If

      End If

      ' With auto-booking on, the book type's next page moves on; with it off, the book and page
      ' typed into the inputs are used.
      If autoBookInfo.AutoEnabled Then

        'Also checks to make sure BookTypeEntity contains data before trying to increment by.
        Dim bookType As BookTypeEntity = bookTypeDal.GetBookTypeEntity(autoBookInfo.BookTypeID, dbContext)

        ' On an auto-roll, the result of MelriBexcessor.GetBookTypeAutoRollInfo supplies the
        ' document's book and page and the book type's next book and next page; CType reads
        ' IncrementBy.Value, so the book type needs an IncrementBy here.
        If autoBookInfo.AutoRoll AndAlso bookType IsNot Nothing Then

          'An Auto-Roll has just occured
          Dim melriBexcessor As New MelriBexcessor(_connectionString)
          Dim autoRollInfo As AutoRollInfo = melriBexcessor.GetBookTypeAutoRollInfo(autoBookInfo.Book,
                                                                                       autoBookInfo.Page,
                                                                                       autoBookInfo.NextAvailPage,
                                                                                       autoBookInfo.AutoRoll,
                                                                                       autoBookInfo.AllowOverage,
                                                                                       autoBookInfo.AllowSpanMultipleBooks,
                                                                                       autoBookInfo.MaxPagesPerBook,
                                                                                       pages,
                                                                                       CType(bookType.IncrementBy.Value, IncrementTypes),
                                                                                       autoBookInfo.PadPage,
                                                                                       autoBookInfo.PagePaddingCharacter,
                                                                                       autoBookInfo.PagePaddingLength)

          autoBookInfo.Book = autoRollInfo.DocumentBookNumber
          autoBookInfo.Page = autoRollInfo.DocumentPageNumber
          bookType.CurrentBookName = autoRollInfo.BookTypeNextBookNumber
          bookType.NextAvailablePage = autoRollInfo.BookTypeNextAvailablePage

          ' The book type edits are saved through the same dbContext, inside the open receipt
          ' transaction.
          dbContext.SaveChanges()

        ElseIf bookType IsNot Nothing Then

          ' IncrementBy 0 advances by the page count; any other value, or none, advances by one.
          ' Example: next page 100 and 3 pages give 103 with IncrementBy 0, otherwise 101.
          If bookType.IncrementBy.HasValue AndAlso
            bookType.IncrementBy.Value = 0 Then

            bookType.NextAvailablePage = bookType.NextAvailablePage + pages

          Else

            bookType.NextAvailablePage = bookType.NextAvailablePage + 1

          End If

          dbContext.SaveChanges()

        End If

      Else

        autoBookInfo.Book = book
        autoBookInfo.Page = page

      End If

    Else ' This doc exists

      'Get the instrument type ahead of time
      If Not String.IsNullOrWhiteSpace(currentReceiptItem.DocumentNumber) Then

        documentNumber = currentReceiptItem.DocumentNumber

      ElseIf Not args.IsSuspending Then

        ' Reads the department's next number without advancing it; a suspending save leaves
        ' documentNumber as it came in.
        Dim argsDept As New GetNextDocNumberArgs()

        argsDept.DepartmentId = currentReceiptItem.DepartmentId
        argsDept.UpdateNextAvailable = False
        argsDept.Count = 0

        argsDept.AutoBookArgs = New AutoBookArgs()

        argsDept.AutoBookArgs.InstrumentId = currentReceiptItem.InstrumentId
        argsDept.AutoBookArgs.PageCount = pages
        argsDept.AutoBookArgs.AutoBookEnabled = True

        documentNumber = _departmentDal.GetNextDocumentNumber(argsDept, autoBookInfo, dbContext)

      End If

    End If

  End Sub

  ''' <summary>
  ''' Suspending gives no record date. With a positive offset, documents are spaced from the receipt
  ''' time: the first uses the receipt time and each later one adds the running offset kept in
  ''' args.PreviousReceiptTimeOffset, so an offset of 30 gives receipt time, +30 s and +60 s for
  ''' three documents. With no offset, the entry's recdate and rectime inputs are joined, each
  ''' falling back to the receipt's own date or time, and parsed by Convert.ToDateTime under the
  ''' current culture.
  ''' </summary>
  Private Sub _DetermineRecordDateTime(args As SaveReceiptArgs, entryId As Integer, recordTimeOffset As Integer, useLongTimeFormat As Boolean, ByRef recordDateTime As Date?)

    If args.IsSuspending Then

      recordDateTime = Nothing

    Else

      Dim sRecordDate As String,
          sRecordTime As String,
          sRecordDateTime As String

      If recordTimeOffset > 0 Then

        If args.PreviousReceiptTimeOffset = 0 Then

          recordDateTime = args.Receipt.ReceiptDateTime

        Else

          recordDateTime = args.Receipt.ReceiptDateTime.Value.AddSeconds(CDbl(args.PreviousReceiptTimeOffset))

        End If

        ' Kept on args so the running offset carries from one document to the next within this
        ' save; a non-zero starting value offsets even the first document.
        args.PreviousReceiptTimeOffset += recordTimeOffset

      Else

        sRecordDate = GetInternalInputValue("recdate", entryId, args.Inputs)
        If String.IsNullOrWhiteSpace(sRecordDate) Then sRecordDate = args.Receipt.ReceiptDateTime.Value.ToShortDateString()

        sRecordTime = GetInternalInputValue("rectime", entryId, args.Inputs)
        If String.IsNullOrWhiteSpace(sRecordTime) Then sRecordTime = args.Receipt.ReceiptDateTime.Value.ToShortTimeString()

        sRecordDateTime = String.Format("{0} {1}", sRecordDate, sRecordTime)
        If Not String.IsNullOrWhiteSpace(sRecordTime) Then
          recordDateTime = Convert.ToDateTime(sRecordDateTime)
        Else
          recordDateTime = args.Receipt.ReceiptDateTime.Value
        End If

      End If

    End If

  End Sub

  ''' <summary>
  ''' True when any non-deleted input on the whole receipt, not just one entry, has code [svq] in
  ''' any case with a value CBool reads as True; CBool is applied to every such value.
  ''' </summary>
  Public Function _HasSVQInputChecked(inputs As List(Of ReceiptFeeInput)) As Boolean
    Dim hasSvq As Boolean
    For Each fi In inputs
      If Not fi.WasDeleted Then
        If fi.Code.Equals("[svq]", StringComparison.OrdinalIgnoreCase) Then
          Dim svq As Boolean = CBool(fi.Value)
          If svq Then hasSvq = True
        End If
      End If
    Next
    Return hasSvq
  End Function

  ''' <summary>
  ''' Reads this entry's internal inputs, settles record time, file number and document number,
  ''' builds the return-to details, then updates the existing document or adds a new one, setting
  ''' documentId and currentReceiptItem.DocumentId for a new one. mortgageValue and
  ''' considerationValue are ByVal, so what is parsed into them here reaches only the document
  ''' written by this call.
  ''' </summary>
  Private Sub _ProcessReceiptDocument(dbContext As BrateNoDataContext, args As SaveReceiptArgs, currentReceiptItem As SaveReceiptItem, mortgageValue As Decimal?, recordTimeOffset As Integer, useLongTimeFormat As Boolean, ByRef documentExists As Boolean, ByRef document As DocumentEntity, considerationValue As Decimal?, ByRef volCert As String, ByRef book As String, ByRef page As String, ByRef grantor As String, ByRef grantee As String, ByRef assessorNumbers As List(Of String), ByRef currentReturnTo As EntryReturnTo, ByRef autoBookInfo As AutoBookInfo, ByRef recordDateTime As Date?, ByRef documentNumber As String, ByRef documentId As Integer)

    Dim documentDal As New DocumentDal(_connectionString)
    Dim sPages As String
    Dim considerationFee As String
    Dim mortgageFee As String
    Dim documentDateString As String
    Dim retrievedOnDateString As String
    Dim fileNumber As String = String.Empty
    Dim documentDate As Date?
    Dim autoRetrievedDate As Date?
    Dim pages As Integer
    Dim sNewFileNumber As String
    Dim bUseAutoFileNumber As Boolean
    Dim autoBookArgs As AutoBookArgs

    documentId = If(currentReceiptItem.DocumentId.HasValue, currentReceiptItem.DocumentId.Value, 0)

    ' A DocumentId above 0 on the entry means the document is already stored.
    documentExists = documentId > 0

    sPages = GetInternalInputValue("pages", currentReceiptItem.EntryId, args.Inputs)
    ' A missing or non-numeric page count becomes 0.
    pages = If(IsNumeric(sPages), CInt(sPages), 0)

    considerationFee = GetInternalInputValue("cn", currentReceiptItem.EntryId, args.Inputs)
    ' Only positive numeric amounts are kept; 0, negative or text leaves the value unset, so an
    ' existing document keeps its stored amount.
    If IsNumeric(considerationFee) AndAlso Val(considerationFee) > 0 Then
      considerationValue = CDec(considerationFee)
    End If

    mortgageFee = GetInternalInputValue("mtgamount", currentReceiptItem.EntryId, args.Inputs)
    If IsNumeric(mortgageFee) AndAlso Val(mortgageFee) > 0 Then
      mortgageValue = CDec(mortgageFee)
    End If

    grantor = GetInternalInputValue("grantor", currentReceiptItem.EntryId, args.Inputs)
    ' Text inputs are cut to fixed lengths: grantor and grantee 70, book 20, page 10, vol/cert 20;
    ' an 85-character grantor keeps its first 70.
    If grantor.Length > 70 Then grantor = grantor.Substring(0, 70)

    grantee = GetInternalInputValue("grantee", currentReceiptItem.EntryId, args.Inputs)
    If grantee.Length > 70 Then grantee = grantee.Substring(0, 70)

    book = GetInternalInputValue("book", currentReceiptItem.EntryId, args.Inputs)
    If book.Length > 20 Then book = book.Substring(0, 20)

    page = GetInternalInputValue("page", currentReceiptItem.EntryId, args.Inputs)
    If page.Length > 10 Then page = page.Substring(0, 10)

    volCert = GetInternalInputValue("volcert", currentReceiptItem.EntryId, args.Inputs)
    If volCert.Length > 20 Then volCert = volCert.Substring(0, 20)

    ' Assessor numbers can repeat within an entry, so all values are collected.
    assessorNumbers = _GetInternalInputValues("a_num", currentReceiptItem.EntryId, args.Inputs)

    _DetermineRecordDateTime(args, currentReceiptItem.EntryId, recordTimeOffset, useLongTimeFormat, recordDateTime)

    documentDateString = GetInternalInputValue(FeeInputInternalTypes.DocumentDate.ToString(), currentReceiptItem.EntryId, args.Inputs)
    If IsDate(documentDateString) Then documentDate = CDate(documentDateString)

    retrievedOnDateString = GetInternalInputValue(FeeInputInternalTypes.ReceivedDate.ToString(), currentReceiptItem.EntryId, args.Inputs)
    If IsDate(retrievedOnDateString) Then autoRetrievedDate = CDate(retrievedOnDateString)

    ' InstrumentId.Value is read, so document entries must carry an instrument. When allowed, the
    ' automatic file number wins over the typed fileno input.
    bUseAutoFileNumber = _HasAutoFileNumber(currentReceiptItem.InstrumentId.Value, currentReceiptItem.EntryId, args.Inputs, args.IsEditMode, sNewFileNumber, dbContext)

    If bUseAutoFileNumber Then
      fileNumber = sNewFileNumber
    Else
      fileNumber = GetInternalInputValue("fileno", currentReceiptItem.EntryId, args.Inputs)
    End If

    ' File numbers from either source are cut to 20 characters.
    If fileNumber.Length > 20 Then fileNumber = fileNumber.Substring(0, 20)

    autoBookArgs = New AutoBookArgs
    _DetermineNextDocumentNumber(dbContext, args, currentReceiptItem, book, page, documentExists, autoBookArgs, pages, autoBookInfo, documentNumber)

    ' The number is copied onto the matching AddedItems entry so SaveReceipt's "Item Added" event
    ' can name it.
    If args.AddedItems.Any(Function(i) i.EntryID = currentReceiptItem.EntryId) Then
      Dim newItem = args.AddedItems.SingleOrDefault(Function(i) i.EntryID = currentReceiptItem.EntryId)
      newItem.DocNumber = documentNumber
    End If

    ' A suspended receipt keeps no document number or record date, whatever was computed above.
    If args.IsSuspending Then
      documentNumber = String.Empty
      recordDateTime = Nothing
    End If

    'Update Receipt Item Document Reference
    currentReturnTo = args.DetailReturnToItems.SingleOrDefault(Function(entry) entry.EntryId = currentReceiptItem.EntryId)

    ' SingleOrDefault above throws if two return-to details share this EntryId. When none matches,
    ' a fresh one is filled from ReturnToCustomer only if the receipt has no return-to details at
    ' all; otherwise it stays empty. A blank customer name gives empty fields with DocumentId -1,
    ' and a name starting with "See Receipt" leaves ReturnToName empty but keeps the address.
    If currentReturnTo Is Nothing Then

      currentReturnTo = New EntryReturnTo

      If Not args.DetailReturnToItems.Any Then
        If String.IsNullOrWhiteSpace(args.ReturnToCustomer.CustomerName) OrElse args.ReturnToCustomer.CustomerName Is Nothing Then
          currentReturnTo.ReturnToName = String.Empty
          currentReturnTo.ReturnToAddress1 = String.Empty
          currentReturnTo.ReturnToAddress2 = String.Empty
          currentReturnTo.ReturnToCity = String.Empty
          currentReturnTo.ReturnToState = String.Empty
          currentReturnTo.ReturnToZip = String.Empty
          currentReturnTo.PrintLabelsInBatch = False
          currentReturnTo.DocumentId = -1
          currentReturnTo.CustomerId = 0
          currentReturnTo.SelectionName = String.Empty
        Else
          currentReturnTo.CustomerId = CInt(args.ReturnToCustomer.CustomerID)
          currentReturnTo.ReturnToName = If(args.ReturnToCustomer.CustomerName.StartsWith("See Receipt"),
                                                              String.Empty, args.ReturnToCustomer.CustomerName)
          currentReturnTo.SelectionName = args.ReturnToCustomer.SelectionName
          currentReturnTo.ReturnToAddress1 = args.ReturnToCustomer.Address1
          currentReturnTo.ReturnToAddress2 = args.ReturnToCustomer.Address2
          currentReturnTo.ReturnToCity = args.ReturnToCustomer.City
          currentReturnTo.ReturnToState = args.ReturnToCustomer.State
          currentReturnTo.ReturnToZip = args.ReturnToCustomer.Zip
          currentReturnTo.PrintLabelsInBatch = args.PrintReturnLabelsInBatch
          currentReturnTo.DocumentId = documentId
        End If
      End If
    End If
    ' Source defaults to PAPER only when neither Source nor ReturnMethod is set.
    If String.IsNullOrWhiteSpace(currentReturnTo.Source) AndAlso
      String.IsNullOrWhiteSpace(currentReturnTo.ReturnMethod) Then

      currentReturnTo.Source = "PAPER"

    End If

    ' Existing document: number, record date, customer, receipt link, return-to, page count and
    ' source are overwritten, while DocumentDate, ReceivedDate and ReceivedFrom stay as stored.
    If documentExists Then

      document = documentDal.GetDocumentEntity(documentId, False, dbContext)

      document.DocumentNumber = documentNumber
      document.DateRecorded = recordDateTime
      ' CustomerID is used only when it is numeric and above 0; otherwise 0 is stored.
      document.CustomerId = If(IsNumeric(args.ReturnToCustomer.CustomerID) AndAlso
                                              CInt(args.ReturnToCustomer.CustomerID) > 0, CInt(args.ReturnToCustomer.CustomerID),
                                              0)
      document.ReceiptId = args.Receipt.ReceiptId
      document.ReturnTo = currentReturnTo.ReturnToName
      document.ReturnToSelectionName = currentReturnTo.ReturnToName
      document.ReturnAddressLine1 = currentReturnTo.ReturnToAddress1
      document.ReturnAddressLine2 = currentReturnTo.ReturnToAddress2
      document.ReturnCity = currentReturnTo.ReturnToCity
      document.ReturnState = currentReturnTo.ReturnToState
      document.ReturnZip = currentReturnTo.ReturnToZip

      'audit properties
      document.LastModifiedDateTime = Now
      document.LastModificationId = args.UserId

      'indexing properties
      document.PrintReturnLabel = currentReturnTo.PrintLabelsInBatch
      document.Source = currentReturnTo.Source
      document.Pages = pages
      document.ReturnMethod = currentReturnTo.ReturnMethod

      If considerationValue.HasValue Then document.Consideration = considerationValue
      If mortgageValue.HasValue Then document.MortgageAmount = mortgageValue

      Dim bSVQ = _HasSVQInputChecked(args.Inputs)

      ' The stored file number is kept when an automatic one was allowed or any [svq] input on the
      ' receipt is checked; the automatic number itself is not written to an existing document
      ' here.
      If Not bUseAutoFileNumber AndAlso Not bSVQ Then
        document.FileNumber = fileNumber.Trim
      End If

      documentDal.UpdateDocument(document, dbContext)

    Else

      ' New document: fields come from the inputs and the receipt, and the id AddDocumentEntity
      ' assigns is copied back so the item, return-to and later rows can refer to it.
      document = New DocumentEntity()
      document.DocumentNumber = documentNumber

      document.DocumentDate = documentDate

      document.DepartmentId = currentReceiptItem.DepartmentId
      document.DateRecorded = recordDateTime
      document.ReceivedDate = autoRetrievedDate
      document.CustomerId = If(IsNumeric(args.ReturnToCustomer.CustomerID) AndAlso
                                              CInt(args.ReturnToCustomer.CustomerID) > 0, CInt(args.ReturnToCustomer.CustomerID),
                                              0)
      document.ReceiptId = args.Receipt.ReceiptId
      document.ReceivedFrom = args.ReceivedFrom
      document.ReturnTo = currentReturnTo.ReturnToName
      document.ReturnToSelectionName = currentReturnTo.ReturnToName
      document.ReturnAddressLine1 = currentReturnTo.ReturnToAddress1
      document.ReturnAddressLine2 = currentReturnTo.ReturnToAddress2
      document.ReturnCity = currentReturnTo.ReturnToCity
      document.ReturnState = currentReturnTo.ReturnToState
      document.ReturnZip = currentReturnTo.ReturnToZip
      document.Pages = pages
      document.Consideration = considerationValue
      document.MortgageAmount = mortgageValue
      document.FileNumber = fileNumber.Trim

      'audit properties 
      document.CreateDateTime = Now
      document.CreatorId = args.UserId
      document.LastModifiedDateTime = Now
      document.LastModificationId = args.UserId

      'indexing properties
      document.PrintReturnLabel = currentReturnTo.PrintLabelsInBatch
      document.Source = currentReturnTo.Source
      document.ReturnMethod = currentReturnTo.ReturnMethod

      documentDal.AddDocumentEntity(document, dbContext)

      'reset properties on receipt item to link to new document
      currentReceiptItem.DocumentId = document.DocumentId
      documentId = document.DocumentId

    End If ' documentExists

  End Sub

  ''' <summary>
  ''' Adds the rows a new document needs: its primary instrument with book, page and vol/cert, a
  ''' grantor (PartyType 1) and grantee (PartyType 2) at sort order 1 when given, one assessor
  ''' number per non-blank value, and empty CPL or business registration rows when the instrument
  ''' shows those tabs. SaveReceipt passes the auto-book values, so book and page here are the ones
  ''' _DetermineNextDocumentNumber settled.
  ''' </summary>
  Private Sub _AddReceiptDocumentChildren(dbContext As BrateNoDataContext, receiptItem As SaveReceiptItem, documentId As Integer, volCert As String, book As String, page As String, grantor As String, grantee As String, assessorNumbers As List(Of String))
    Dim documentDal As New DocumentDal(_connectionString)

    'document instruments
    Dim documentInstrument As New DocumentInstrumentEntity

    documentInstrument.DocumentId = documentId
    documentInstrument.InstrumentId = CInt(receiptItem.InstrumentId)
    documentInstrument.IsPrimary = True
    documentInstrument.Book = book
    documentInstrument.VolCert = volCert
    documentInstrument.Page = page

    documentDal.AddDocumentInstrumentEntity(documentInstrument, dbContext)

    Dim partyDal As New PartyDal(_connectionString)

    If Not String.IsNullOrWhiteSpace(grantor) Then
      Dim party As New PartyEntity

      party.DocumentId = documentId
      party.PartyName = grantor
      party.PartyType = 1
      party.SortOrder = 1

      partyDal.AddPartyEntity(party, dbContext)
    End If

    If Not String.IsNullOrWhiteSpace(grantee) Then
      Dim party As New PartyEntity

      party.DocumentId = documentId
      party.PartyName = grantee
      party.PartyType = 2
      party.SortOrder = 1

      partyDal.AddPartyEntity(party, dbContext)
    End If

    Dim assessorNumberDal As New AssessorNumberDal(_connectionString)

    For Each aNum As String In assessorNumbers
      If Not String.IsNullOrWhiteSpace(aNum) Then
        Dim assNum As New AssessorNumberEntity

        assNum.DocumentId = documentId
        assNum.AssessorNumber1 = aNum
        assNum.FromReceipt = True

        assessorNumberDal.AddAssessorNumber(assNum, dbContext)
      End If
    Next


    Dim instrumentDal = New InstrumentDal(_connectionString)
    ' This instrument lookup is not given dbContext; GetValueOrDefault treats an unset tab flag as
    ' False.
    Dim sfInstrument = instrumentDal.GetInstrumentEntity(documentInstrument.InstrumentId)

    ' Add CPL and Business records
    If sfInstrument IsNot Nothing Then

      If sfInstrument.ShowCPLTab.GetValueOrDefault Then

        Dim cplDal = New ConcealedPistolLicenseDal(_connectionString)
        Dim cpl = New ConcealedPistolLicenseEntity With {.DocID = documentId}

        cplDal.AddLicense(cpl, dbContext)

      End If

      If sfInstrument.ShowBusinessRegistrationTab.GetValueOrDefault Then

        Dim businessDal = New BusinessRegistrationDal(_connectionString)
        Dim business = New BusinessRegistrationEntity With {.DocumentID = documentId}

        businessDal.AddRegistration(business, dbContext)

      End If
    End If

  End Sub

  ''' <summary>
  ''' Updates an existing document from the inputs without clearing anything: a blank book, page,
  ''' vol/cert, grantor or grantee leaves the stored value. Grantor and grantee are updated at sort
  ''' order 1, or added there when missing.
  ''' </summary>
  Private Sub _UpdateReceiptDocumentChildren(dbContext As BrateNoDataContext, args As SaveReceiptArgs, documentId As Integer, volCert As String, book As String, page As String, grantor As String, grantee As String)

    Dim documentDal As New DocumentDal(_connectionString)

    ' A primary instrument is expected to exist; each non-blank field is written with its own
    ' update call.
    Dim documentInstrument As DocumentInstrumentEntity = documentDal.GetPrimaryDocumentInstrumentEntity(documentId, False, dbContext)

    If Not String.IsNullOrWhiteSpace(book) Then
      documentInstrument.Book = book
      documentDal.UpdateDocumentInstrument(documentInstrument, dbContext)
    End If

    If Not String.IsNullOrWhiteSpace(page) Then
      documentInstrument.Page = page
      documentDal.UpdateDocumentInstrument(documentInstrument, dbContext)
    End If

    If Not String.IsNullOrWhiteSpace(volCert) Then
      documentInstrument.VolCert = volCert
      documentDal.UpdateDocumentInstrument(documentInstrument, dbContext)
    End If

    Dim partyDal As New PartyDal(_connectionString)

    If Not String.IsNullOrWhiteSpace(grantor) Then
      Dim party As PartyEntity = partyDal.GetPartyEntity(documentId, PartyTypes.Grantor, 1, dbContext)
      If party IsNot Nothing Then
        party.PartyName = grantor
        partyDal.UpdateParty(party, dbContext)
      Else
        party = New PartyEntity

        party.DocumentId = documentId
        party.PartyName = grantor
        party.PartyType = 1
        party.SortOrder = 1

        partyDal.AddPartyEntity(party, dbContext)
      End If
    End If

    If Not String.IsNullOrWhiteSpace(grantee) Then
      Dim party As PartyEntity = partyDal.GetPartyEntity(documentId, PartyTypes.Grantee, 1, dbContext)
      If party IsNot Nothing Then
        party.PartyName = grantee
        partyDal.UpdateParty(party, dbContext)
      Else
        party = New PartyEntity

        party.DocumentId = documentId
        party.PartyName = grantee
        party.PartyType = 2
        party.SortOrder = 1

        partyDal.AddPartyEntity(party, dbContext)
      End If
    End If

    Dim assessorNumberDal As New AssessorNumberDal(_connectionString)

    ' Assessor numbers follow each a_num input's AssessorNumberId: 0 with a value inserts a new
    ' row, a non-zero id with a blank value deletes that row, and a non-zero id with a value
    ' updates it trimmed if it still exists. Inputs are not filtered by EntryId here, so every
    ' a_num input on the receipt is applied to this documentId.
    For Each input As ReceiptFeeInput In args.Inputs
      If Not input.WasDeleted AndAlso input.InternalType.Equals("a_num", StringComparison.OrdinalIgnoreCase) AndAlso
            Not String.IsNullOrWhiteSpace(input.AssessorNumberId) AndAlso
            IsNumeric(input.AssessorNumberId) Then
        If CInt(input.AssessorNumberId) = 0 AndAlso Not String.IsNullOrWhiteSpace(input.Value) Then
          'insert
          Dim assessorNumber As New AssessorNumberEntity
          assessorNumber.DocumentId = documentId
          assessorNumber.AssessorNumber1 = input.Value
          assessorNumber.FromReceipt = True
          assessorNumberDal.AddAssessorNumber(assessorNumber, dbContext)
        Else
          If String.IsNullOrWhiteSpace(input.Value) Then
            Dim sAssessorNumber As String = input.AssessorNumberId
            assessorNumberDal.DeleteAssessorNumber(CInt(sAssessorNumber), dbContext)
          Else
            Dim assessorNumber As AssessorNumberEntity = assessorNumberDal.GetAssessorEntity(CInt(input.AssessorNumberId), dbContext)

            If assessorNumber IsNot Nothing Then
              assessorNumber.AssessorNumber1 = input.Value.Trim()
              assessorNumberDal.UpdateAssessorNumber(assessorNumber, dbContext)
            End If
          End If
        End If
      End If
    Next

  End Sub

  ''' <summary>
  ''' In edit mode an entry with a positive EntryId updates the stored item of that id; other
  ''' entries are added as new items under the receipt, and DepartmentId is set only on insert. For
  ''' non-document entries, the entry's return-to detail, if any, is saved as a ReceiptItemReturnTo
  ''' row (added or updated by receipt item id) and the row's id is written back to currentReturnTo.
  ''' </summary>
  Private Function _SaveReceiptItem(dbContext As BrateNoDataContext, args As SaveReceiptArgs, rCharge As SaveReceiptItem, documentId As Integer, ByRef currentReturnTo As EntryReturnTo) As ReceiptItemEntity

    Dim torrensDal As New ReceiptItemReturnToDal(_connectionString)
    Dim receiptItem As ReceiptItemEntity

    ' EntryId is passed as the receipt item id for the lookup.
    If args.IsEditMode AndAlso rCharge.EntryId > 0 Then

      receiptItem = _receiptDal.GetReceiptItem(rCharge.EntryId, dbContext)
      If receiptItem IsNot Nothing Then
        receiptItem.Description = rCharge.EntryType
        receiptItem.DocumentId = documentId
        receiptItem.InstrumentId = rCharge.InstrumentId
        receiptItem.SortOrder = rCharge.SortOrder
        receiptItem.ChargeTotal = rCharge.ChargeTotal
        receiptItem.OverrideCharges = rCharge.OverrideCharges
        receiptItem.NoCharges = rCharge.NoCharges
        rCharge.ReceiptItemId = receiptItem.ReceiptItemId
        _receiptDal.UpdateReceiptItem(receiptItem, dbContext)
      End If
    Else

      receiptItem = New ReceiptItemEntity()

      receiptItem.ReceiptId = args.Receipt.ReceiptId
      receiptItem.Description = rCharge.EntryType
      receiptItem.DocumentId = documentId
      receiptItem.InstrumentId = rCharge.InstrumentId
      receiptItem.SortOrder = rCharge.SortOrder
      receiptItem.ChargeTotal = rCharge.ChargeTotal
      receiptItem.DepartmentId = rCharge.DepartmentId
      receiptItem.OverrideCharges = rCharge.OverrideCharges
      receiptItem.NoCharges = rCharge.NoCharges

      _receiptDal.AddReceiptItem(receiptItem, dbContext)

      rCharge.ReceiptItemId = receiptItem.ReceiptItemId

    End If


    ' Document entries carry their return-to in the document fields, so only other entries get a
    ' receipt item return-to row.
    If Not rCharge.EntryType.Equals("Document", StringComparison.OrdinalIgnoreCase) Then

      'Need to handle the Return To search here to assign the returnToId

      currentReturnTo = args.DetailReturnToItems.FirstOrDefault(Function(entry) entry.EntryId = rCharge.EntryId)

      If currentReturnTo IsNot Nothing Then

        If String.IsNullOrWhiteSpace(currentReturnTo.Source) AndAlso
          String.IsNullOrWhiteSpace(currentReturnTo.ReturnMethod) Then

          currentReturnTo.Source = "PAPER"

        End If

        Dim rReturnTo As ReceiptItemReturnToEntity = torrensDal.GetByReceiptItemId(rCharge.ReceiptItemId, dbContext)

        If rReturnTo Is Nothing Then

          rReturnTo = New ReceiptItemReturnToEntity()

          rReturnTo.ReceiptItemID = receiptItem.ReceiptItemId
          rReturnTo.Name = currentReturnTo.ReturnToName
          rReturnTo.Address1 = currentReturnTo.ReturnToAddress1
          rReturnTo.Address2 = currentReturnTo.ReturnToAddress2
          rReturnTo.City = currentReturnTo.ReturnToCity
          rReturnTo.State = currentReturnTo.ReturnToState
          rReturnTo.Zip = currentReturnTo.ReturnToZip
          rReturnTo.Source = currentReturnTo.Source
          rReturnTo.ReturnMethod = currentReturnTo.ReturnMethod

          torrensDal.AddReceiptItemReturnTo(rReturnTo, dbContext)

          currentReturnTo.ReturnToId = rReturnTo.ReceiptItemReturnToID

        Else

          rReturnTo.ReceiptItemID = receiptItem.ReceiptItemId
          rReturnTo.Name = currentReturnTo.ReturnToName
          rReturnTo.Address1 = currentReturnTo.ReturnToAddress1
          rReturnTo.Address2 = currentReturnTo.ReturnToAddress2
          rReturnTo.City = currentReturnTo.ReturnToCity
          rReturnTo.State = currentReturnTo.ReturnToState
          rReturnTo.Zip = currentReturnTo.ReturnToZip
          rReturnTo.Source = currentReturnTo.Source
          rReturnTo.ReturnMethod = currentReturnTo.ReturnMethod

          torrensDal.UpdateReceiptItemReturnTo(rReturnTo, dbContext)

          currentReturnTo.ReturnToId = rReturnTo.ReceiptItemReturnToID

        End If

      End If

    End If

    Return receiptItem

  End Function

  ''' <summary>
  ''' Creates an SVQ document tied to the parent document. Both fee_input_svq_dept and
  ''' fee_input_svq_instrument must be numeric; otherwise only results.SVQCreationFailed is set and
  ''' the new, unsaved DocumentEntity is returned, whose DocumentId the caller compares with 0.
  ''' </summary>
  Private Function _HandleSVQDocumentCreation(documentId As Integer, recordDate As Date?, documentDate As Date?, customerId As Integer?, userId As Integer, svqReceivedFromText As String, parentDocumentAutoBookInfo As AutoBookInfo, updateNext As Boolean, machineName As String, ByRef results As SaveReceiptResults, currentReturnTo As EntryReturnTo, dbContext As BrateNoDataContext) As DocumentEntity

    Dim utilProc = New UtilitiesProcessor(_connectionString)

    ' SVQ Options
    Dim svqDepartment = utilProc.GetOption(New OptionCriteria("fee_input_svq_dept"))
    Dim svqInstrument = utilProc.GetOption(New OptionCriteria("fee_input_svq_instrument"))

    Dim svqDocument = New DocumentEntity()
    Dim bookTypeDal As New BookTypeDal(_connectionString)

    If IsNumeric(svqDepartment) AndAlso IsNumeric(svqInstrument) Then

      Dim autoBookArgs As New AutoBookArgs()
      autoBookArgs.InstrumentId = CInt(svqInstrument)
      autoBookArgs.PageCount = 1
      ' Auto-book data for the SVQ instrument at one page only feeds the number lookup; the SVQ's
      ' book and page are copied from the parent's AutoBookInfo below.
      Dim svqAutoBookInfo As AutoBookInfo = bookTypeDal.GetAutoBook(autoBookArgs, dbContext)

      Dim argsDept As New GetNextDocNumberArgs()
      argsDept.DepartmentId = CInt(svqDepartment)
      ' The caller passes updateNext False, and the department counter is advanced explicitly
      ' after the document is added.
      argsDept.UpdateNextAvailable = updateNext
      argsDept.Count = 0

      argsDept.AutoBookArgs = New AutoBookArgs()
      argsDept.AutoBookArgs.InstrumentId = CInt(svqInstrument)
      argsDept.AutoBookArgs.PageCount = 1
      argsDept.AutoBookArgs.AutoBookEnabled = True

      svqDocument.DocumentNumber = _departmentDal.GetNextDocumentNumber(argsDept, svqAutoBookInfo, dbContext)

      If documentDate.HasValue Then
        svqDocument.DocumentDate = documentDate
      End If

      If recordDate.HasValue Then
        svqDocument.DateRecorded = recordDate
      End If

      svqDocument.DepartmentId = CInt(svqDepartment)
      ' ReceiptId 0 keeps the SVQ off the receipt itself; it is tied to the parent through a
      ' related-document row instead.
      svqDocument.CustomerId = customerId
      svqDocument.ReceiptId = 0
      svqDocument.Pages = 1

      'audit properties 
      svqDocument.CreateDateTime = Now
      svqDocument.CreatorId = userId
      svqDocument.LastModifiedDateTime = Now
      svqDocument.LastModificationId = userId

      'set received from to the ReceivedFrom input text
      svqDocument.ReceivedFrom = svqReceivedFromText
      svqDocument.IsERecorded = False
      svqDocument.ReturnMethod = String.Empty

      If currentReturnTo IsNot Nothing Then
        ' ReturnTo takes the selection name rather than ReturnToName.
        svqDocument.ReturnTo = currentReturnTo.SelectionName
        svqDocument.ReturnAddressLine1 = currentReturnTo.ReturnToAddress1
        svqDocument.ReturnAddressLine2 = currentReturnTo.ReturnToAddress2
        svqDocument.ReturnCity = currentReturnTo.ReturnToCity
        svqDocument.ReturnState = currentReturnTo.ReturnToState
        svqDocument.ReturnZip = currentReturnTo.ReturnToZip
      End If

      Dim documentDal As New DocumentDal(_connectionString)
      documentDal.AddDocumentEntity(svqDocument, dbContext)
      _departmentDal.IncrementDepartmentNextAvailableDocumentNumber(CInt(svqDepartment), dbContext)

      'Event Log
      Dim eventLog As New EventLogEntity()

      eventLog.Details = String.Format("SVQ {0} was created via Receipting.", svqDocument.DocumentNumber)
      eventLog.EntryDateTime = Now
      eventLog.ItemId = svqDocument.DocumentId
      eventLog.ItemType = EventItemTypes.Document
      eventLog.Title = "Created"
      eventLog.UserId = userId
      eventLog.Workstation = machineName

      Dim eventLogDal As New EventLogDal(_connectionString)

      eventLogDal.AddEventLogEntity(eventLog, dbContext)

      'Document Instrument
      Dim documentInstrument As New DocumentInstrumentEntity()

      documentInstrument.DocumentId = svqDocument.DocumentId
      documentInstrument.InstrumentId = CInt(svqInstrument)
      documentInstrument.Book = parentDocumentAutoBookInfo.Book
      documentInstrument.Page = parentDocumentAutoBookInfo.Page
      documentInstrument.IsPrimary = True

      documentDal.AddDocumentInstrumentEntity(documentInstrument, dbContext)

      'we are inserting a record into Related Documents as well
      Dim n_relatedDocumentEntity = New RelatedDocumentEntity

      ' The related row has the parent as DocumentId and the SVQ as RelatedDocumentId, with the
      ' SVQ's number and the book and page copied from the parent; every release flag is False.
      n_relatedDocumentEntity.DocumentId = documentId
      n_relatedDocumentEntity.RelatedDocumentId = svqDocument.DocumentId

      n_relatedDocumentEntity.FullRelease = False
      n_relatedDocumentEntity.PartialRelease = False
      n_relatedDocumentEntity.RelatedBook = documentInstrument.Book
      n_relatedDocumentEntity.RelatedPage = documentInstrument.Page

      n_relatedDocumentEntity.Released = False

      n_relatedDocumentEntity.RelatedDocumentNumber = svqDocument.DocumentNumber
      n_relatedDocumentEntity.RelationId = 0

      Dim relatedDocDal = New RelatedDocumentDal(_connectionString)
      relatedDocDal.AddRelatedDocumentEntity(n_relatedDocumentEntity, dbContext)

    Else
      results.SVQCreationFailed = True
    End If

    Return svqDocument

  End Function

  ''' <summary>
  ''' Saves a ReceiptInput row for every non-deleted input of this entry, then acts on two kinds of
  ''' input on entries with a negative EntryId: a [certificates] count, when the receipt is licensed
  ''' for Torrens, creates that many certificates for the document, and an SVQ flag set to true
  ''' creates an SVQ document and records it in results.
  ''' </summary>
  Private Sub _ProcessFeeInputs(dbContext As BrateNoDataContext, args As SaveReceiptArgs, currentReceiptItem As SaveReceiptItem, documentId As Integer, currentReturnTo As EntryReturnTo, autoBookInfo As AutoBookInfo, ByRef results As SaveReceiptResults, receiptItem As ReceiptItemEntity, ByRef certificatesCreated As List(Of String), recordDateTime As Date?, documentDate As Date?, customerId As Integer?)
    For Each rInput As ReceiptFeeInput In args.Inputs
      If Not rInput.WasDeleted Then
        If rInput.EntryId = currentReceiptItem.EntryId Then
          Dim receiptInput As New ReceiptInputEntity()

          receiptInput.ReceiptItemID = receiptItem.ReceiptItemId
          receiptInput.FeeInputID = rInput.FeeInputID
          receiptInput.Value = rInput.Value
          _receiptDal.AddReceiptinput(receiptInput, dbContext)

          Dim sCertCount As String

          ' Codes compare ignoring case. Inputs on entries with EntryId 0 or above never create
          ' certificates or SVQs here.
          If rInput.Code.Equals("[certificates]", StringComparison.OrdinalIgnoreCase) AndAlso
                 args.IsLicensedForTorrens AndAlso rInput.EntryId < 0 Then

            sCertCount = rInput.Value

            ' A non-numeric count gives 0 and creates none; a value of "2" runs the loop twice,
            ' taking a new number from GetRealTimeTorrensNumber each time.
            Dim certCount = If(IsNumeric(sCertCount), CInt(sCertCount), 0)

            For i = 0 To certCount - 1

              Dim torrensProc = New TorrensCertificateProcessor(_connectionString)
              Dim torrensDal As New TorrensCertificateDal(_connectionString)

              Dim torrensNumber = torrensProc.GetRealTimeTorrensNumber(dbContext)

              Dim autoIndexDocument = torrensProc.GetAutoDocumentIndexingOption()

              Dim torrensCert As New TorrensCertificateEntity()

              torrensCert.CertificateNumber = torrensNumber
              torrensCert.CertificateType = 1
              ' Reads recordDateTime.Value, so this path needs a record date.
              torrensCert.CertificateDate = recordDateTime.Value
              torrensCert.DeedDocumentID = documentId
              torrensCert.Status = 1
              torrensCert.AutoUpdateDocument = autoIndexDocument
              torrensCert.CreatedByUser = args.UserName
              torrensCert.LastModDateTime = Now

              torrensDal.AddTorrensCertificateEntity(torrensCert, dbContext)

              certificatesCreated.Add(torrensCert.CertificateNumber)

            Next

          ElseIf (rInput.InternalType.Equals("create_svq", StringComparison.OrdinalIgnoreCase) OrElse
                                  rInput.Code.ToLower.Contains("svq")) AndAlso rInput.EntryId < 0 Then

            ' An input counts as the SVQ flag when its InternalType is create_svq or its code
            ' contains svq in any case; CBool converts its value.
            Dim createSVQ As Boolean = CBool(rInput.Value)

            If createSVQ Then

              Dim svqDoc As DocumentEntity = _HandleSVQDocumentCreation(documentId, recordDateTime, documentDate, customerId, args.UserId, args.SVQReceivedFromText, autoBookInfo, False, args.MachineName, results, currentReturnTo, dbContext)

              ' DocumentId stays 0 when the options blocked creation, so nothing is recorded then.
              If svqDoc.DocumentId <> 0 Then

                results.DocumentIds.Add(svqDoc.DocumentId)
                ' CreatedSVQs is read at the end of SaveReceipt to update the parent's file number
                ' and the SVQ source.
                results.CreatedSVQs.Add(New SVQDocumentRecord() With {.SVQDocumentNumber = svqDoc.DocumentNumber, .ParentDocumentID = documentId})

              End If

            End If

          End If

        End If ' rInput.EntryId = currentReceiptItem.EntryId
      End If ' Not rInput.WasDeleted 
    Next ' rInput

  End Sub

  ''' <summary>
  ''' Writes one Charge row per non-deleted fee of this entry, with the fee total negated and its
  ''' FeeItemId and Private flag kept. Example: a 12.50 fee gives Amount -12.50, which the positive
  ''' payment rows from _ProcessReceiptTransactions offset.
  ''' </summary>
  Private Sub _ProcessReceiptFees(dbContext As BrateNoDataContext, args As SaveReceiptArgs, saveReceiptItem As SaveReceiptItem, documentId As Integer, receiptItem As ReceiptItemEntity)

    For Each fee As ReceiptCreationFeeItem In args.Fees
      If Not fee.WasDeleted Then
        If fee.EntryId = saveReceiptItem.EntryId Then
          Dim transaction As New TransactionEntity()

          transaction.ReceiptId = args.Receipt.ReceiptId
          transaction.ReceiptItemId = receiptItem.ReceiptItemId
          transaction.AccountId = fee.AccountId
          transaction.FeeItemId = fee.FeeItemId

          transaction.Amount = -fee.Total
          transaction.DocumentId = documentId

          transaction.TransactionType = saveReceiptItem.EntryType
          transaction.PaymentType = "Charge"
          transaction.PaymentReference = String.Empty

          transaction.RefTransId = 0
          transaction.POAReceiptId = 0
          transaction.CreatedDateStamp = Now
          transaction.Private = fee.IsPrivate

          Dim transactionDal As New TransactionDal(_connectionString)

          transactionDal.AddTransaction(transaction, dbContext)
        End If
      End If
    Next


  End Sub

End Class
