' Maps the credentials change-log entity onto the EVendorCredentialsChangeLog table for Entity
' Framework. The constructor names the table and sets the key. It then gives each property its
' column name, SQL type, length and whether it may be null.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.PriteVik

Namespace Data.Mapping.PriteVik
    Public Class EVendorCredentialsChangeLogEntityMap
        Inherits EntityTypeConfiguration(Of EVendorCredentialsChangeLogEntity)
#Region " Constructor "
        <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            ' Primary Key
            Me.ToTable("EVendorCredentialsChangeLog")
            ' The key is a bigint identity: rows are inserted without it, and the id the database
            ' assigns is read back into CredentialChangeLogId on save.
            Me.HasKey(Of Long)(Function(x) x.CredentialChangeLogId)

            Me.Property(Of Long)(Function(x) x.CredentialChangeLogId).HasColumnName("CredentialChangeLogId").IsRequired().HasColumnType("bigint").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' DatabaseGeneratedOption.None means the caller must set CustomerId before saving; an
            ' unset value is written as zero.
            Me.Property(Of Integer)(Function(x) x.CustomerId).HasColumnName("CustomerID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
            Me.Property(Function(x) x.EncryptedPassword).HasColumnName("EncryptedPassword").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(100)
            Me.Property(Function(x) x.EVendorName).HasColumnName("EVendorName").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
            Me.Property(Function(x) x.ChangedByUser).HasColumnName("ChangedByUser").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(20)
            ' Property and column names differ here: VendorCode maps to EVendorCode and
            ' VendorUsername to EvendorUserName, so hand-written SQL must use the column names.
            Me.Property(Function(x) x.VendorCode).HasColumnName("EVendorCode").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(10)
            Me.Property(Function(x) x.VendorUsername).HasColumnName("EvendorUserName").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(100)
            ' Computed makes Entity Framework leave DateStamp out of inserts and updates and read
            ' back the database's value instead, so a value set in code is not stored.
            Me.Property(Of DateTime)(Function(x) x.DateStamp).HasColumnName("DateStamp").IsRequired().HasColumnType("datetime").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Computed)

        End Sub

#End Region

    End Class
End Namespace
