' Builds the payment lines shown on a receipt by reading the receipt's non-voided transaction
' rows, grouping them, and summing each group's amount into a currency string. The constructors
' set the connection string that the query uses to open its own data context. The POA flag picks
' one of two groupings: payments only, or all non-ACH rows with adjustments kept apart.
Imports System.Data.Entity
Imports System.Data.Entity.Core.Objects
Imports BrateNo.Common.Core.Helpers.LookupTables
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.Models
Imports BrateNo.Common.Reports
Imports BrateNo.Common.Reports.DesignerObjects
Imports BrateNo.Common.Reports.Receipts
Imports BrateNo.Common.Restrictions
Imports BrateNo.Common.SearchFiltersAndOrders
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Core.Enums
Imports BrateNo.Common.Core.Objects
Imports BrateNo.Common.Models.Cashiering

Namespace DAL

    Partial Public Class ReportsDal
        'parcel number max number of chars
        Const parcel_field_max_chars As Integer = 50
        Const FIRST_BUSINESS_REGISTRATION_OWNER_SORT As Integer = 1

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.None)>
        Public Sub New()
            ' The parameterless constructor takes the connection string from application settings.
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.None)>
        Public Sub New(ByVal connectionString As String)
            _connectionString = connectionString
        End Sub

        ''' <summary>
        ''' gets the Receipt Designer Payment records
        ''' </summary>
        ''' <param name="receiptId">the id of the receipt</param>
        ''' <param name="isPOA">the poa indicator</param>
        ''' <returns>the receipt designer payment list</returns>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
        Public Function GetReceiptReportPayments(ByVal receiptId As Integer, ByVal isPOA As Boolean) As List(Of ReceiptDesignerReceiptPayment)

            ' The transaction type column is compared against the enum member's name text, so the
            ' name is turned into a string once, outside the query.
            Dim Label As String = TransactionTypes.Payment.ToString

            Using dataContext = New BrateNo.DataAccess.Data.BrateNoDataContext(_connectionString)

                Dim receiptPayments As List(Of ReceiptDesignerReceiptPayment)

                If (isPOA) Then
                    ' POA branch: a row is kept when it is a Payment on this receipt and its Void
                    ' flag is null or false. A null Amount counts as zero. ToList materializes the
                    ' groups so that the summing and FormatCurrency run in memory.
                    Dim payments = (From te In dataContext.TransactionEntities
                                    Where te.ReceiptId = receiptId AndAlso
                                        te.TransactionType = Label AndAlso
                                        (Not te.Void.HasValue OrElse Not te.Void.Value)
                                    Select New With {
                                        te.PaymentType,
                                        .PaymentAmount = If(te.Amount.HasValue, te.Amount.Value, Decimal.Zero),
                                        .PaymentReferenceNumber = te.PaymentReference
                                    }).
                                    GroupBy(Function(item) New With {item.PaymentType, item.PaymentReferenceNumber}).ToList

                    ' Each payment type and reference pair becomes one line. For example, two
                    ' Check rows with the same reference for 10 and 15 produce one line with 25
                    ' formatted as currency.
                    receiptPayments = payments.Select(Function(grouping) New ReceiptDesignerReceiptPayment With
                    {
                        .PaymentType = grouping.Key.PaymentType,
                        .PaymentReferenceNumber = grouping.Key.PaymentReferenceNumber,
                        .PaymentAmount = FormatCurrency(grouping.Sum(Function(item) item.PaymentAmount))
                    }).ToList
                Else
                    ' Despite its name, TransactionType holds a payment type name. Rows with that
                    ' payment type are excluded from this branch, while every transaction type is
                    ' allowed.
                    Dim RefundType As String = TransactionTypes.Adjustment.ToString
                    Dim TransactionType As String = PaymentTypes.Ach.ToString

                    ' The third key field equals PaymentType for Adjustment rows and Nothing
                    ' otherwise, so adjustments form groups separate from other rows. For example,
                    ' a Cash row of 50 and a Cash adjustment of -20 with the same reference give
                    ' two lines, 50 and -20, with identical type and reference.
                    receiptPayments = (From te In dataContext.TransactionEntities
                                       Where te.ReceiptId = receiptId AndAlso
                                           (Not te.Void.HasValue OrElse Not te.Void.Value) AndAlso
                                           te.PaymentType <> TransactionType
                                       Select New With {
                                               te.PaymentType,
                                               .PaymentAmount = If(te.Amount.HasValue, te.Amount.Value, Decimal.Zero),
                                               .PaymentReferenceNumber = te.PaymentReference,
                                               te.TransactionType
                                               }).
                           GroupBy(Function(item) New With {item.PaymentType, item.PaymentReferenceNumber, .TransactionType = If(item.TransactionType = RefundType, item.PaymentType, Nothing)}).ToList.Select(Function(grouping) New ReceiptDesignerReceiptPayment With
                                   {
                                       .PaymentType = grouping.Key.PaymentType,
                                       .PaymentReferenceNumber = grouping.Key.PaymentReferenceNumber,
                                       .PaymentAmount = FormatCurrency(grouping.Sum(Function(item) item.PaymentAmount).ToString())
                                   }).ToList()

                    ' Only this branch sorts by payment type. POA lines keep their grouping order.
                    receiptPayments = receiptPayments.OrderBy(Function(item) item.PaymentType).ToList
                End If

                ' If no rows match, an empty list is returned.
                Return receiptPayments

            End Using

        End Function


    End Class


End Namespace
