' Runs the receipt data layer's lookups for fee structures, fee items, receipt IDs and payment
' types. Each method opens its own BrateNoDataContext from _connectionString, runs one LINQ query
' and materializes the results before the context is disposed, so no entities stay tied to a live
' context. The connection string is the only shared state, so the methods can be called in any
' order. Fee input codes are the one result computed in memory: formulas are loaded first, and
' then their bracketed references are found with a regular expression.
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.DTO
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports System.Data.Entity
Imports System.Text.RegularExpressions
Imports BrateNo.Common.Enums


Namespace DAL
Partial Public Class ReceiptDal


    ''' <summary>
    ''' Only active fee items whose structure ID is in the list are read, and an empty list gives an
    ''' empty result. Each code is returned once, brackets included, in the order it is first found
    ''' across the formulas.
    ''' </summary>
    Public Function GetFeeInputCodesForFeeStructures(feeStructureIds As List(Of Integer)) As List(Of String)
        Dim feeItemFormulas = New List(Of String)()
        Using db = New Data.BrateNoDataContext(_connectionString)
            Dim query = From feeItemEntity In db.FeeItemEntities
                        Where feeItemEntity.Active AndAlso
                        feeStructureIds.Contains(CType(feeItemEntity.FeeStructureId, Integer))
                        Select feeItemEntity.Formula
            ' ToList runs the query while the context is still open; the regex scan below works on
            ' plain strings after disposal.
            feeItemFormulas = query.ToList
        End Using

        Dim feeInputCodes = New List(Of String)
        For Each feeItemFormula As String In feeItemFormulas
            ' The pattern matches a literal '[', then one or more lowercase letters, spaces or
            ' other whitespace, then ']'. For "[base fee] * 2" the match is "[base fee]". Matching
            ' is case-sensitive, so "[Fee1]" matches nothing because of the capital and the digit.
            Dim rx As New Regex("([[][a-z \s]+[]])")
            For Each rxMatch As Match In rx.Matches(feeItemFormula) 'Need to detect any fee input code references, e.g. "[code]"

                If (rxMatch.Success) Then
                    ' This Contains check removes duplicates when the same code appears in several
                    ' formulas or more than once in one formula.
                    If Not feeInputCodes.Contains(rxMatch.Value) Then
                        feeInputCodes.Add(rxMatch.Value)
                    End If
                End If
            Next
        Next

        Return feeInputCodes
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DoesNotContainLogic)>
    Public Function GetFeeItemEntitiesForFeeStructure(feeStructureId As Integer) As List(Of Common.Entities.FeeItemEntity)
        Using dbContext As New Data.BrateNoDataContext(_connectionString)
            ' Unlike the input-code lookup, this returns inactive fee items too, sorted by name.
            Dim queryFluent As IQueryable(Of Common.Entities.FeeItemEntity) = (
                From feeItemEntity In dbContext.FeeItemEntities
                    Where feeItemEntity.FeeStructureId = feeStructureId
                    Order By feeItemEntity.Name
                    Select feeItemEntity)
            Return queryFluent.ToList()
        End Using
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DoesNotContainLogic)>
    Public Function GetFeeItemIDsUsedForReceiptItem(receiptItemID As Integer) As List(Of Integer)
        Using dbContext As New Data.BrateNoDataContext(_connectionString)
            ' A null Void counts as not voided, so only rows explicitly voided are left out. A fee
            ' item used by several transactions appears once per transaction.
            Return (From transaction In dbContext.TransactionEntities
                    Where transaction.ReceiptItemId = receiptItemID AndAlso transaction.FeeItemId.HasValue AndAlso (Not transaction.Void.HasValue OrElse Not transaction.Void.Value) Select transaction.FeeItemId.Value).ToList()
        End Using
    End Function

    Public Function GetFeeStructuresForDropDown() As List(Of StandardComboBoxItem)
        Using dbContext As New Data.BrateNoDataContext(_connectionString)
            ' Only active structures are listed, by name, with the ID as each item's value.
            Dim results As IQueryable(Of StandardComboBoxItem) = (From fse In dbContext.FeeStructureEntities
                                                                  Where fse.Active
                                                                  Order By fse.Name
                                                                  Select New StandardComboBoxItem() With {
                    .DisplayText = fse.Name, .Value = fse.FeeStructureID})
            Return results.ToList
        End Using
    End Function

    Public Function GetIdByNumber(receiptNumber As String) As Integer
        Using dbContext As New Data.BrateNoDataContext(_connectionString)
            Dim query As IQueryable(Of Integer) = (From re In dbContext.ReceiptEntities
                                                   Where re.ReceiptNumber = receiptNumber
                                                   Select re.ReceiptId)

            ' Returns 0 when no receipt has this number, and throws if more than one does.
            Return query.SingleOrDefault
        End Using
    End Function

    Public Function GetMatchingFeeStructures(feeStructureNamesToFind As List(Of String)) As List(Of String)
        Using dbContext As New Data.BrateNoDataContext(_connectionString)
            ' Contains becomes a set test in the query, so names with no matching structure are
            ' dropped and the survivors come back sorted. A name shared by several structure rows
            ' is returned once per row.
            Dim found As IQueryable(Of String) = (
                From feeStructureEntity In dbContext.FeeStructureEntities
                Where feeStructureNamesToFind.Contains(feeStructureEntity.Name)
                Order By feeStructureEntity.Name
                Select feeStructureEntity.Name)
            Return found.ToList()
        End Using
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DoesNotContainLogic)>
    Public Function GetPaymentTypeDescription(paymentTypeId As Integer) As String
        Using dbContext As New Data.BrateNoDataContext(_connectionString)
            Dim found As IQueryable(Of String) =
            (From paymentTypeEntity In dbContext.PaymentTypeEntities
             Where paymentTypeEntity.PaymentTypeID = paymentTypeId
             Select paymentTypeEntity.Name)
            ' Returns Nothing for an unknown ID, and throws if more than one row matches.
            Return found.SingleOrDefault
        End Using
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DoesNotContainLogic)>
    Public Function GetPaymentTypes(criteria As Common.Criteria.PaymentTypeCriteria) As List(Of PaymentType)
        Using dbContext As New Data.BrateNoDataContext(_connectionString)
            ' Each nullable flag becomes a plain Boolean, with null read as False, so the filters
            ' below never see a null.
            Dim queryFluent As IQueryable(Of PaymentType) = (From paymentTypeEntity As Common.Entities.PaymentTypeEntity In dbContext.PaymentTypeEntities
                                                             Order By paymentTypeEntity.Name
                                                             Select New Common.POCO.PaymentType() With {.ChargeDefault = (paymentTypeEntity.ChargeDefault.HasValue AndAlso paymentTypeEntity.ChargeDefault.Value),
                                                             .DefaultRefund = (paymentTypeEntity.DefaultRefund.HasValue AndAlso paymentTypeEntity.DefaultRefund.Value),
                                                             .IsRefundType = (paymentTypeEntity.IsRefund.HasValue AndAlso paymentTypeEntity.IsRefund.Value),
                                                             .Name = paymentTypeEntity.Name,
                                                             .NegativeRevenue = (paymentTypeEntity.NegativeRevenue.HasValue AndAlso paymentTypeEntity.NegativeRevenue.Value),
                                                             .NonChargeDefault = (paymentTypeEntity.NonChargeDefault.HasValue AndAlso paymentTypeEntity.NonChargeDefault.Value),
                                                             .OnAccount = (paymentTypeEntity.OnAccount.HasValue AndAlso paymentTypeEntity.OnAccount.Value),
                                                             .PaymentTypeID = paymentTypeEntity.PaymentTypeID,
                                                             .Reference = paymentTypeEntity.Reference,
                                                             .ReferenceRequired = (paymentTypeEntity.ReferenceRequired.HasValue AndAlso paymentTypeEntity.ReferenceRequired.Value)})

            ' The filters stay IQueryable and are composed into the query before ToList runs it.
            ' Criteria must not be Nothing.
            If criteria.OnlyIncludeFlaggedAsRefund Then
                queryFluent = queryFluent.Where(Function(result) result.IsRefundType = True)
            End If

            ' On-account types are dropped unless the caller asks for them. The condition can
            ' combine with the refund filter, for example returning only refund types that are not
            ' on account.
            If Not criteria.IncludeOnAccountTypes Then
                queryFluent = queryFluent.Where(Function(result) ((Not result.OnAccount)))
            End If

            Return queryFluent.ToList()
        End Using
    End Function

End Class
End Namespace
