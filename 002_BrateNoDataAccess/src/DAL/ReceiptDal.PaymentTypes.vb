' Reads payment-type data, opening a new BrateNoDataContext from the class's _connectionString for
' each call and disposing it before returning. Selection lists and ID lookups come from
' PaymentTypeEntities, the distinct payment names come from transactions, and the fee comes from a
' receipt item's charge total. Each query is composed with LINQ to Entities, so it runs as SQL and
' is materialized inside the Using block.
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.ObjectComparers
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports System.ServiceModel
Imports BrateNo.Common.Core.Enums
Imports BrateNo.Common.Data.Extensions
Imports BrateNo.Common.Entities
Imports BrateNo.DataAccess.Data
Imports BrateNo.Security
Imports System.Data.Entity
Imports System.Data.Entity.SqlServer
Imports System.Data.SqlClient

Namespace DAL
    Partial Public Class ReceiptDal

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BorderlineTestWithLittleValue)>
        Public Function GetPaymentTypesForSelection(criteria As PaymentTypeCriteria) As List(Of StandardComboBoxItem)
            Using context As New BrateNoDataContext(_connectionString)
                ' The nullable OnAccount and IsRefund flags become plain Booleans, with null read
                ' as False, so the optional filters below can be added to the same name-ordered
                ' query before it is sent to the database.
                Dim paymentTypeEntities = context.PaymentTypeEntities.OrderBy(Function(paymentTypeEntity) paymentTypeEntity.Name).
                                                                          Select(Function(paymentTypeEntity) New With {
                                                                                     .DisplayText = paymentTypeEntity.Name,
                                                                                     .OnAccount = (paymentTypeEntity.OnAccount.HasValue AndAlso paymentTypeEntity.OnAccount.Value),
                                                                                     .Refund = (paymentTypeEntity.IsRefund.HasValue AndAlso paymentTypeEntity.IsRefund.Value),
                                                                                     .Value = paymentTypeEntity.PaymentTypeID
                                                                                 })

                ' When this option is set, only refund types remain. A type whose IsRefund is null
                ' gets Refund False and is dropped.
                If criteria.OnlyIncludeFlaggedAsRefund Then _
                   paymentTypeEntities = paymentTypeEntities.Where(Function(result) result.Refund = True)

                ' On-account types are kept only when the criteria asks for them, so the default
                ' criteria removes them.
                If Not criteria.IncludeOnAccountTypes Then _
                                paymentTypeEntities = paymentTypeEntities.Where(Function(result) Not result.OnAccount)

                ' ToList must run before the context is disposed, because the query is deferred
                ' until then. The flags were needed only for filtering and are not copied into the
                ' items.
                Return paymentTypeEntities.Select(Function(result) New StandardComboBoxItem With {
                                                          .DisplayText = result.DisplayText,
                                                          .Value = result.Value
                                                      }).ToList()
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BorderlineTestWithLittleValue)>
        Public Function GetDistinctPaymentTypes() As List(Of StringValueComboBoxItem)
            Using context As New BrateNoDataContext(_connectionString)
                ' Names that are blank after trimming, and "charge" in any letter case, are
                ' excluded. The items keep the untrimmed text, so names that differ only in
                ' surrounding spaces come back as separate entries.
                Return context.TransactionEntities.
                              Where(Function(transaction) transaction.PaymentType.Trim() <> String.Empty _
                                                          AndAlso transaction.PaymentType.Trim().ToLower() <> "charge").
                              Select(Function(transaction) New StringValueComboBoxItem With {
                                                    .DisplayText = transaction.PaymentType,
                                                    .Value = transaction.PaymentType
                                                }).Distinct().ToList()
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BorderlineTestWithLittleValue)>
        Public Function GetPaymentTypeIdByName(paymentType As String) As Integer?
            Using context As New BrateNoDataContext(_connectionString)
                ' Name matching is exact. With no match the default comes back, and if more than
                ' one type has the name, SingleOrDefault throws.
                Return context.PaymentTypeEntities.
                               Where(Function(adjustmentTypeEntity) adjustmentTypeEntity.Name = paymentType).
                               Select(Function(adjustmentTypeEntity) adjustmentTypeEntity.PaymentTypeID).
                               SingleOrDefault()
            End Using
        End Function

        Public Function GetReceiptItemFees(documentId As Integer) As Decimal
            Using context As New BrateNoDataContext(_connectionString)
                ' The document must have at most one receipt item, or SingleOrDefault throws. When
                ' no item matches or its ChargeTotal is null, reading .Value throws instead of
                ' returning zero.
                Return context.ReceiptItemEntities.
                               Where(Function(receiptItemEntity) _
                                         receiptItemEntity.DocumentId = CType(documentId, Integer?)).
                               Select(Function(receiptItemEntity) receiptItemEntity.ChargeTotal).
                               SingleOrDefault.Value
            End Using
        End Function

    End Class
End Namespace
