Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Entities
Imports BrateNo.Common.ExportClasses.FeeStructures
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.Data

Namespace DAL
    ''' <summary>
    ''' The receipt, fee setup and payment type members ReceiptProcessor calls: adds that mirror the
    ''' Update methods beside them, the public doors to the private context-sharing helpers, and the
    ''' look-ups for the receipt screens and reports.
    ''' </summary>
    Partial Public Class ReceiptDal

        ''' <summary>
        ''' The parameterless constructor reads the connection string from the application settings.
        ''' Every method shown here builds its contexts from _connectionString, so the instance
        ''' keeps only that string between calls.
        ''' </summary>
        Public Sub New()
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        ''' <summary>
        ''' Nothing here checks the connection string. It is first used when a method creates a
        ''' context, so a bad value only shows up as an error from that call.
        ''' </summary>
        Public Sub New(connectionString As String)
            _connectionString = connectionString
        End Sub

#Region "Receipts"

        ''' <summary>
        ''' SingleOrDefault returns Nothing when no receipt has the id and throws if more than one
        ''' row matches. The context is disposed on return, so the entity comes back on its own
        ''' rather than tied to a live context.
        ''' </summary>
        Public Function GetReceiptById(receiptId As Integer) As ReceiptEntity
            Using context As New BrateNoDataContext(_connectionString)
                Return (From r In context.ReceiptEntities Where r.ReceiptId = receiptId).SingleOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' Adds the receipt alone (no items, inputs or transactions); its new id is set on it.
        ''' </summary>
        Public Sub AddReceiptWithNoChildren(receiptEntity As ReceiptEntity, Optional outsideContext As BrateNoDataContext = Nothing)
            ' When the caller passes a context, the add runs inside the caller's unit of work and
            ' that context's lifetime stays with the caller. Otherwise a private context is opened
            ' and disposed around this one call. The other methods that take an optional context
            ' follow the same pattern.
            If outsideContext Is Nothing Then
                Using context As New BrateNoDataContext(_connectionString)
                    _AddReceiptWithNoChildren(receiptEntity, context)
                End Using
            Else
                _AddReceiptWithNoChildren(receiptEntity, outsideContext)
            End If
        End Sub

        ''' <summary>
        ''' Pass the context that loaded or added the receipt to keep the update in the same unit of
        ''' work. With no context, the private helper works in a fresh one that is disposed before
        ''' the method returns.
        ''' </summary>
        Public Sub UpdateReceipt(receipt As ReceiptEntity, Optional outsideContext As BrateNoDataContext = Nothing)
            If outsideContext Is Nothing Then
                Using context As New BrateNoDataContext(_connectionString)
                    _UpdateReceipt(receipt, context)
                End Using
            Else
                _UpdateReceipt(receipt, outsideContext)
            End If
        End Sub

        ''' <summary>
        ''' Void is nullable, and only a stored True counts as voided, so Nothing and False both
        ''' give False. An id with no receipt also gives False, so the caller cannot tell "not
        ''' voided" from "not found".
        ''' </summary>
        Public Function IsReceiptVoided(receiptId As Integer) As Boolean
            Using context As New BrateNoDataContext(_connectionString)
                Return (From r In context.ReceiptEntities
                        Where r.ReceiptId = receiptId AndAlso r.Void.HasValue AndAlso r.Void.Value).Any()
            End Using
        End Function

        ''' <summary>
        ''' Adds an adjustment as a receipt of type "Adjustment"; its new id is set on the adjustment.
        ''' </summary>
        Public Sub AddReceiptAdjustment(adjustment As AdjustmentReceipt)
            ' The adjustment is written in its own context and no outside context is accepted, so
            ' it cannot join a caller's wider save. The receipt date falls back to the current
            ' time when the adjustment carries none, and Void copies the adjustment's IsVoided
            ' flag.
            Using context As New BrateNoDataContext(_connectionString)
                Dim receipt As New ReceiptEntity With {
                    .ReceiptNumber = adjustment.ReceiptNumber,
                    .Type = "Adjustment",
                    .CashDrawerId = adjustment.CashDrawerId,
                    .UserId = adjustment.UserId,
                    .Memo = adjustment.ReceiptMemo,
                    .ReceiptDateTime = If(adjustment.ReceiptDate, Now),
                    .CreateDateTime = Now,
                    .LastModDateTime = Now,
                    .Void = adjustment.IsVoided
                }
                ' The id is read from the new entity only after the helper returns, so this line
                ' relies on the helper having saved the entity and filled in its store-generated
                ' id.
                _AddReceiptWithNoChildren(receipt, context)
                adjustment.ReceiptId = receipt.ReceiptId
            End Using
        End Sub

#End Region

#Region "Receipt items and inputs"

        ''' <summary>
        ''' With no outside context, the Return inside the Using block leaves the function, and the
        ''' private context is disposed on the way out. The final Return is reached only when the
        ''' caller supplied a context.
        ''' </summary>
        Public Function GetReceiptItem(receiptItemId As Integer, Optional outsideContext As BrateNoDataContext = Nothing) As ReceiptItemEntity
            If outsideContext Is Nothing Then
                Using context As New BrateNoDataContext(_connectionString)
                    Return _GetReceiptItem(receiptItemId, context)
                End Using
            End If
            Return _GetReceiptItem(receiptItemId, outsideContext)
        End Function

        ''' <summary>
        ''' The query returns the receipt's items in SortOrder. An unknown receipt id gives an empty
        ''' list, not Nothing.
        ''' </summary>
        Public Function GetReceiptItems(receiptId As Integer) As List(Of ReceiptItemEntity)
            Using context As New BrateNoDataContext(_connectionString)
                Return (From ri In context.ReceiptItemEntities
                        Where ri.ReceiptId = receiptId
                        Order By ri.SortOrder
                        Select ri).ToList()
            End Using
        End Function

        ''' <summary>
        ''' Passing the caller's context lets the item be saved together with its receipt and
        ''' inputs, as part of the same work the caller is doing.
        ''' </summary>
        Public Sub AddReceiptItem(receiptItem As ReceiptItemEntity, Optional outsideContext As BrateNoDataContext = Nothing)
            If outsideContext Is Nothing Then
                Using context As New BrateNoDataContext(_connectionString)
                    _AddReceiptItem(receiptItem, context)
                End Using
            Else
                _AddReceiptItem(receiptItem, outsideContext)
            End If
        End Sub

        ''' <summary>
        ''' This follows the same context rule as UpdateReceipt. With a private context, the change
        ''' is made in a context that is disposed before the method returns.
        ''' </summary>
        Public Sub UpdateReceiptItem(receiptItem As ReceiptItemEntity, Optional outsideContext As BrateNoDataContext = Nothing)
            If outsideContext Is Nothing Then
                Using context As New BrateNoDataContext(_connectionString)
                    _UpdateReceiptItem(receiptItem, context)
                End Using
            Else
                _UpdateReceiptItem(receiptItem, outsideContext)
            End If
        End Sub

        ''' <summary>
        ''' Inputs belong to a receipt item, so a caller adding both would normally pass one shared
        ''' context for the whole group.
        ''' </summary>
        Public Sub AddReceiptInput(receiptInput As ReceiptInputEntity, Optional outsideContext As BrateNoDataContext = Nothing)
            If outsideContext Is Nothing Then
                Using context As New BrateNoDataContext(_connectionString)
                    _AddReceiptInput(receiptInput, context)
                End Using
            Else
                _AddReceiptInput(receiptInput, outsideContext)
            End If
        End Sub

        ''' <summary>
        ''' Writes the fee inputs of one receipt entry that are tied to custom fields into the
        ''' document's custom field values.
        ''' </summary>
        Public Sub SaveCustomFieldInputs(entryId As Integer, documentId As Integer, receiptFeeInputs As List(Of ReceiptFeeInput), Optional outsideContext As BrateNoDataContext = Nothing)
            ' Only the private helper does the writing. Passing the outside context keeps the
            ' custom field values in the same unit of work as the receipt they came from.
            If outsideContext Is Nothing Then
                Using context As New BrateNoDataContext(_connectionString)
                    _SaveCustomFieldInputs(entryId, documentId, receiptFeeInputs, context)
                End Using
            Else
                _SaveCustomFieldInputs(entryId, documentId, receiptFeeInputs, outsideContext)
            End If
        End Sub

        ''' <summary>
        ''' Every input row of one receipt item is returned in no set order, because no Order By is
        ''' applied. An item with no inputs gives an empty list.
        ''' </summary>
        Public Function GetFeeInputsForReceipt(receiptItemId As Long) As List(Of ReceiptInputEntity)
            Using context As New BrateNoDataContext(_connectionString)
                Return (From ri In context.ReceiptInputEntities
                        Where ri.ReceiptItemID = receiptItemId
                        Select ri).ToList()
            End Using
        End Function

        ''' <summary>
        ''' The value entered on the receipt item for the fee input with this code, or Nothing.
        ''' </summary>
        Public Function GetFeeInputValue(receiptItemId As Integer, code As String) As String
            ' The join to FeeInputEntities lets the caller ask by fee input code instead of by id.
            ' If no input with that code is stored on the item, FirstOrDefault gives Nothing. If
            ' several match, the query sets no order, so which value comes back is not fixed.
            Using context As New BrateNoDataContext(_connectionString)
                Return (From ri In context.ReceiptInputEntities
                        Join fi In context.FeeInputEntities On ri.FeeInputID Equals fi.FeeInputID
                        Where ri.ReceiptItemID = receiptItemId AndAlso fi.Code = code
                        Select ri.Value).FirstOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' SingleOrDefault gives Nothing for an unknown id and throws if more than one row shares
        ''' it.
        ''' </summary>
        Public Function GetReceiptItemReturnTo(receiptItemReturnToId As Integer) As ReceiptItemReturnToEntity
            Using context As New BrateNoDataContext(_connectionString)
                Return (From r In context.ReceiptItemReturnToEntities
                        Where r.ReceiptItemReturnToID = receiptItemReturnToId).SingleOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' Whether a receipt with this source and return method prints a return label.
        ''' </summary>
        Public Function GetReturnMethodPrintReturn(sourceName As String, returnMethodName As String) As Boolean
            ' The source and the return method are matched by name through the link table between
            ' them. When no source and method pair matches, the result is False, so unknown or
            ' unlinked names read as not printing a label.
            Using context As New BrateNoDataContext(_connectionString)
                Return (From s In context.SourceEntities
                        Join srm In context.SourceReturnMethodsEntities On s.SourceID Equals srm.SourceID
                        Join rm In context.ReturnMethodEntities On srm.ReturnMethodID Equals rm.ReturnMethodID
                        Where s.SourceName = sourceName AndAlso rm.ReturnMethodName = returnMethodName
                        Select rm.PrintReceiptReturnLabel).FirstOrDefault()
            End Using
        End Function

#End Region

#Region "Transactions"

        ''' <summary>
        ''' The fee items set to show as their own receipt lines, with the amount each charged on
        ''' each item of the receipt.
        ''' </summary>
        Public Function GetFeeItemsToBeViewedAsReceiptLineItems(receiptId As Integer) As List(Of FeeItemAsReceiptItem)
            ' Only transactions whose Void is Nothing or False count, and only for fee items
            ' flagged SeparateLineItem. Rows are grouped by receipt item and fee item name, and
            ' the amounts in each group are summed. For example, two live transactions of 5.00 and
            ' 2.50 for receipt item 7 under the same fee item give one row: item 7, 7.50. Because
            ' the grouping uses the name and not the id, two fee items with the same name on one
            ' item merge into one row.
            Using context As New BrateNoDataContext(_connectionString)
                Dim rows = (From t In context.TransactionEntities
                            Join fi In context.FeeItemEntities On t.FeeItemId Equals fi.FeeItemId
                            Where t.ReceiptId = receiptId AndAlso fi.SeparateLineItem AndAlso
                                  (t.Void Is Nothing OrElse t.Void = False)
                            Group t By t.ReceiptItemId, fi.Name Into Group
                            Select ReceiptItemId, Name, Fees = Group.Sum(Function(item) item.Amount)).ToList()

                ' This projection runs in memory after ToList. GetValueOrDefault turns a missing
                ' ReceiptItemId into 0 and a missing sum into 0, so transactions that are not tied
                ' to a receipt item show up under item 0.
                Return rows.Select(Function(row) New FeeItemAsReceiptItem With {
                    .ReceiptItemId = row.ReceiptItemId.GetValueOrDefault(),
                    .ItemName = row.Name,
                    .Fees = row.Fees.GetValueOrDefault()
                }).ToList()
            End Using
        End Function

        ''' <summary>
        ''' The receipt's charges broken down by fee item for each receipt item.
        ''' </summary>
        Public Function GetReceiptReportFeeItems(receiptId As Integer) As List(Of ReceiptFeeItemBreakdown)
            Using context As New BrateNoDataContext(_connectionString)
                ' The filtering and grouping are the same as in
                ' GetFeeItemsToBeViewedAsReceiptLineItems, but without the SeparateLineItem
                ' filter, so every fee item's live charges appear.
                Dim rows = (From t In context.TransactionEntities
                            Join fi In context.FeeItemEntities On t.FeeItemId Equals fi.FeeItemId
                            Where t.ReceiptId = receiptId AndAlso (t.Void Is Nothing OrElse t.Void = False)
                            Group t By t.ReceiptItemId, fi.Name Into Group
                            Select ReceiptItemId, Name, Amount = Group.Sum(Function(item) item.Amount)).ToList()

                ' The ordering is done in memory after grouping: by receipt item first, then
                ' alphabetically by fee item name within each item. ReceiptItemId passes through
                ' unchanged, and only a missing Amount is replaced, with 0.
                Return rows.Select(Function(row) New ReceiptFeeItemBreakdown With {
                    .ReceiptItemId = row.ReceiptItemId,
                    .FeeItemName = row.Name,
                    .Amount = row.Amount.GetValueOrDefault()
                }).OrderBy(Function(item) item.ReceiptItemId).ThenBy(Function(item) item.FeeItemName).ToList()
            End Using
        End Function

#End Region

#Region "Support grids"

        Public Function GetSupportReceiptDetails(receiptId As Long) As SupportReceiptDetailsGridItem
            Using context As New BrateNoDataContext(_connectionString)
                ' The ids are shown as text, which the store can't make of a nullable id: the row is read first.
                Dim found = (From r In context.ReceiptEntities
                        From cd In context.CashDrawerEntities.Where(Function(item) item.CashDrawerID = r.CashDrawerId).DefaultIfEmpty()
                        From u In context.UserEntities.Where(Function(item) item.UserId = r.UserId).DefaultIfEmpty()
                        Where r.ReceiptId = receiptId
                        Select r, CashDrawerName = cd.Name, u.UserName).ToList()
                ' This second pass runs in memory. ToString on a nullable id with no value gives
                ' an empty string. Missing Printed, Changed and IsERecorded flags become False.
                ' The left joins mean a receipt with no matching drawer or user still returns a
                ' row, with those names as Nothing. An unknown receipt id gives Nothing.
                Return (From row In found Let r = row.r
                        Select New SupportReceiptDetailsGridItem With {
                            .ReceiptID = r.ReceiptId,
                            .CashDrawerName = row.CashDrawerName,
                            .Username = row.UserName,
                            .ReceiptNumber = r.ReceiptNumber,
                            .Type = r.Type,
                            .ReceiptDateTime = r.ReceiptDateTime,
                            .CustomerIDName = r.CustomerId.ToString(),
                            .CustomerName = r.CustomerName,
                            .Printed = If(r.Printed, False),
                            .Changed = If(r.Changed, False),
                            .CreateDateTime = r.CreateDateTime,
                            .eRecorded = If(r.IsERecorded, False),
                            .eVendor = r.EVendorId.ToString(),
                            .ePackageNumber = r.EPackageId.ToString(),
                            .LastModDateTime = r.LastModDateTime
                        }).FirstOrDefault()
            End Using
        End Function

        Public Function GetSupportReceiptItemsForReceipt(receiptId As Long) As List(Of SupportReceiptItemGridItem)
            Using context As New BrateNoDataContext(_connectionString)
                ' Each Where(...).DefaultIfEmpty() is a left join, so items with no document,
                ' instrument or department are kept, and those names come back as Nothing. The
                ' items are ordered by SortOrder.
                Dim items = (From ri In context.ReceiptItemEntities
                             From d In context.DocumentEntities.Where(Function(item) item.DocumentId = ri.DocumentId).DefaultIfEmpty()
                             From i In context.InstrumentEntities.Where(Function(item) item.InstrumentId = ri.InstrumentId).DefaultIfEmpty()
                             From dep In context.DepartmentEntities.Where(Function(item) item.DepartmentId = ri.DepartmentId).DefaultIfEmpty()
                             Where ri.ReceiptId = receiptId
                             Order By ri.SortOrder
                             Select New SupportReceiptItemGridItem With {
                                 .ReceiptItemID = ri.ReceiptItemId,
                                 .DocumentNumber = d.DocumentNumber,
                                 .InstrumentName = i.Name,
                                 .Description = ri.Description,
                                 .ChargeTotal = ri.ChargeTotal,
                                 .SortOrder = ri.SortOrder,
                                 .DepartmentName = dep.DepartmentName
                             }).ToList()
                ' Row is a 1-based position in the sorted list, not the stored SortOrder. For
                ' example, sort orders 10, 20 and 40 get rows 1, 2 and 3.
                For index As Integer = 0 To items.Count - 1
                    items(index).Row = index + 1
                Next
                Return items
            End Using
        End Function

        Public Function GetSupportTransactionItemsForReciept(receiptId As Long) As List(Of SupportTransactionGridItem)
            Using context As New BrateNoDataContext(_connectionString)
                ' Account, document, fee item and the POA receipt are each joined as left joins,
                ' so a transaction missing any of them still appears. The POA receipt is a second
                ' lookup into the same receipts table, by POAReceiptId. Unlike the fee breakdowns,
                ' voided transactions are included here, with their Void and ReceiptVoid flags
                ' shown.
                Dim items = (From t In context.TransactionEntities
                             From a In context.AccountEntities.Where(Function(item) item.AccountId = t.AccountId).DefaultIfEmpty()
                             From d In context.DocumentEntities.Where(Function(item) item.DocumentId = t.DocumentId).DefaultIfEmpty()
                             From fi In context.FeeItemEntities.Where(Function(item) item.FeeItemId = t.FeeItemId).DefaultIfEmpty()
                             From poa In context.ReceiptEntities.Where(Function(item) item.ReceiptId = t.POAReceiptId).DefaultIfEmpty()
                             Where t.ReceiptId = receiptId
                             Order By t.TransactionId
                             Select New SupportTransactionGridItem With {
                                 .TransactionID = t.TransactionId,
                                 .ReceiptItemID = t.ReceiptItemId,
                                 .AccountName = a.Name,
                                 .DocumentNumber = d.DocumentNumber,
                                 .FeeItemName = fi.Name,
                                 .POAReceiptNumber = poa.ReceiptNumber,
                                 .Amount = t.Amount,
                                 .PaymentReference = t.PaymentReference,
                                 .PaymentType = t.PaymentType,
                                 .TransactionType = t.TransactionType,
                                 .Void = t.Void,
                                 .ReceiptVoid = t.ReceiptVoid,
                                 .CreatedDateStamp = t.CreatedDateStamp,
                                 .AffectsCash = t.AffectsCash,
                                 .Private = t.Private
                             }).ToList()
                ' The numbering is the same as for the receipt item grid: 1-based in TransactionId
                ' order.
                For index As Integer = 0 To items.Count - 1
                    items(index).Row = index + 1
                Next
                Return items
            End Using
        End Function

#End Region

#Region "Cash drawers and payment types"

        Public Sub AddCashDrawer(cashDrawer As CashDrawer)
            ' The drawer is saved at once in its own context, and the generated id is copied back
            ' onto the caller's object. Nothing here checks for a duplicate name or workstation.
            Using context As New BrateNoDataContext(_connectionString)
                Dim entity As New CashDrawerEntity With {
                    .Active = cashDrawer.IsActive,
                    .Name = cashDrawer.Name,
                    .Workstation = cashDrawer.Workstation
                }
                context.CashDrawerEntities.Add(entity)
                context.SaveChanges()
                cashDrawer.CashDrawerId = entity.CashDrawerID
            End Using
        End Sub

        ''' <summary>
        ''' The payment type is saved immediately, and its new id is written back to the caller's
        ''' object. Note the rename from IsRefundType to IsRefund. Name uniqueness is not enforced
        ''' here; IsPaymentTypeNameUsed is the separate check.
        ''' </summary>
        Public Sub AddPaymentType(paymentType As PaymentType)
            Using context As New BrateNoDataContext(_connectionString)
                Dim entity As New PaymentTypeEntity With {
                    .ChargeDefault = paymentType.ChargeDefault,
                    .DefaultRefund = paymentType.DefaultRefund,
                    .IsRefund = paymentType.IsRefundType,
                    .Name = paymentType.Name,
                    .NegativeRevenue = paymentType.NegativeRevenue,
                    .NonChargeDefault = paymentType.NonChargeDefault,
                    .OnAccount = paymentType.OnAccount,
                    .Reference = paymentType.Reference,
                    .ReferenceRequired = paymentType.ReferenceRequired
                }
                context.PaymentTypeEntities.Add(entity)
                context.SaveChanges()
                paymentType.PaymentTypeID = entity.PaymentTypeID
            End Using
        End Sub

        ''' <summary>
        ''' The excluded id lets an edit ignore the record being edited. For a new record, pass an
        ''' id that no row has. For example, renaming type 4 to a name held only by type 4 returns
        ''' False.
        ''' </summary>
        Public Function IsPaymentTypeNameUsed(paymentTypeNameToCheck As String, paymentTypeIdToExclude As Integer) As Boolean
            Using context As New BrateNoDataContext(_connectionString)
                Return (From pt In context.PaymentTypeEntities
                        Where pt.Name = paymentTypeNameToCheck AndAlso pt.PaymentTypeID <> paymentTypeIdToExclude).Any()
            End Using
        End Function

        ''' <summary>
        ''' Returns True as soon as at least one adjustment type points at this payment type.
        ''' </summary>
        Public Function IsPaymentTypeAssociatedWithAdjustmentType(paymentTypeId As Integer) As Boolean
            Using context As New BrateNoDataContext(_connectionString)
                Return (From at In context.ReceiptAdjustmentTypeEntities
                        Where at.PaymentTypeID = paymentTypeId).Any()
            End Using
        End Function

#End Region

#Region "Adjustment types"

        Public Sub AddReceiptAdjustmentType(adjustmentType As ReceiptAdjustmentType)
            ' AffectsCash and IsNegative are nullable on the input. GetValueOrDefault stores an
            ' unset value as False. The new id is copied back after SaveChanges.
            Using context As New BrateNoDataContext(_connectionString)
                Dim entity As New ReceiptAdjustmentTypeEntity With {
                    .AffectsCash = adjustmentType.AffectsCash.GetValueOrDefault(),
                    .Description = adjustmentType.Description,
                    .Name = adjustmentType.Name,
                    .PaymentTypeID = adjustmentType.PaymentTypeID,
                    .RevenueAccountID = adjustmentType.RevenueAccountID,
                    .IsNegative = adjustmentType.IsNegative.GetValueOrDefault()
                }
                context.ReceiptAdjustmentTypeEntities.Add(entity)
                context.SaveChanges()
                adjustmentType.ReceiptAdjustmentTypeID = entity.ReceiptAdjustmentTypeID
            End Using
        End Sub

        ''' <summary>
        ''' This works the same way as IsPaymentTypeNameUsed: the excluded id lets an edited
        ''' adjustment type keep its own name.
        ''' </summary>
        Public Function IsReceiptAdjustmentTypeNameUsed(adjustmentTypeNameToCheck As String, adjustmentTypeIdToExclude As Integer) As Boolean
            Using context As New BrateNoDataContext(_connectionString)
                Return (From at In context.ReceiptAdjustmentTypeEntities
                        Where at.Name = adjustmentTypeNameToCheck AndAlso at.ReceiptAdjustmentTypeID <> adjustmentTypeIdToExclude).Any()
            End Using
        End Function

        ''' <summary>
        ''' The adjustment types whose name or description holds the search text (all when it is
        ''' blank), with their revenue account and payment type names.
        ''' </summary>
        Public Function GetReceiptAdjustmentTypes(criteria As Common.Criteria.ReceiptAdjustmentTypeCriteria) As List(Of ReceiptAdjustmentType)
            ' The query is only composed at this point and nothing runs yet. The left joins keep
            ' adjustment types that have no revenue account or payment type, with those names as
            ' Nothing.
            Using context As New BrateNoDataContext(_connectionString)
                Dim query = From at In context.ReceiptAdjustmentTypeEntities
                            From a In context.AccountEntities.Where(Function(item) item.AccountId = at.RevenueAccountID).DefaultIfEmpty()
                            From pt In context.PaymentTypeEntities.Where(Function(item) item.PaymentTypeID = at.PaymentTypeID).DefaultIfEmpty()
                            Select at, accountName = a.Name, paymentTypeName = pt.Name

                ' The filter is added only when criteria are given and the search text is not
                ' blank. Nothing criteria, or whitespace-only text, lists every adjustment type.
                If criteria IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(criteria.SearchText) Then
                    ' A type matches if either its name or its description contains the text. Both
                    ' checks are sent to the store as part of the same query.
                    query = query.Where(Function(item) item.at.Name.Contains(criteria.SearchText) OrElse item.at.Description.Contains(criteria.SearchText))
                End If

                ' The ordering by name and any filter run in the store. After ToList, the display
                ' texts ("Negative"/"Positive", "Yes"/"No") and the RevenueAccountID default of 0
                ' are built in memory.
                Return query.OrderBy(Function(item) item.at.Name).ToList().Select(Function(item) New ReceiptAdjustmentType With {
                    .ReceiptAdjustmentTypeID = item.at.ReceiptAdjustmentTypeID,
                    .Name = item.at.Name,
                    .Description = item.at.Description,
                    .IsNegative = item.at.IsNegative,
                    .IsNegativeText = If(item.at.IsNegative, "Negative", "Positive"),
                    .AffectsCash = item.at.AffectsCash,
                    .AffectsCashText = If(item.at.AffectsCash, "Yes", "No"),
                    .RevenueAccountID = item.at.RevenueAccountID.GetValueOrDefault(),
                    .RevenueAccountName = item.accountName,
                    .PaymentTypeID = item.at.PaymentTypeID,
                    .PaymentTypeName = item.paymentTypeName
                }).ToList()
            End Using
        End Function

        Public Function GetReceiptAdjustmentTypesForSelection() As List(Of AdjustmentTypeComboBoxItem)
            Using context As New BrateNoDataContext(_connectionString)
                ' The store does the ordering by name and the account left join. A type with no
                ' revenue account gets Nothing for both the account name and the account number.
                Dim rows = (From at In context.ReceiptAdjustmentTypeEntities
                            From a In context.AccountEntities.Where(Function(item) item.AccountId = at.RevenueAccountID).DefaultIfEmpty()
                            Order By at.Name
                            Select at, accountName = a.Name, accountNumber = a.AccountNumber).ToList()

                ' The constructor call runs in memory on the rows already read. The argument order
                ' must match AdjustmentTypeComboBoxItem's constructor, because the values are
                ' passed by position.
                Return rows.Select(Function(row) New AdjustmentTypeComboBoxItem(row.at.ReceiptAdjustmentTypeID, row.at.Name, row.at.PaymentTypeID,
                                                                            row.at.RevenueAccountID, row.accountName, row.at.IsNegative,
                                                                            row.at.AffectsCash, row.at.Description, row.accountNumber)).ToList()
            End Using
        End Function

#End Region

#Region "Fee structures, items and inputs"

        Public Sub AddFeeStructure(feeStructure As FeeStructure)
            ' The structure is saved at once, and its generated id is written back to
            ' FeeStructureId. The structure's fee items are not saved here; AddFeeItem adds them
            ' one by one.
            Using context As New BrateNoDataContext(_connectionString)
                Dim entity As New FeeStructureEntity With {
                    .Active = feeStructure.IsActive,
                    .Name = feeStructure.Name,
                    .RequirePagesInput = feeStructure.RequirePagesInput
                }
                context.FeeStructureEntities.Add(entity)
                context.SaveChanges()
                feeStructure.FeeStructureId = entity.FeeStructureID
            End Using
        End Sub

        ''' <summary>
        ''' The caller's entity is added as it stands. After SaveChanges, the entity itself carries
        ''' the generated id, so nothing needs copying back.
        ''' </summary>
        Public Sub AddFeeStructureEntity(feeStructureEntity As FeeStructureEntity)
            Using context As New BrateNoDataContext(_connectionString)
                context.FeeStructureEntities.Add(feeStructureEntity)
                context.SaveChanges()
            End Using
        End Sub

        Public Sub AddFeeItem(feeItem As FeeItem)
            ' IncludeInMortgageRegistrationReportTotals is stored as MortgageRegReport. The
            ' formula is stored as text, unchecked here. GetFeeInputsForFeeStructure later reads
            ' the codes it names.
            Using context As New BrateNoDataContext(_connectionString)
                Dim entity As New FeeItemEntity With {
                    .FeeStructureId = feeItem.FeeStructureId,
                    .AccountId = feeItem.AccountId,
                    .Name = feeItem.Name,
                    .Formula = feeItem.Formula,
                    .Active = feeItem.IsActive,
                    .LabelCode = feeItem.LabelCode,
                    .SeparateLineItem = feeItem.SeparateLineItem,
                    .MortgageRegReport = feeItem.IncludeInMortgageRegistrationReportTotals
                }
                context.FeeItemEntities.Add(entity)
                context.SaveChanges()
                feeItem.FeeItemId = entity.FeeItemId
            End Using
        End Sub

        Public Sub AddFeeInput(feeInput As FeeInput)
            ' Nothing here checks that Code is unique, yet GetFeeInputValue and
            ' GetFeeInputsForFeeStructure find inputs by code, so a repeated code would make those
            ' look-ups ambiguous.
            Using context As New BrateNoDataContext(_connectionString)
                Dim entity As New FeeInputEntity With {
                    .Code = feeInput.Code,
                    .CustomFieldID = feeInput.CustomFieldId,
                    .InternalType = feeInput.InternalType,
                    .LookupGroup = feeInput.LookupGroup,
                    .MaxLength = feeInput.MaxLength,
                    .Name = feeInput.Name,
                    .SortOrder = feeInput.SortOrder,
                    .Type = feeInput.Type,
                    .PRIAName = feeInput.PRIAName
                }
                context.FeeInputEntities.Add(entity)
                context.SaveChanges()
                feeInput.FeeInputId = entity.FeeInputID
            End Using
        End Sub

        ''' <summary>
        ''' This works like AddFeeStructureEntity: the entity is saved as passed, and it ends up
        ''' carrying its own new id.
        ''' </summary>
        Public Sub AddFeeInputEntity(feeInputEntity As FeeInputEntity)
            Using context As New BrateNoDataContext(_connectionString)
                context.FeeInputEntities.Add(feeInputEntity)
                context.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Returns Nothing for an unknown id. The entity is returned after its context is disposed.
        ''' </summary>
        Public Function GetFeeInputEntity(feeInputId As Integer) As FeeInputEntity
            Using context As New BrateNoDataContext(_connectionString)
                Return (From fi In context.FeeInputEntities Where fi.FeeInputID = feeInputId).SingleOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' Every fee input is returned, ordered by SortOrder with Name as the tiebreaker. The
        ''' projection into FeeInput happens inside the query itself.
        ''' </summary>
        Public Function GetFeeInputs() As List(Of FeeInput)
            Using context As New BrateNoDataContext(_connectionString)
                Return (From fi In context.FeeInputEntities
                        Order By fi.SortOrder, fi.Name
                        Select New FeeInput With {
                            .FeeInputId = fi.FeeInputID,
                            .Code = fi.Code,
                            .CustomFieldId = fi.CustomFieldID,
                            .InternalType = fi.InternalType,
                            .LookupGroup = fi.LookupGroup,
                            .MaxLength = fi.MaxLength,
                            .Name = fi.Name,
                            .PRIAName = fi.PRIAName,
                            .SortOrder = fi.SortOrder,
                            .Type = fi.Type
                        }).ToList()
            End Using
        End Function

        ''' <summary>
        ''' The fee inputs the fee structure's active formulas name ("[code]"); internal inputs
        ''' (those with an InternalType) only when asked for.
        ''' </summary>
        Public Function GetFeeInputsForFeeStructure(feeStructureId As Integer, includeInternalInputs As Boolean) As List(Of FeeInputEntity)
            ' The codes are gathered first, through GetFeeInputCodesForFeeStructures with a
            ' one-element list, before this method opens its own context. The code list is then
            ' sent into the query as a Contains match, so an empty list yields no inputs.
            Dim codes As List(Of String) = GetFeeInputCodesForFeeStructures(New List(Of Integer) From {feeStructureId})
            Using context As New BrateNoDataContext(_connectionString)
                Dim query = From fi In context.FeeInputEntities Where codes.Contains(fi.Code) Select fi
                ' An input counts as non-internal only when InternalType is Nothing or empty. A
                ' whitespace-only value is treated as internal and filtered out.
                If Not includeInternalInputs Then
                    query = query.Where(Function(fi) fi.InternalType Is Nothing OrElse fi.InternalType = String.Empty)
                End If
                ' The result is ordered by SortOrder only. Unlike GetFeeInputs, there is no name
                ' tiebreak, so inputs with equal SortOrder come back in no set order.
                Return query.OrderBy(Function(fi) fi.SortOrder).ToList()
            End Using
        End Function

        ''' <summary>
        ''' Codes with no matching input are skipped without error, and a code listed twice does not
        ''' duplicate a row. ToList comes before the mapping, so the GetValueOrDefault calls turning
        ''' missing SortOrder, MaxLength and CustomFieldID into 0 run in memory.
        ''' </summary>
        Public Function GetFeeInputsForExport(feeInputCodes As List(Of String)) As List(Of FeeInputExport)
            Using context As New BrateNoDataContext(_connectionString)
                Return (From fi In context.FeeInputEntities
                        Where feeInputCodes.Contains(fi.Code)
                        Order By fi.SortOrder
                        Select fi).ToList().Select(Function(fi) New FeeInputExport With {
                            .Name = fi.Name,
                            .Code = fi.Code,
                            .Type = fi.Type,
                            .InternalType = fi.InternalType,
                            .SortOrder = fi.SortOrder.GetValueOrDefault(),
                            .MaxLength = fi.MaxLength.GetValueOrDefault(),
                            .CustomField = fi.CustomFieldID.GetValueOrDefault(),
                            .LookupGroup = fi.LookupGroup
                        }).ToList()
            End Using
        End Function

        ''' <summary>
        ''' The fee structures with their fee items and each item's account name.
        ''' </summary>
        Public Function GetFeeStructures() As List(Of FeeStructure)
            ' Two queries run: one for all structures by name, and one for all fee items with
            ' their account names. The items are then matched to structures in memory, so the cost
            ' is two round trips no matter how many structures there are. Inactive items are
            ' included.
            Using context As New BrateNoDataContext(_connectionString)
                Dim structures = (From fs In context.FeeStructureEntities Order By fs.Name Select fs).ToList()
                Dim items = (From fi In context.FeeItemEntities
                             From a In context.AccountEntities.Where(Function(item) item.AccountId = fi.AccountId).DefaultIfEmpty()
                             Order By fi.Name
                             Select fi, accountName = a.Name).ToList()

                ' For each structure, the full item list is rescanned. A structure with no items
                ' gets an empty FeeItems list. An item whose FeeStructureId matches no listed
                ' structure is dropped.
                Return structures.Select(Function(fs) New FeeStructure With {
                    .FeeStructureId = fs.FeeStructureID,
                    .Name = fs.Name,
                    .IsActive = fs.Active,
                    .RequirePagesInput = fs.RequirePagesInput,
                    .FeeItems = items.Where(Function(item) item.fi.FeeStructureId = fs.FeeStructureID).Select(Function(item) New FeeItem With {
                        .FeeItemId = item.fi.FeeItemId,
                        .FeeStructureId = fs.FeeStructureID,
                        .AccountId = item.fi.AccountId,
                        .AccountName = item.accountName,
                        .Name = item.fi.Name,
                        .Formula = item.fi.Formula,
                        .IsActive = item.fi.Active,
                        .LabelCode = item.fi.LabelCode,
                        .SeparateLineItem = item.fi.SeparateLineItem,
                        .IncludeInMortgageRegistrationReportTotals = item.fi.MortgageRegReport
                    }).ToList()
                }).ToList()
            End Using
        End Function

        ''' <summary>
        ''' Structures are taken whatever their Active flag, but only active fee items are exported.
        ''' Ids that are not found are skipped, and the output is ordered by name, not by the order
        ''' of the id list.
        ''' </summary>
        Public Function GetFeeStructuresForExport(feeStructureIds As List(Of Integer)) As List(Of FeeStructureExport)
            Using context As New BrateNoDataContext(_connectionString)
                Dim structures = (From fs In context.FeeStructureEntities Where feeStructureIds.Contains(fs.FeeStructureID) Order By fs.Name Select fs).ToList()
                Dim items = (From fi In context.FeeItemEntities
                             From a In context.AccountEntities.Where(Function(item) item.AccountId = fi.AccountId).DefaultIfEmpty()
                             Where feeStructureIds.Contains(fi.FeeStructureId) AndAlso fi.Active
                             Order By fi.Name
                             Select fi, accountName = a.Name).ToList()

                ' The revenue account is exported by name, not by id. An item whose account is
                ' missing exports Nothing for RevenueAccount.
                Return structures.Select(Function(fs) New FeeStructureExport With {
                    .Name = fs.Name,
                    .FeeItems = items.Where(Function(item) item.fi.FeeStructureId = fs.FeeStructureID).Select(Function(item) New FeeItemExport With {
                        .FeeItemName = item.fi.Name,
                        .RevenueAccount = item.accountName,
                        .Formula = item.fi.Formula,
                        .LabelCode = item.fi.LabelCode
                    }).ToList()
                }).ToList()
            End Using
        End Function

        ''' <summary>
        ''' Returns True once any transaction, voided or not, uses any fee item of the structure,
        ''' whether that item is active or not.
        ''' </summary>
        Public Function IsFeeStructureUsedInTransactions(feeStructureId As Integer) As Boolean
            Using context As New BrateNoDataContext(_connectionString)
                Return (From t In context.TransactionEntities
                        Join fi In context.FeeItemEntities On t.FeeItemId Equals fi.FeeItemId
                        Where fi.FeeStructureId = feeStructureId).Any()
            End Using
        End Function

#End Region

    End Class
End Namespace
