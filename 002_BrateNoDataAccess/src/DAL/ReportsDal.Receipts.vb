Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Reports
Imports BrateNo.Common.Reports.Criteria
Imports BrateNo.Common.Reports.DesignerObjects
Imports BrateNo.Common.Reports.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL

    Partial Public Class ReportsDal

#Region "Receipt, revenue and eRecording fee reports"

        ''' <summary>
        ''' One row per revenue posting of the receipts: a charge (stored negative, PaymentType
        ''' 'Charge') as the amount charged, an adjustment on its revenue account as stored; what was
        ''' paid on account is no revenue. Each with the account's group, the receipt's payment type
        ''' and the instrument groups of its document; the criteria's filter is applied to these rows.
        ''' </summary>
        Public Function GetRevenueSummaryReportData(criteria As RevenueSummaryReportCriteria(Of RevenueSummaryReportItem)) As List(Of RevenueSummaryReportItem)
            Dim items As List(Of RevenueSummaryReportItem)
            Using dataContext As New BrateNoDataContext(_connectionString)
                ' Inner joins on receipt and account drop any posting whose receipt or account row
                ' is missing. The receipt item is a left join, so a posting with no item still
                ' yields a row with receiptItem Nothing. The "Charge" test here runs in the
                ' database, unlike the case-insensitive check further down.
                Dim rows = (From transaction In dataContext.TransactionEntities
                            Where transaction.AccountId.HasValue AndAlso transaction.AccountId.Value > 0
                            Join receipt In dataContext.ReceiptEntities On transaction.ReceiptId Equals receipt.ReceiptId
                            Where transaction.PaymentType = "Charge" OrElse receipt.Type = "Adjustment"
                            Join account In dataContext.AccountEntities On transaction.AccountId Equals account.AccountId
                            Group Join receiptItem In dataContext.ReceiptItemEntities On transaction.ReceiptItemId Equals receiptItem.ReceiptItemId Into foundItems = Group
                            From receiptItem In foundItems.DefaultIfEmpty()
                            Select transaction, receipt, account.GroupId, receiptItem).ToList()
                ' The distinct receipt ids limit the payment query to the receipts that produced
                ' revenue rows. An empty list makes the Contains test match nothing, so payments
                ' comes back empty.
                Dim receiptIds = rows.Select(Function(row) row.receipt.ReceiptId).Distinct().ToList()
                ' What was paid in (a charge is stored negative, a draw on a prepaid balance names its POA).
                Dim payments = (From transaction In dataContext.TransactionEntities
                                Where receiptIds.Contains(transaction.ReceiptId.Value) AndAlso transaction.Amount > 0 AndAlso Not transaction.POAReceiptId.HasValue
                                Select transaction.ReceiptId, transaction.PaymentType).ToList()
                ' The whole instrument-group membership table is read into memory once and matched
                ' per row below. Its size therefore adds to the cost of every call, whatever the
                ' criteria.
                Dim instrumentGroups = dataContext.InstrumentGroupInstrumentEntities.ToList()
                ' Only documents reached through a receipt item are gathered for the page lookup.
                ' A row whose document comes from the transaction gets NumberOfPages 0 unless that
                ' same document is also reached through another row's item.
                Dim documentIds = rows.Where(Function(row) row.receiptItem IsNot Nothing AndAlso row.receiptItem.DocumentId.HasValue).Select(Function(row) row.receiptItem.DocumentId.Value).Distinct().ToList()
                ' Only the id and page count of each document are fetched, which is all the
                ' per-row lookup below needs.
                Dim pages = dataContext.DocumentEntities.Where(Function(document) documentIds.Contains(document.DocumentId)).
                    Select(Function(document) New With {document.DocumentId, document.Pages}).ToList()

                ' Everything from here on works on lists already in memory. The queries have all
                ' run, so the lambdas below make no further database calls.
                items = rows.Select(Function(row)
                                        ' Payments are matched to the row's receipt in memory. A
                                        ' receipt with several payment transactions gives each of
                                        ' its revenue rows all of their types.
                                        Dim receiptPayments = payments.Where(Function(payment) payment.ReceiptId = row.receipt.ReceiptId).Select(Function(payment) payment.PaymentType).ToList()
                                        ' Precedence is: any payment typed Charge in any case,
                                        ' then the first listed payment's type, then the posting's
                                        ' own type, then empty. For example, payments Cash and
                                        ' CHARGE give "Charge", and payments Check then Cash give
                                        ' "Check". A receipt with no positive non-POA payment
                                        ' takes the posting's type.
                                        Dim paymentType = If(receiptPayments.Any(Function(name) String.Equals(name, PaymentTypes.Charge.ToString(), StringComparison.OrdinalIgnoreCase)),
                                                             PaymentTypes.Charge.ToString(), If(receiptPayments.FirstOrDefault(), If(row.transaction.PaymentType, String.Empty)))
                                        ' A receipt without a date becomes Date.MinValue. It then
                                        ' falls in year 1, month 1, and sorts first.
                                        Dim receiptDate = row.receipt.ReceiptDateTime.GetValueOrDefault()
                                        ' The receipt item's document is preferred, and the
                                        ' transaction's DocumentId is used only when no item
                                        ' joined. An item whose own DocumentId is Nothing
                                        ' therefore leaves documentId Nothing.
                                        Dim documentId = If(row.receiptItem Is Nothing, row.transaction.DocumentId, row.receiptItem.DocumentId)
                                        ' Without a receipt item there is no instrument, which
                                        ' leaves InstrumentGroupIds as an empty list.
                                        Dim instrumentId = If(row.receiptItem Is Nothing, Nothing, row.receiptItem.InstrumentId)
                                        ' The sign of ReceiptTotal depends on the receipt type. A
                                        ' charge stored as -25.00 on an ordinary receipt becomes
                                        ' 25.00. On an Adjustment receipt the stored amount is
                                        ' kept, so -5.00 lowers revenue by 5.00.
                                        ' ReceiptYearAndMonth is zero-padded, so it sorts
                                        ' correctly as text. NumberOfInstruments is 1 per row with
                                        ' a document, so a document posted on three rows counts
                                        ' three times.
                                        Return New RevenueSummaryReportItem With {
                                            .AccountGroupId = row.GroupId.GetValueOrDefault(),
                                            .CustomerName = row.receipt.CustomerName,
                                            .DepartmentId = If(row.receiptItem Is Nothing, Nothing, row.receiptItem.DepartmentId),
                                            .PaymentType = paymentType,
                                            .ReceiptNumber = row.receipt.ReceiptNumber,
                                            .ReceiptDateTime = receiptDate,
                                            .ReceiptTotal = If(row.receipt.Type = "Adjustment", 1, -1) * row.transaction.Amount.GetValueOrDefault(),
                                            .ReceiptDay = receiptDate.Date,
                                            .ReceiptMonth = receiptDate.Month,
                                            .ReceiptYear = receiptDate.Year,
                                            .ReceiptYearAndMonth = receiptDate.ToString("yyyy-MM"),
                                            .TransactionId = row.transaction.TransactionId,
                                            .Voided = row.receipt.Void.GetValueOrDefault(),
                                            .ReceiptType = If(row.receipt.Type, String.Empty),
                                            .TransactionVoided = row.transaction.Void.GetValueOrDefault(),
                                            .InstrumentGroupIds = instrumentGroups.Where(Function(member) instrumentId.HasValue AndAlso member.InstrumentId = instrumentId.Value).Select(Function(member) member.InstrumentGroupId).ToList(),
                                            .DocumentId = documentId,
                                            .NumberOfPages = pages.Where(Function(document) documentId.HasValue AndAlso document.DocumentId = documentId.Value).Select(Function(document) document.Pages.GetValueOrDefault()).FirstOrDefault(),
                                            .NumberOfInstruments = If(documentId.HasValue, 1, 0)}
                                    End Function).ToList()
            End Using

            ' Voided receipts and voided postings are left out of the revenue.
            items = items.Where(Function(item) Not item.Voided AndAlso Not item.TransactionVoided).ToList()
            ' ToExpression may return Nothing, meaning no filter. Otherwise the expression is
            ' compiled and run over the in-memory items, so it sees the derived PaymentType,
            ' ReceiptTotal and grouping fields rather than database columns.
            Dim filter = criteria.ToExpression()
            If filter IsNot Nothing Then
                items = items.Where(filter.Compile()).ToList()
            End If
            ' Ties on receipt time are broken by receipt number as text, so "100" sorts before
            ' "99".
            Return items.OrderBy(Function(item) item.ReceiptDateTime).ThenBy(Function(item) item.ReceiptNumber).ToList()
        End Function

        ''' <summary>
        ''' The adjustments (transactions named after an adjustment type) of the receipts in the
        ''' criteria's dates, receipt numbers, cash drawer and user.
        ''' </summary>
        Public Function GetReceiptAdjustmentReportItems(criteria As AdjustmentReportCriteria) As List(Of AdjustmentReportItem)
            Using dataContext As New BrateNoDataContext(_connectionString)
                ' A missing begin date means no lower bound. The time part is dropped so the whole
                ' first day is included.
                Dim beginDate = criteria.BeginDate.GetValueOrDefault(Date.MinValue).Date
                ' The end bound is exclusive and set to midnight after the end date, so any time
                ' on the end date still counts. Without an end date the bound is Date.MaxValue.
                Dim endDate = If(criteria.EndDate.HasValue, criteria.EndDate.Value.Date.AddDays(1), Date.MaxValue)
                ' The inner join on the adjustment type's Name keeps only transactions whose
                ' TransactionType matches a defined adjustment type. Drawer and user are left
                ' joins, so their names are Nothing when unmatched. Void transactions are
                ' excluded, with a null Void counting as not void. Voided receipts stay in and are
                ' flagged instead.
                Dim query = From transaction In dataContext.TransactionEntities
                            Join adjustmentType In dataContext.ReceiptAdjustmentTypeEntities On transaction.TransactionType Equals adjustmentType.Name
                            Join receipt In dataContext.ReceiptEntities On transaction.ReceiptId Equals receipt.ReceiptId
                            Group Join cashDrawer In dataContext.CashDrawerEntities On receipt.CashDrawerId Equals cashDrawer.CashDrawerID Into foundDrawers = Group
                            From cashDrawer In foundDrawers.DefaultIfEmpty()
                            Group Join user In dataContext.UserEntities On receipt.UserId Equals user.UserId Into foundUsers = Group
                            From user In foundUsers.DefaultIfEmpty()
                            Where (Not transaction.Void.HasValue OrElse Not transaction.Void.Value) AndAlso
                                  receipt.ReceiptDateTime >= beginDate AndAlso receipt.ReceiptDateTime < endDate
                            Select transaction, receipt, adjustmentType.Name, CashDrawerName = cashDrawer.Name, UserName = user.UserName
                ' A drawer filter of zero or less means all drawers. The Where is composed onto
                ' the query before it runs, so the database does this filtering.
                If criteria.CashDrawerFilter > 0 Then
                    query = query.Where(Function(row) row.receipt.CashDrawerId = criteria.CashDrawerFilter)
                End If
                ' The same rule applies to the user: only a positive id narrows the rows.
                If criteria.UserIdFilter > 0 Then
                    query = query.Where(Function(row) row.receipt.UserId = criteria.UserIdFilter)
                End If
                ' The query runs here, and the receipt-number range below is applied to the loaded
                ' rows in memory.
                Dim rows = query.ToList()
                ' The range applies only when both ends are given; a single end is ignored.
                If Not String.IsNullOrWhiteSpace(criteria.ReceiptNumberRangeBegin) AndAlso Not String.IsNullOrWhiteSpace(criteria.ReceiptNumberRangeEnd) Then
                    ' Both bounds are inclusive, and the comparison is ordinal and
                    ' case-insensitive on the text. Numbers of different lengths therefore compare
                    ' character by character. For example, the range "100" to "200" includes
                    ' "1500" but excludes "99".
                    rows = rows.Where(Function(row) String.Compare(row.receipt.ReceiptNumber, criteria.ReceiptNumberRangeBegin, StringComparison.OrdinalIgnoreCase) >= 0 AndAlso
                                          String.Compare(row.receipt.ReceiptNumber, criteria.ReceiptNumberRangeEnd, StringComparison.OrdinalIgnoreCase) <= 0).ToList()
                End If
                ' Sorting happens in memory by receipt time, then by receipt number, before the
                ' rows are shaped into report items.
                Return rows.OrderBy(Function(row) row.receipt.ReceiptDateTime).ThenBy(Function(row) row.receipt.ReceiptNumber).
                    Select(Function(row)
                               ' Each amount lands on exactly one side by its sign, and zero lands
                               ' on neither. For example, -12.50 gives NegativeAmount -12.50,
                               ' PositiveAmount 0 and TotalAmount -12.50.
                               Dim amount = row.transaction.Amount.GetValueOrDefault()
                               Return New AdjustmentReportItem With {
                                   .AdjustmentType = row.Name,
                                   .CashDrawer = row.CashDrawerName,
                                   .IsReceiptVoided = row.receipt.Void.GetValueOrDefault(),
                                   .Memo = row.receipt.Memo,
                                   .NegativeAmount = If(amount < 0, amount, 0D),
                                   .PositiveAmount = If(amount > 0, amount, 0D),
                                   .TotalAmount = amount,
                                   .PaymentType = row.transaction.PaymentType,
                                   .ReceiptDate = row.receipt.ReceiptDateTime.GetValueOrDefault(),
                                   .ReceiptNumber = row.receipt.ReceiptNumber,
                                   .TransactionId = row.transaction.TransactionId.ToString(),
                                   .User = row.UserName}
                           End Function).ToList()
            End Using
        End Function

        ''' <summary>
        ''' Finds the receipt id for a receipt number and hands over to GetReceiptReportData. It
        ''' returns Nothing when no receipt has that number.
        ''' </summary>
        Public Function GetReceiptReportDataByReceiptNumber(receiptNumber As String) As ReceiptDesignerDataItem
            Dim receiptId As Integer
            Using dataContext As New BrateNoDataContext(_connectionString)
                ' FirstOrDefault over an Integer projection yields 0 when nothing matches. With
                ' duplicate numbers, the first row the database returns is used.
                receiptId = dataContext.ReceiptEntities.Where(Function(receipt) receipt.ReceiptNumber = receiptNumber).Select(Function(receipt) receipt.ReceiptId).FirstOrDefault()
            End Using
            ' The lookup context is disposed before GetReceiptReportData opens its own, so only
            ' one context is open at a time.
            Return If(receiptId = 0, Nothing, GetReceiptReportData(receiptId))
        End Function

        ''' <summary>
        ''' The receipt as the receipt designer lays it out: customer, return, user, office, its
        ''' items with their documents' first parties, payments and totals.
        ''' </summary>
        Public Function GetReceiptReportData(receiptId As Integer) As ReceiptDesignerDataItem
            Dim item As ReceiptDesignerDataItem
            Using dataContext As New BrateNoDataContext(_connectionString)
                ' A missing receipt returns Nothing from inside the Using block, which still
                ' disposes the context.
                Dim receipt = dataContext.ReceiptEntities.FirstOrDefault(Function(entity) entity.ReceiptId = receiptId)
                If receipt Is Nothing Then Return Nothing
                ' The user and cash drawer may be absent. The designer fields built from them fall
                ' back to empty strings below.
                Dim user = dataContext.UserEntities.FirstOrDefault(Function(entity) entity.UserId = receipt.UserId)
                Dim cashDrawer = dataContext.CashDrawerEntities.FirstOrDefault(Function(entity) entity.CashDrawerID = receipt.CashDrawerId)
                ' Office and county settings are read in a single query, by the "office_" prefix
                ' and three exact keys. They are then looked up in memory.
                Dim options = dataContext.OptionEntities.Where(Function(entity) entity.OptionKey.StartsWith("office_") OrElse entity.OptionKey = "county_name" OrElse
                                                                   entity.OptionKey = "county_seat" OrElse entity.OptionKey = "clerk_name").ToList()
                ' A missing key or a null value yields an empty string, so these designer fields
                ' never receive Nothing.
                Dim optionValue = Function(key As String) If(options.Where(Function(entity) entity.OptionKey = key).Select(Function(entity) entity.OptionValue).FirstOrDefault(), String.Empty)
                ' Items keep their SortOrder. Document, instrument and primary document instrument
                ' are all left joins, so an item with no document still appears, with Book, Page
                ' and VolCert Nothing.
                Dim receiptItems = (From receiptItem In dataContext.ReceiptItemEntities
                                    Where receiptItem.ReceiptId = receiptId
                                    Group Join document In dataContext.DocumentEntities On receiptItem.DocumentId Equals document.DocumentId Into foundDocuments = Group
                                    From document In foundDocuments.DefaultIfEmpty()
                                    Group Join instrument In dataContext.InstrumentEntities On receiptItem.InstrumentId Equals instrument.InstrumentId Into foundInstruments = Group
                                    From instrument In foundInstruments.DefaultIfEmpty()
                                    Group Join docInstrument In dataContext.DocumentInstrumentEntities.Where(Function(entity) entity.IsPrimary) On receiptItem.DocumentId Equals docInstrument.DocumentId Into foundDocInstruments = Group
                                    From docInstrument In foundDocInstruments.DefaultIfEmpty()
                                    Order By receiptItem.SortOrder
                                    Select receiptItem, document, InstrumentName = instrument.Name, InstrumentCode = instrument.Code,
                                        docInstrument.Book, docInstrument.Page, docInstrument.VolCert).ToList()
                ' Items without a document add no id. The resulting list drives the party and
                ' assessor-number lookups.
                Dim documentIds = receiptItems.Where(Function(row) row.receiptItem.DocumentId.HasValue).Select(Function(row) row.receiptItem.DocumentId.Value).ToList()
                ' Parties are ordered by SortOrder, so firstParty below returns the lowest-sorted
                ' name of the requested type.
                Dim parties = dataContext.PartyEntities.Where(Function(party) documentIds.Contains(party.DocumentId)).OrderBy(Function(party) party.SortOrder).ToList()
                ' Assessor numbers are ordered by Sort, so each item shows the lowest-sorted
                ' number of its document.
                Dim assessors = dataContext.AssessorNumberEntities.Where(Function(number) documentIds.Contains(number.DocumentId.Value)).OrderBy(Function(number) number.Sort).ToList()
                ' The POA flag compares the receipt type with the POA enum name, ignoring case.
                ' The summary supplies the Fees, Received and Change totals used below.
                Dim summary = GetReceiptReportPaymentSummary(receiptId, String.Equals(receipt.Type, ReceiptTypes.POA.ToString(), StringComparison.OrdinalIgnoreCase))
                ' Returns Nothing when the item has no document, or when its document has no party
                ' of that type.
                Dim firstParty = Function(documentId As Integer?, partyType As PartyTypes) parties.Where(Function(party) documentId.HasValue AndAlso party.DocumentId = documentId.Value AndAlso party.PartyType = partyType).Select(Function(party) party.PartyName).FirstOrDefault()

                ' ReprintDate is the time of this call, not of the receipt. ChangeDue drops the
                ' sign, so -3.00 and 3.00 print alike. TotalAmountCharged sums item ChargeTotal
                ' with null as zero, apart from the summary's Fees. Initials take the first letter
                ' of each space-separated word, uppercased: "alpha beta gamma" gives "ABG".
                ' InstrumentType falls back to the item's Description.
                item = New ReceiptDesignerDataItem With {
                    .ReceiptNumber = receipt.ReceiptNumber,
                    .ReceiptDate = receipt.ReceiptDateTime.GetValueOrDefault().ToString(),
                    .CustomerName = receipt.CustomerName,
                    .CustomerAddress = receipt.CustomerAddressLine1,
                    .CustomerAddressLine2 = receipt.CustomerAddressLine2,
                    .CustomerCity = receipt.CustomerCity,
                    .CustomerState = receipt.CustomerState,
                    .CustomerZip = receipt.CustomerZip,
                    .CustomerEmail = receipt.CustomerEmail,
                    .CustomerPhone = receipt.CustomerPhone,
                    .ReturnName = receipt.ReturnName,
                    .ReturnAddress = receipt.ReturnAddressLine1,
                    .ReturnAddressLine2 = receipt.ReturnAddressLine2,
                    .ReturnCity = receipt.ReturnCity,
                    .ReturnState = receipt.ReturnState,
                    .ReturnZip = receipt.ReturnZip,
                    .Username = If(user Is Nothing, String.Empty, user.UserName),
                    .UserFullName = If(user Is Nothing, String.Empty, user.FullName),
                    .UserInitials = If(user Is Nothing OrElse String.IsNullOrWhiteSpace(user.FullName), String.Empty,
                                       String.Concat(user.FullName.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(word) word.Substring(0, 1).ToUpper()))),
                    .CashDrawer = If(cashDrawer Is Nothing, String.Empty, cashDrawer.Name),
                    .ReceiptMemo = receipt.Memo,
                    .ReprintDate = Now.ToString(),
                    .CountyName = optionValue("county_name"),
                    .CountySeat = optionValue("county_seat"),
                    .ClerkName = optionValue("clerk_name"),
                    .OfficeName = optionValue("office_name"),
                    .OfficeAddress = optionValue("office_add1"),
                    .OfficeAddressLine2 = optionValue("office_add2"),
                    .OfficeCity = optionValue("office_city"),
                    .OfficeState = optionValue("office_state"),
                    .OfficeZip = optionValue("office_zip"),
                    .TotalFees = FormatCurrency(summary.Fees),
                    .TotalAmountReceived = FormatCurrency(summary.Received),
                    .TotalAmountCharged = FormatCurrency(receiptItems.Sum(Function(row) row.receiptItem.ChargeTotal.GetValueOrDefault())),
                    .ChangeDue = FormatCurrency(Math.Abs(summary.Change)),
                    .Void = receipt.Void.GetValueOrDefault(),
                    .Payments = GetReceiptReportPayments(receiptId, String.Equals(receipt.Type, ReceiptTypes.POA.ToString(), StringComparison.OrdinalIgnoreCase)),
                    .ReceiptItems = receiptItems.Select(Function(row) New ReceiptDesignerReceiptItem With {
                        .ReceiptItemID = row.receiptItem.ReceiptItemId,
                        .ReceiptNumberDetail = receipt.ReceiptNumber,
                        .DocumentNumber = If(row.document Is Nothing, String.Empty, row.document.DocumentNumber),
                        .InstrumentType = If(row.InstrumentName, row.receiptItem.Description),
                        .InstrumentCode = row.InstrumentCode,
                        .Amount = FormatCurrency(row.receiptItem.ChargeTotal.GetValueOrDefault()),
                        .FirstGrantor = firstParty(row.receiptItem.DocumentId, PartyTypes.Grantor),
                        .FirstGrantee = firstParty(row.receiptItem.DocumentId, PartyTypes.Grantee),
                        .FirstAssessorNumber = assessors.Where(Function(number) row.receiptItem.DocumentId.HasValue AndAlso number.DocumentId = row.receiptItem.DocumentId.Value).Select(Function(number) number.AssessorNumber1).FirstOrDefault(),
                        .Book = row.Book,
                        .Page = row.Page,
                        .VolCert = row.VolCert,
                        .Pages = If(row.document Is Nothing OrElse Not row.document.Pages.HasValue, String.Empty, row.document.Pages.ToString())}).ToList()}
            End Using
            ' The item is built inside the Using block from already loaded lists, so it stays
            ' usable after the context is disposed.
            Return item
        End Function

        ''' <summary>
        ''' Per instrument of the documents: how many, their pages and the charges of their receipt
        ''' items.
        ''' </summary>
        Public Function GetFeeAndReceptionReportInstrumentSummaries(documentIds As List(Of Integer)) As List(Of FeeAndReceptionReportInstrumentSummary)
            Using dataContext As New BrateNoDataContext(_connectionString)
                ' Inner joins require a primary document instrument, so a document without one is
                ' counted neither in the instrument lines nor in their fees.
                Dim rows = (From document In dataContext.DocumentEntities
                            Where documentIds.Contains(document.DocumentId)
                            Join docInstrument In dataContext.DocumentInstrumentEntities On document.DocumentId Equals docInstrument.DocumentId
                            Join instrument In dataContext.InstrumentEntities On docInstrument.InstrumentId Equals instrument.InstrumentId
                            Where docInstrument.IsPrimary
                            Select document.DocumentId, document.Pages, instrument.Name, instrument.Code).ToList()
                ' Charges for all the documents are fetched in one query. Receipt items without a
                ' document match no id.
                Dim fees = (From receiptItem In dataContext.ReceiptItemEntities
                            Where documentIds.Contains(receiptItem.DocumentId.Value)
                            Select receiptItem.DocumentId, receiptItem.ChargeTotal).ToList()
                ' Groups key on both instrument name and code, so one name with two codes gives
                ' two lines, ordered by name. InstrumentCount counts the joined rows. TotalFees
                ' sums the charges of every document in the group: two documents, each with items
                ' of 10 and 15, give 50.
                Return rows.GroupBy(Function(row) New With {Key row.Name, Key row.Code}).
                    OrderBy(Function(grouping) grouping.Key.Name).
                    Select(Function(grouping) New FeeAndReceptionReportInstrumentSummary With {
                        .Instrument = grouping.Key.Name,
                        .Code = grouping.Key.Code,
                        .InstrumentCount = grouping.Count(),
                        .TotalPages = grouping.Sum(Function(row) row.Pages.GetValueOrDefault()),
                        .TotalFees = fees.Where(Function(fee) grouping.Any(Function(row) row.DocumentId = fee.DocumentId.GetValueOrDefault())).Sum(Function(fee) fee.ChargeTotal.GetValueOrDefault())}).ToList()
            End Using
        End Function

        ''' <summary>
        ''' The eRecorded receipts of the dates with their vendor, package and the package's taxes and
        ''' recording fees.
        ''' </summary>
        Public Function GetERecordingFeesInfo(startDate As Date, endDate As Date) As List(Of ERecordingFeesInfo)
            ' The upper bound is exclusive at midnight after endDate, and the start's time part is
            ' dropped, so both end days count in full.
            Dim lastDay = endDate.Date.AddDays(1)
            Using dataContext As New BrateNoDataContext(_connectionString)
                ' Only receipts tied to an eRecording package are taken. The package join is inner
                ' and the vendor join is left, so VendorName may be Nothing. Rows come ordered by
                ' receipt time.
                Dim rows = (From receipt In dataContext.ReceiptEntities
                            Where receipt.EPackageId.HasValue AndAlso receipt.ReceiptDateTime >= startDate.Date AndAlso receipt.ReceiptDateTime < lastDay
                            Join package In dataContext.EPackageEntities On receipt.EPackageId Equals package.EPackageID
                            Group Join vendor In dataContext.EVendorEntities On package.EVendorID Equals vendor.EVendorID Into foundVendors = Group
                            From vendor In foundVendors.DefaultIfEmpty()
                            Order By receipt.ReceiptDateTime
                            Select receipt, package, VendorName = vendor.VendorName).ToList()
                ' The package ids feed one tax query for all rows instead of a query per row.
                Dim packageIds = rows.Select(Function(row) row.package.EPackageID).ToList()
                ' Tax rows are matched by package, so the taxes of every document in a package are
                ' summed together below.
                Dim taxes = dataContext.EPackageDocumentTaxEntities.Where(Function(tax) packageIds.Contains(tax.EPackageId.Value)).ToList()
                Dim receiptIds = rows.Select(Function(row) row.receipt.ReceiptId).ToList()
                ' All items of the listed receipts are loaded, whether or not they name a
                ' document.
                Dim charges = dataContext.ReceiptItemEntities.Where(Function(receiptItem) receiptIds.Contains(receiptItem.ReceiptId.Value)).ToList()
                ' Each tax kind sums the package's tax rows with nulls as zero, and TrustTax is
                ' read from PublicTrustTax. RecordingFees totals every item on the receipt: items
                ' of 20.00 and 5.50 give 25.50.
                Return rows.Select(Function(row) New ERecordingFeesInfo With {
                    .VendorName = row.VendorName,
                    .SubmitterName = row.package.SubmitterName,
                    .PackageNumber = row.package.PackageNumber,
                    .ePackageID = row.package.EPackageID,
                    .ReceiptDateTime = row.receipt.ReceiptDateTime.GetValueOrDefault(),
                    .ReceiptNumber = row.receipt.ReceiptNumber,
                    .ReceiptID = row.receipt.ReceiptId,
                    .MortgageTax = taxes.Where(Function(tax) tax.EPackageId = row.package.EPackageID).Sum(Function(tax) tax.MortgageTax.GetValueOrDefault()),
                    .DeedTax = taxes.Where(Function(tax) tax.EPackageId = row.package.EPackageID).Sum(Function(tax) tax.DeedTax.GetValueOrDefault()),
                    .TrustTax = taxes.Where(Function(tax) tax.EPackageId = row.package.EPackageID).Sum(Function(tax) tax.PublicTrustTax.GetValueOrDefault()),
                    .RecordingFees = charges.Where(Function(charge) charge.ReceiptId = row.receipt.ReceiptId).Sum(Function(charge) charge.ChargeTotal.GetValueOrDefault())}).ToList()
            End Using
        End Function

        ''' <summary>
        ''' The documents of the eRecorded receipts of the dates, each with its package's taxes and its
        ''' recording fees.
        ''' </summary>
        Public Function GetERecordingFeesReportDetails(startDate As Date, endDate As Date) As List(Of ERecordingFeesReportDetails)
            ' Uses the same whole-day date bounds as GetERecordingFeesInfo: the start's time is
            ' dropped and the end is exclusive at the following midnight.
            Dim lastDay = endDate.Date.AddDays(1)
            Using dataContext As New BrateNoDataContext(_connectionString)
                ' Produces one row per document in each package, ordered by receipt time and then
                ' document sequence. The primary instrument is a left join, so InstrumentType may
                ' be Nothing.
                Dim rows = (From receipt In dataContext.ReceiptEntities
                            Where receipt.EPackageId.HasValue AndAlso receipt.ReceiptDateTime >= startDate.Date AndAlso receipt.ReceiptDateTime < lastDay
                            Join packageDocument In dataContext.EPackageDocumentEntities On receipt.EPackageId Equals packageDocument.EPackageID
                            Join document In dataContext.DocumentEntities On packageDocument.DocumentID Equals document.DocumentId
                            Group Join docInstrument In dataContext.DocumentInstrumentEntities.Where(Function(entity) entity.IsPrimary) On document.DocumentId Equals docInstrument.DocumentId Into foundDocInstruments = Group
                            From docInstrument In foundDocInstruments.DefaultIfEmpty()
                            Group Join instrument In dataContext.InstrumentEntities On docInstrument.InstrumentId Equals instrument.InstrumentId Into foundInstruments = Group
                            From instrument In foundInstruments.DefaultIfEmpty()
                            Order By receipt.ReceiptDateTime, packageDocument.DocumentSequence
                            Select receipt.ReceiptId, receipt.EPackageId, packageDocument.DocumentSequence, document.DocumentId, document.DocumentNumber, document.DateRecorded, InstrumentName = instrument.Name).ToList()
                Dim documentIds = rows.Select(Function(row) row.DocumentId).ToList()
                ' Taxes are matched by document here, not by package as in GetERecordingFeesInfo.
                Dim taxes = dataContext.EPackageDocumentTaxEntities.Where(Function(tax) documentIds.Contains(tax.DocumentID.Value)).ToList()
                ' Charges are loaded by document. They are narrowed to the row's receipt below, so
                ' items for the same document on another receipt are not counted.
                Dim charges = dataContext.ReceiptItemEntities.Where(Function(receiptItem) documentIds.Contains(receiptItem.DocumentId.Value)).ToList()
                ' A document with no tax rows or no charges reports zero for those sums, because
                ' Sum over an empty sequence gives 0 and null values count as zero.
                Return rows.Select(Function(row) New ERecordingFeesReportDetails With {
                    .DocID = row.DocumentId,
                    .DocNumber = row.DocumentNumber,
                    .RecordDateTime = row.DateRecorded.GetValueOrDefault(),
                    .InstrumentType = row.InstrumentName,
                    .ReceiptID = row.ReceiptId,
                    .ePackageID = row.EPackageId.GetValueOrDefault(),
                    .DocumentSequence = row.DocumentSequence,
                    .MortgageTax = taxes.Where(Function(tax) tax.DocumentID = row.DocumentId).Sum(Function(tax) tax.MortgageTax.GetValueOrDefault()),
                    .DeedTax = taxes.Where(Function(tax) tax.DocumentID = row.DocumentId).Sum(Function(tax) tax.DeedTax.GetValueOrDefault()),
                    .TrustTax = taxes.Where(Function(tax) tax.DocumentID = row.DocumentId).Sum(Function(tax) tax.PublicTrustTax.GetValueOrDefault()),
                    .RecordingFees = charges.Where(Function(charge) charge.DocumentId = row.DocumentId AndAlso charge.ReceiptId = row.ReceiptId).Sum(Function(charge) charge.ChargeTotal.GetValueOrDefault())}).ToList()
            End Using
        End Function

#End Region

    End Class

End Namespace
