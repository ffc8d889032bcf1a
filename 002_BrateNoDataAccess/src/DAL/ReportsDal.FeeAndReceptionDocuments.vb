' Builds report data from the database context: a payment summary for one receipt, the document
' list for the fee and reception report, and parcel text split for the PT55 form. The fee and
' reception report takes two calls in order. GetFeeAndReceptionReportDocumentIds filters candidate
' rows by the criteria and returns distinct ids in ascending order.
' GetFeeAndReceptionReportDocuments loads rows for a list of ids and orders them by the chosen
' sort. Each public method opens and disposes its own context on the shared connection string.
Imports System.Data.Entity
Imports Brateno.Common
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports Common = Brateno.Common
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data
Imports BrateNo.Common.Reports.Criteria
Imports BrateNo.Common.Reports.Enums
Imports BrateNo.Common.Reports.POCO
Imports BrateNo.DataAccess.Repositories
Imports MoreLinq

Namespace DAL

    Partial Public Class ReportsDal

        ''' <summary>
        ''' Connection string shared by the methods of this partial class; each query method opens a
        ''' new BrateNoDataContext with it.
        ''' </summary>
        Private ReadOnly _connectionString As String

#Region "Receipt Report"

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DAL)>
        Public Function GetReceiptReportPaymentSummary(ByVal receiptID As Integer, ByVal isPOA As Boolean) As PaymentSummary

            Dim result As New PaymentSummary

            Dim receiptTypeReceipt As String = ReceiptTypes.Receipt.ToString
            Dim paymentTypePayment As String = PaymentTypes.Payment.ToString
            Dim transactionTypeFee As String = TransactionTypes.Fee.ToString

            Using context As New BrateNoDataContext(_connectionString)

                If isPOA Then
                    ' Only transactions of this receipt whose Void flag is null or false are
                    ' counted, and a null Amount counts as 0.
                    Dim results = (From te In context.TransactionEntities
                                   Where (te.ReceiptId = receiptID) _
                                        AndAlso (Not te.Void.HasValue Or (te.Void.HasValue AndAlso Not te.Void.Value))
                                   Select te.TransactionType, Amount = If(te.Amount.HasValue, CDbl(te.Amount), 0), Change = 0).ToList()

                    ' For a payment on account, fee rows are summed into Fees as they are, every
                    ' other transaction type counts as received, and Change is always 0.
                    result.Fees = results.Where(Function(item) item.TransactionType = transactionTypeFee).Sum(Function(item) item.Amount)
                    result.Received = results.Where(Function(item) item.TransactionType <> transactionTypeFee).Sum(Function(item) item.Amount)
                    result.Change = 0
                Else
                    ' Same void filter as above, but PaymentType is also selected. In this branch
                    ' the fee sum is negated, so fee rows of -10 and -5 give Fees = 15.
                    Dim results = (From te In context.TransactionEntities
                                   Where (te.ReceiptId = receiptID) _
                                        AndAlso (Not te.Void.HasValue Or (te.Void.HasValue AndAlso Not te.Void.Value))
                                   Select te.PaymentType, te.TransactionType, Amount = If(te.Amount.HasValue, CDbl(te.Amount), 0), Change = 0).ToList()

                    'more changes for negative fees
                    result.Fees = results.Where(Function(item) item.TransactionType = transactionTypeFee).Sum(Function(item) item.Amount) * -1
                    ' Received takes only non-fee rows whose PaymentType is Payment, and Change
                    ' sums rows whose TransactionType is the literal "Change".
                    result.Received = results.Where(Function(item) item.TransactionType <> transactionTypeFee AndAlso item.PaymentType = paymentTypePayment).Sum(Function(item) item.Amount)
                    result.Change = results.Where(Function(item) item.TransactionType = "Change").Sum(Function(item) item.Amount)
                End If

            End Using

            Return result

        End Function

#End Region

#Region "Fee and Reception Report"


        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DAL)>
        Public Function GetFeeAndReceptionReportDocumentIds(ByVal criteria As FeeAndReceptionReportCriteria(Of FeeAndReceptionReportIntermediateItem)) As List(Of Integer)

            ' A null restriction list and an empty one are treated alike, as no restriction, and
            ' these flags are handed to the query builder.
            Dim hasClassRestrictions = criteria.RestrictByClasses IsNot Nothing AndAlso criteria.RestrictByClasses.Any()
            Dim hasInstrumentGroupRestrictions = criteria.RestrictByInstrumentGroups IsNot Nothing AndAlso criteria.RestrictByInstrumentGroups.Any()

            Using context As New BrateNoDataContext(_connectionString)

                Dim query = _BuildFeeAndReceptionReportQuery(hasClassRestrictions, hasInstrumentGroupRestrictions, context)

                ' The criteria expression is applied only when HasCriteria is true; otherwise
                ' every row the builder returns is a candidate.
                If criteria.HasCriteria Then
                    query = query.Where(criteria.ToExpression)
                End If

                ' MoreLinq's DistinctBy works on IEnumerable, so rows are fetched at this point.
                ' Duplicate removal, ordering and the projection to ids then run in memory, giving
                ' one id per document in ascending order.
                Return query.
                    DistinctBy(Function(queryResult) queryResult.DocumentId).
                    OrderBy(Function(item) item.DocumentId).
                    Select(Function(result) result.DocumentId).ToList
            End Using

        End Function


        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DAL)>
        Public Function GetFeeAndReceptionReportDocuments(ByVal criteria As FeeAndReceptionReportCriteria(Of FeeAndReceptionReportIntermediateItem),
                                                          ByVal documentIds As List(Of Integer)) As List(Of FeeAndReceptionReportIntermediateItem)

            Using context As New BrateNoDataContext(_connectionString)

                ' Sorting is added to this query before DistinctBy runs. DistinctBy keeps the
                ' first row for each DocumentId and preserves sequence order, so duplicate rows
                ' drop out without disturbing the chosen sort.
                Dim documentsQuery = _BuildMainFeeAndReceptionReportQuery(context, documentIds)

                'sorting
                If criteria.SortOrder = FeeAndReceptionReportSortOrder.BookAndPage Then

                    ' Book and page sorting breaks ties by DocumentNumber, and the order date sort
                    ' does the same after RecordDateTime. Any other SortOrder leaves the builder's
                    ' order.
                    documentsQuery = documentsQuery.OrderBy(Function(result) result.BookOrder).
                                ThenBy(Function(result) result.PageOrder).
                                ThenBy(Function(result) result.DocumentNumber)

                ElseIf criteria.SortOrder = FeeAndReceptionReportSortOrder.DocumentNumber Then

                    documentsQuery = documentsQuery.OrderBy(Function(result) result.DocumentNumber)

                ElseIf criteria.SortOrder = FeeAndReceptionReportSortOrder.OrderDate Then

                    documentsQuery = documentsQuery.OrderBy(Function(result) result.RecordDateTime).
                                    ThenBy(Function(result) result.DocumentNumber)

                End If

                'distinct and return list
                Return documentsQuery.DistinctBy(Function(queryResult) queryResult.DocumentId).ToList
            End Using

        End Function

#End Region

#Region "PT55"

        ''' <summary>
        ''' If the whole text fits parcel_field_max_chars, every parcel goes into MainParcelString.
        ''' Otherwise parcels fill the main string in order until one does not fit, and that parcel
        ''' and all after it become AdditionalParcels.
        ''' </summary>
        Private Function _FormatPT55Parcel(ByVal parcelNumbers As String) As PT55ParcelResult

            Dim result = New PT55ParcelResult

            ' Splits on semicolons and on each line break style, keeping empty pieces. vbCrLf is
            ' listed before vbCr and vbLf, so a Windows line break gives one split.
            Dim Parcels = parcelNumbers.Split(New String() {";", vbCrLf, vbCr, vbLf}, StringSplitOptions.None).ToList

            For i = 0 To Parcels.Count - 1
                Parcels(i) = Parcels(i).Replace(vbCr, "").Replace(vbLf, "").Trim()
            Next

            ' The limit is checked against the original text, separators and line breaks included.
            If parcelNumbers.Length > parcel_field_max_chars Then

                parcelNumbers = String.Empty
                For Each Parcel As String In Parcels

                    Dim val = $"{parcelNumbers}; {Parcel.Trim()}"

                    ' The length test counts the "; " prefix of val. Once AdditionalParcels has an
                    ' entry, no later parcel returns to the main string, even a short one.
                    If result.AdditionalParcels.Any = False AndAlso val.Length < parcel_field_max_chars Then
                        parcelNumbers = val
                        ' The first pass yields "; A", which trimming turns into "A"; the next
                        ' parcel then gives "A; B".
                        parcelNumbers = parcelNumbers.TrimStart(New Char() {";"c}).Trim
                    Else
                        result.AdditionalParcels.Add(New Common.POCO.AssessorNumber() With {.AssessorNumber1 = Parcel.Trim})
                    End If

                Next

                result.MainParcelString = parcelNumbers

            Else
                ' Parcels are rejoined with a uniform "; " separator, so "A;B" followed by a line
                ' break and "C" becomes "A; B; C".
                result.MainParcelString = String.Join("; ", Parcels.ToArray)
            End If

            Return result

        End Function

#End Region

    End Class

End Namespace
