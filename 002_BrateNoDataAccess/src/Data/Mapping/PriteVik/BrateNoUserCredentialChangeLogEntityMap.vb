' Maps the credential change log entity onto the BrateNoUserCredentialChangeLog table, where the
' database fills in both the key and the timestamp of each row.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities.PriteVik
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums

Namespace Data.Mapping.PriteVik
    Public Class BrateNoUserCredentialChangeLogEntityMap
        Inherits EntityTypeConfiguration(Of BrateNoUserCredentialChangeLogEntity)

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Generated)>
        Public Sub New()
            'Table and Key
            ToTable("BrateNoUserCredentialChangeLog")
            HasKey(Function(x) x.CredentialChangeLogId)

            'Properties and Columns
            [Property](Function(x) x.CredentialChangeLogId).HasColumnName("CredentialChangeLogId").IsRequired().HasColumnType("bigint").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' CustomerID is marked as not generated, so the value set on the entity is written
            ' exactly as given.
            [Property](Function(x) x.CustomerId).HasColumnName("CustomerID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
            [Property](Function(x) x.EncryptedPassword).HasColumnName("EncryptedPassword").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(250)
            ' Computed means Entity Framework never sends DateStamp on insert or update and reads
            ' the database's value back after saving, so setting it in code has no effect.
            [Property](Function(x) x.DateStamp).HasColumnName("DateStamp").IsRequired().HasColumnType("datetime").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Computed)
        End Sub
    End Class
End Namespace
