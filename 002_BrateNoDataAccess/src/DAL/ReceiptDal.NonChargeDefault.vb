Imports System.ComponentModel.DataAnnotations
Imports BrateNo.Common
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums.DatabaseEnums
Imports BrateNo.Common.Interfaces.DatabaseInterfaces
Imports BrateNo.Common.Models.DatabaseModels
Imports BrateNo.DataAccess.Data
Imports BrateNo.DataAccess.DAL.Factories
Imports BrateNo.DataAccess.Factories.Interfaces
Imports MoreLinq
Imports PasswordGenerator
Imports System.Data.Entity
Imports System.Data.Entity.Core.Objects
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums

Namespace DAL
    Partial Public Class ReceiptDal

        ''' <summary>
        ''' Returns True when some payment type other than paymentTypeIdToExclude has
        ''' NonChargeDefault set to True. For example, if only type 3 is flagged and 3 is passed in,
        ''' nothing matches and the result is False.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotSuitable)>
        Public Function DoPaymentTypesHaveNonChargeDefaultSet(paymentTypeIdToExclude As Integer) As Boolean
            ' Each call opens its own context, which is disposed at End Using, so ToList must read
            ' the rows before the block ends.
            Using dbContext As New BrateNoDataContext(_connectionString)
                ' Rows whose NonChargeDefault is null are not counted. The query becomes SQL, so
                ' the HasValue test guards the Value read.
                Dim paymentTypesWithNonChargeDefaultSet = dbContext.PaymentTypeEntities.Where(Function(paymentTypeEntity As PaymentTypeEntity) paymentTypeEntity.PaymentTypeID <> paymentTypeIdToExclude And paymentTypeEntity.NonChargeDefault.HasValue And paymentTypeEntity.NonChargeDefault.Value).ToList

                ' Any runs on the list already in memory, and an empty list gives False.
                Return paymentTypesWithNonChargeDefaultSet IsNot Nothing AndAlso paymentTypesWithNonChargeDefaultSet.Any
            End Using
        End Function

    End Class
End Namespace
