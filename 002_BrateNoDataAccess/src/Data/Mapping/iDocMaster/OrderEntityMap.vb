' Maps the Order entity onto the Orders table with an identity id and three optional columns: a
' batch number, a payment time and a card text field. Any other entity property not ignored
' elsewhere falls to Entity Framework's naming conventions.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities.iDocMaster


Namespace Data.Mapping.iDocMaster
    Public Class OrderEntityMap
        Inherits EntityTypeConfiguration(Of OrderEntity)

        Public Sub New()
            ' Table
            ToTable("Orders")

            ' Primary Key
            HasKey(Function(x) x.Id)

            ' Columns
            [Property](Function(x) x.Id).HasColumnName("ID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            [Property](Function(x) x.BatchNumber).HasColumnName("BatchNumber").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(15)
            [Property](Function(x) x.PaidOn).HasColumnName("PaidOn").IsOptional().HasColumnType("datetime")
            ' CardLast4 and BatchNumber both allow up to 15 non-Unicode characters and may be
            ' null.
            [Property](Function(x) x.CardLast4).HasColumnName("CardLast4").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(15)
        End Sub
    End Class

End Namespace
