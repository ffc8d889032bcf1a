Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.Data
Imports System.Data.Entity
Imports System.Data.Common
Imports System.Data.SqlClient
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.ObjectExtensions
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Utilities
Imports BrateNo.Common.Objects
Imports System.Data.Entity.Infrastructure
Imports System.ServiceModel
Imports BrateNo.Common.Strings
Imports Microsoft.VisualBasic.Strings
Imports BrateNo.Common.Queries.Receipts
Imports BrateNo.Common.Constants
Imports MoreLinq

Namespace DAL
    Partial Public Class ReceiptDal

#Region "Fields"

#End Region

#Region "Methods"

#Region "Public Methods"

        ''' <summary>
        ''' Every report definition of type Receipt becomes a combo item marked as a Stimulsoft
        ''' report with an empty path. No order is applied.
        ''' </summary>
        Public Function GetActiveReportsCustomReceipts() As List(Of ReceiptReportComboBoxItem)

            Using db As New BrateNoDataContext(_connectionString)

                ' Get the list of reports
                Dim result = From rde In db.ReportDefinitionEntities _
                             Where rde.ReportType = ReportTypes.Receipt _
                             Select New ReceiptReportComboBoxItem() With
                                {
                                    .ReportFormat = ReportFormats.Stimulsoft,
                                    .ReportDefinitionID = rde.ReportDefinitionId,
                                    .ReportName = rde.Name,
                                    .ReportPath = String.Empty
                                }

                ' ToList runs the query while the context is still open.
                Return result.ToList

            End Using

        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleCRUDFunction)>
        Public Function GetAdjustmentReceipt(receiptId As Long) As AdjustmentReceipt

            ' The receipt is inner-joined to its transactions, so a receipt with three
            ' transactions yields three rows. DistinctBy then keeps the first row per receipt id,
            ' which stops SingleOrDefault from throwing. The type, amount, payment type and
            ' reference therefore come from whichever transaction row arrives first.
            Using db As New BrateNoDataContext(_connectionString)

                ' Get the data
                Dim result = (From receiptEntity In db.ReceiptEntities _
                              Join transactionEntity In db.TransactionEntities _
                                  On receiptEntity.ReceiptId Equals transactionEntity.ReceiptId _
                                                                  Where receiptEntity.ReceiptId = receiptId _
                              Select
                                  ' The adjustment and payment types come back as names and are
                                  ' turned into lookup ids below. A Void of Nothing counts as not
                                  ' voided.
                                  AdjustmentType = transactionEntity.TransactionType,
                                  transactionEntity.Amount,
                                  receiptEntity.CashDrawerId,
                                  IsVoided = receiptEntity.Void.HasValue AndAlso receiptEntity.Void,
                                  transactionEntity.PaymentType,
                                  receiptEntity.ReceiptDateTime,
                                  AdjustmentReceiptId = receiptEntity.ReceiptId,
                                  receiptEntity.Memo,
                                  receiptEntity.ReceiptNumber,
                                  transactionEntity.PaymentReference,
                                  receiptEntity.UserId).DistinctBy(Function(item) item.AdjustmentReceiptId).SingleOrDefault

                ' A missing receipt, or a receipt with no transactions, gives Nothing.
                If result Is Nothing Then
                    Return Nothing
                End If

                Dim adjustmentReceipt As New AdjustmentReceipt

                ' Get the lookup IDs
                Dim adjustmentTypeId As Integer? = GetAdjustmentTypeIdByName(result.AdjustmentType)
                ' A lookup that finds no matching name yields Nothing.
                Dim paymentTypeId As Integer? = GetPaymentTypeIdByName(result.PaymentType)

                ' When a lookup returned Nothing, the property keeps the default of a new
                ' AdjustmentReceipt instead of being set.
                If Not adjustmentTypeId Is Nothing Then adjustmentReceipt.AdjustmentTypeId = adjustmentTypeId
                adjustmentReceipt.Amount = result.Amount
                adjustmentReceipt.CashDrawerId = result.CashDrawerId
                adjustmentReceipt.IsVoided = result.IsVoided
                If Not paymentTypeId Is Nothing Then adjustmentReceipt.PaymentTypeId = paymentTypeId
                adjustmentReceipt.ReceiptDate = result.ReceiptDateTime
                adjustmentReceipt.ReceiptId = result.AdjustmentReceiptId
                adjustmentReceipt.ReceiptMemo = result.Memo
                adjustmentReceipt.ReceiptNumber = result.ReceiptNumber
                adjustmentReceipt.ReferenceNumber = result.PaymentReference
                adjustmentReceipt.UserId = result.UserId

                Return adjustmentReceipt

            End Using

        End Function

#End Region

#End Region

    End Class
End Namespace
