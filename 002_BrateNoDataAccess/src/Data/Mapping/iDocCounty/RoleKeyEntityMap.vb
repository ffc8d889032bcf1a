' Maps RoleKeyEntity onto the RoleKeys table. Each row pairs an optional RoleID int with an
' optional KeyID value.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocCounty

Namespace Data.Mapping.iDocCounty
    Public Class RoleKeyEntityMap
        Inherits EntityTypeConfiguration(Of RoleKeyEntity)

        Public Sub New()
            Me.ToTable("RoleKeys")
            Me.HasKey(Of Integer)(Function(x) x.RoleKeyId)
            Me.Property(Function(x) x.RoleKeyId).HasColumnName("RoleKeyID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(x) x.RoleId).HasColumnName("RoleID").IsOptional().HasColumnType("int")
            ' KeyID is varchar text of up to 30 characters, not an int, so lookups on it compare
            ' strings.
            Me.Property(Function(x) x.KeyId).HasColumnName("KeyID").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(30)
        End Sub
    End Class

End Namespace
