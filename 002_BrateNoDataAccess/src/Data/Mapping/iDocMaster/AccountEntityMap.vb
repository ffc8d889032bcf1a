' Maps the account entity to the Accounts table, with an identity int key, a required name of up
' to 64 non-Unicode characters and an optional bigint profile ID.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocMaster

Namespace Data.Mapping.iDocMaster
    Public Class AccountEntityMap
        Inherits EntityTypeConfiguration(Of AccountEntity)
        Public Sub New()
            ToTable("Accounts")
            HasKey(Function(x) x.Id)

            Me.Property(Function(x) x.Id).HasColumnName("ID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(x) x.Name).HasColumnName("Name").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(64)
            ' AuthorizeProfileID is a 64-bit value that may be NULL, unlike the 32-bit key.
            Me.Property(Function(x) x.AuthorizeProfileId).HasColumnName("AuthorizeProfileID").IsOptional().HasColumnType("bigint")

        End Sub
    End Class
End Namespace
