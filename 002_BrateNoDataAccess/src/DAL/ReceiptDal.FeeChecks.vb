' Each function answers one yes/no question about whether fee data is referenced or a name is
' taken. Each one opens its own data context from _connectionString and runs a single existence
' query that the database evaluates. It then disposes the context, so no state is shared between
' calls and they can be called in any order. The results reflect the database at the moment of the
' call only.
Imports System.Data.Entity
Imports System.Linq.Expressions
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Infrastructure
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class ReceiptDal

#Region "Fee Items"
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
        Public Function IsFeeInputUsedInAnyFeeStructures(feeInputCode As String) As Boolean
            Using context = New BrateNoDataContext(_connectionString)
                ' The match is a substring test on the formula text, so a code of A1 also matches
                ' a formula that contains A11.
                Return context.FeeItemEntities _
                    .Where(Function(feeItemEntity) feeItemEntity.Formula.Contains(feeInputCode)) _
                    .Select(Function(feeItemEntity) feeItemEntity.FeeItemId) _
                    .Any()
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
        Public Function IsFeeItemNameUsedWithinFeeStructure(feeItemNameToCheck As String, feeStructureId As Integer, feeItemIdToExclude As Integer) As Boolean
            Using context = New BrateNoDataContext(_connectionString)
                ' Excluding feeItemIdToExclude lets an item being edited keep its own name.
                ' Passing an id that matches no row checks every item in the structure.
                Return context.FeeItemEntities.Where(Function(feeItemEntity) feeItemEntity.Name = feeItemNameToCheck AndAlso feeItemEntity.FeeStructureId = feeStructureId AndAlso feeItemEntity.FeeItemId <> feeItemIdToExclude).Any()
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
        Public Function IsFeeItemUsedInAnyTransactions(feeItemId As Integer) As Boolean
            Using context = New BrateNoDataContext(_connectionString)
                ' Any stops at the first matching transaction. The projection to TransactionId
                ' does not change the result.
                Return context.TransactionEntities _
                    .Where(Function(transactionEntity) transactionEntity.FeeItemId = feeItemId) _
                    .Select(Function(transactionEntity) transactionEntity.TransactionId) _
                    .Any()
            End Using
        End Function
#End Region

#Region "Fee structures"
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
        Public Function IsFeeStructureAssociatedWithDepartmentInstruments(feeStructureId As Integer) As Boolean
            Using context = New BrateNoDataContext(_connectionString)
                ' This is true when at least one department instrument row has this
                ' FeeStructureID, whatever its DepartmentId is.
                Return context.DepartmentInstrumentEntities _
                    .Where(Function(departmentInstrumentEntity) departmentInstrumentEntity.FeeStructureID = feeStructureId) _
                    .Select(Function(departmentInstrumentEntity) departmentInstrumentEntity.DepartmentId) _
                    .Any()
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
        Public Function IsFeeStructureNameUsed(feeStructureNameToCheck As String, feeStructureIdToExclude As Integer) As Boolean
            Using context = New BrateNoDataContext(_connectionString)
                ' Unlike item names, structure names are checked across all structures, excluding
                ' only the one being edited.
                Return context.FeeStructureEntities _
                    .Where(Function(feeStructureEntity) feeStructureEntity.Name = feeStructureNameToCheck AndAlso feeStructureEntity.FeeStructureID <> feeStructureIdToExclude) _
                    .Any()
            End Using
        End Function
#End Region

    End Class
End Namespace
