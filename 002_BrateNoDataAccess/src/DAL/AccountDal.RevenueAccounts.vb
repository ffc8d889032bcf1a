Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class AccountDal

    ''' <summary>
    ''' Every revenue account in sort order, with its group's report name.
    ''' </summary>
    Public Function GetAllAccounts() As List(Of Account)
        Using myContext As New BrateNoDataContext(_connectionString)
            Return (From accountEntity In myContext.AccountEntities
                    From groupEntity In myContext.AccountGroupEntities.Where(Function(item) item.Id = accountEntity.GroupId).DefaultIfEmpty()
                    Order By accountEntity.SortOrder, accountEntity.Name
                    Select accountEntity, groupName = groupEntity.ReportName).ToList().
                Select(Function(row) New Account With {
                    .AccountId = row.accountEntity.AccountId,
                    .AccountNumber = row.accountEntity.AccountNumber,
                    .Name = row.accountEntity.Name,
                    .RevenueAccountType = CType(row.accountEntity.AccountType.GetValueOrDefault(), RevenueAccountTypes),
                    .SortOrder = row.accountEntity.SortOrder,
                    .Active = row.accountEntity.Active,
                    .AccountGroupId = row.accountEntity.GroupId,
                    .AccountGroupName = row.groupName
                }).ToList()
        End Using
    End Function

    ''' <summary>
    ''' For each document, the total of its charges (transactions not voided) per revenue account.
    ''' </summary>
    Public Function GetRevenueAccountBreakdownsByDocumentId(documentIds As List(Of Integer)) As List(Of RevenueAccountBreakdown)
        Using myContext As New BrateNoDataContext(_connectionString)
            Return (From transactionEntity In myContext.TransactionEntities
                    Join accountEntity In myContext.AccountEntities On transactionEntity.AccountId Equals accountEntity.AccountId
                    Where transactionEntity.DocumentId.HasValue AndAlso documentIds.Contains(transactionEntity.DocumentId.Value) AndAlso
                          transactionEntity.PaymentType = "Charge" AndAlso
                          (transactionEntity.Void Is Nothing OrElse transactionEntity.Void = False)
                    Group transactionEntity By transactionEntity.DocumentId, accountEntity.AccountNumber, accountEntity.Name Into Group
                    Select DocumentId, AccountNumber, Name, Amount = Group.Sum(Function(item) item.Amount)).ToList().
                Select(Function(row) New RevenueAccountBreakdown With {
                    .DocumentId = row.DocumentId.Value,
                    .AccountNumber = row.AccountNumber,
                    .Name = row.Name,
                    .Amount = row.Amount.GetValueOrDefault()
                }).OrderBy(Function(item) item.DocumentId).ThenBy(Function(item) item.Name).ToList()
        End Using
    End Function

End Class
End Namespace
