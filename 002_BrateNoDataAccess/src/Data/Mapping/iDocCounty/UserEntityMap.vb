' Maps UserEntity onto the Users table. It has a database-generated UserID key, and every text
' column is optional non-Unicode varchar.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocCounty

Namespace Data.Mapping.iDocCounty
    Public Class UserEntityMap
        Inherits EntityTypeConfiguration(Of UserEntity)

        Public Sub New()
            Me.ToTable("Users")
            Me.HasKey(Of Integer)(Function(x) x.UserId)
            Me.Property(Function(x) x.UserId).HasColumnName("UserID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(x) x.UserName).HasColumnName("UserName").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(20)
            ' Password is varchar of at most 50 characters, and a longer value fails EF validation
            ' before saving.
            Me.Property(Function(x) x.Password).HasColumnName("Password").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
            Me.Property(Function(x) x.FullName).HasColumnName("FullName").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
            Me.Property(Function(x) x.Company).HasColumnName("Company").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
            ' RoleId is an optional int, so a user row can be saved without any role.
            Me.Property(Function(x) x.RoleId).HasColumnName("RoleId").IsOptional().HasColumnType("int")
            ' Active is the only required column besides the key, and a Boolean left unset saves
            ' as False.
            Me.Property(Function(x) x.Active).HasColumnName("Active").IsRequired().HasColumnType("bit")
        End Sub
    End Class
End Namespace
