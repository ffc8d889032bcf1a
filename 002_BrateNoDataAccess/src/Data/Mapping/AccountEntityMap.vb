' Maps the account entity onto the Accounts table for Entity Framework, with AccountId as the key,
' length caps on the two text columns and an explicit column name for every property.
Imports BrateNo.Common.Entities
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping
    Public Class AccountEntityMap
        Inherits EntityTypeConfiguration(Of AccountEntity)

        <ExcludeFromCodeCoverage>
        Public Sub New()
            'Primary Key
            HasKey(Function(t) t.AccountId)

            'Properties
            [Property](Function(t) t.Name).HasMaxLength(30)
            ' Entity Framework checks these caps when saving, so a 26-character account number
            ' fails validation.
            [Property](Function(t) t.AccountNumber).HasMaxLength(25)

            'Table and Column
            ToTable("Accounts")

            [Property](Function(t) t.AccountId).HasColumnName("AccountID")
            [Property](Function(t) t.Name).HasColumnName("Name")
            [Property](Function(t) t.AccountNumber).HasColumnName("AccountNumber")
            [Property](Function(t) t.Active).HasColumnName("Active")
            [Property](Function(t) t.SortOrder).HasColumnName("SortOrder")
            [Property](Function(t) t.AccountType).HasColumnName("AccountType")
            ' GroupId is mapped as a plain column; no relationship to a group entity is configured
            ' here.
            [Property](Function(t) t.GroupId).HasColumnName("GroupId")
        End Sub
    End Class
End Namespace
